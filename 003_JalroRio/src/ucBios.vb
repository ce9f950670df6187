''' <summary>
''' Shows the manufacturer, serial number and SMBIOS version of a held c.RegisterBios object in
''' three text boxes. That object comes from either constructor or the Bios property, and Log reads
''' and writes the Log of whichever object is held at the time. The text boxes change only when
''' Daten_Schreiben runs, which happens after the Bios setter and after ReadValues.
''' </summary>
Public Class ucBios
    Private _Bios As c.RegisterBios
#Region "Konstruktor"
    Public Sub New()
        InitializeComponent()
        '==>
        _Bios = New c.RegisterBios(Nothing)
    End Sub
    Public Sub New(ByVal Bios As c.RegisterBios)
        InitializeComponent()
        '==>
        _Bios = Bios
    End Sub
#End Region
#Region "Eigenschaften"
    <System.ComponentModel.Browsable(False)> _
    Public Property Bios() As c.RegisterBios
        Get
            Return _Bios
        End Get
        Set(ByVal value As c.RegisterBios)
            _Bios = value
            Daten_Schreiben()
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Property Log() As c.LogWriter
        Get
            Return _Bios.Log
        End Get
        Set(ByVal value As c.LogWriter)
            _Bios.Log = value
        End Set
    End Property
#End Region
#Region "Methoden"
    Public Sub ReadValues()
        ' Reading comes first so that Daten_Schreiben copies the new values and not the previous
        ' ones.
        _Bios.ReadValues()
        Call Daten_Schreiben()
    End Sub

#End Region
#Region "Private Methoden"

    Private Sub Daten_Schreiben()
        With _Bios
            txtManufacturer.Text = .Manufacturer
            txtSerialNumber.Text = .SerialNumber
            txtSMBiosVersion.Text = .SMBiosVersion
        End With
    End Sub
#End Region
End Class
