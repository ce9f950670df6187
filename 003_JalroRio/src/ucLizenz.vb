' A user control that edits a Lizenz object's product, version, registration date, validity date
' and trial flag. The Lizenz property getter copies the controls into the object, and the setter
' or ReadValues copies the object into the controls. Dates are stored on the object as strings and
' parsed back when shown. A trial license always gets a validity date 30 days after registration,
' with that picker locked.
Option Explicit On
Option Infer Off
Imports JalroRio.c
Imports JalroRio.f.Object

Public Class ucLizenz

    Private _Lizenz As Lizenz

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me._Lizenz = New Lizenz(Nothing)

    End Sub

    Public Sub New(Lizenz As Lizenz)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me._Lizenz = Lizenz

    End Sub

    <System.ComponentModel.Browsable(False)> _
    Public Property Lizenz() As Lizenz
        Get
            Call Me.Daten_Lesen()
            Return Me._Lizenz
        End Get
        Set(ByVal value As Lizenz)
            Me._Lizenz = value
            Call Me.Daten_Schreiben()
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property Log As LogWriter
        Get
            Return Me._Lizenz.Log
        End Get
        Set(value As LogWriter)
            Me._Lizenz.Log = value
        End Set
    End Property

    Private Sub chkTestversion_CheckedChanged(sender As Object, e As EventArgs) Handles chkTestversion.CheckedChanged
        If Me.chkTestversion.Checked = True Then
            ' A registration date of 1 March, for example, gives a validity date of 31 March.
            Me.dtpDatumGültigkeit.Value = DateAdd(DateInterval.Day, 30, Me.dtpDatumRegistrierung.Value)
        Else
            ' Leaving trial mode resets validity to a fixed far-future date, which the user can
            ' then edit.
            Me.dtpDatumGültigkeit.Value = #12/31/2099#
        End If
        Me.dtpDatumGültigkeit.Enabled = Not Me.chkTestversion.Checked
    End Sub

    Public Sub ReadValues()
        Call Me._Lizenz.ReadValues()
        Call Me.Daten_Schreiben()
    End Sub

    Private Sub Daten_Lesen()
        With Me._Lizenz
            .DatumGültigkeit = Me.dtpDatumGültigkeit.Value.ToString
            .DatumRegistrierung = Me.dtpDatumRegistrierung.Value.ToString
            .Produkt = Me.txtProdukt.Text
            .Testversion = Me.chkTestversion.Checked
            .Version = Me.txtVersion.Text
            ' The trial date is recomputed from the registration picker, so the stored value
            ' follows the 30-day rule even if the validity picker was changed.
            If .Testversion = True Then
                .DatumGültigkeit = DateAdd(DateInterval.Day, 30, Me.dtpDatumRegistrierung.Value).ToString
            End If
        End With
    End Sub

    Private Sub Daten_Schreiben()
        With Me._Lizenz
            Call Datum_Setzen(Me.dtpDatumRegistrierung, .DatumRegistrierung)
            ' Setting Checked can raise CheckedChanged, which overwrites the validity picker, so
            ' the stored validity date is applied after this line and wins.
            Me.chkTestversion.Checked = .Testversion
            Call Datum_Setzen(Me.dtpDatumGültigkeit, .DatumGültigkeit)
            Me.txtProdukt.Text = .Produkt
            Me.txtVersion.Text = .Version
            Me.txtVersionKurz.Text = .VersionKurz
            ' For trials, the 30-day date replaces whatever validity date was stored.
            If .Testversion = True Then
                Me.dtpDatumGültigkeit.Value = DateAdd(DateInterval.Day, 30, Me.dtpDatumRegistrierung.Value)
            End If
        End With
    End Sub

    Private Sub Datum_Setzen(Control As DateTimePicker, Datum As String)
        Dim _dt As DateTime

        ' Parsing uses the current culture, matching the ToString calls that wrote these strings.
        If DateTime.TryParse(Datum, _dt) Then
            Control.Value = _dt
        Else
            ' Empty or unparseable text shows the picker's latest allowed date.
            Control.Value = Control.MaxDate
        End If

        Call Release(_dt)
    End Sub

End Class
