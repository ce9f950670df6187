' A user control that edits a Kunde object's email and company fields by keeping it in step with
' two text boxes. Reading the Kunde property first copies the text boxes into the object, while
' setting it or calling ReadValues copies the object's values back into the boxes. The Log
' property reads and writes the wrapped object's log directly, so it needs a Kunde to be present.
Option Explicit On
Option Infer Off
Imports JalroRio.c
Imports JalroRio.f.Object

Public Class ucKunde

    Private _Kunde As Kunde

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me._Kunde = New Kunde(Nothing)

    End Sub

    Public Sub New(Kunde As Kunde)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me._Kunde = Kunde

    End Sub

    <System.ComponentModel.Browsable(False)> _
    Public Property Kunde() As Kunde
        Get
            ' Current text box contents are copied in before returning, so edits made in the
            ' control reach the caller.
            Call Me.Daten_Lesen()
            Return Me._Kunde
        End Get
        Set(ByVal value As Kunde)
            Me._Kunde = value
            Call Me.Daten_Schreiben()
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property Log As LogWriter
        Get
            Return Me._Kunde.Log
        End Get
        Set(value As LogWriter)
            Me._Kunde.Log = value
        End Set
    End Property

    Public Sub ReadValues()
        ' The object reloads its own values first, and only then are they pushed into the text
        ' boxes.
        Call Me._Kunde.ReadValues()
        Call Me.Daten_Schreiben()
    End Sub

    Private Sub Daten_Lesen()
        With Me._Kunde
            .Email = Me.txtEmail.Text
            .Firma = Me.txtFirma.Text
        End With
    End Sub

    Private Sub Daten_Schreiben()
        With Me._Kunde
            Me.txtEmail.Text = .Email
            Me.txtFirma.Text = .Firma
        End With
    End Sub

End Class
