''' <summary>
''' Displays the caption, device ID and signature of a held c.RegisterDiskdrive object in three text
''' boxes. The parameterless constructor builds one with Nothing as its argument, so Log and
''' ReadValues have a target before any other is assigned. Constructing does not fill the boxes;
''' only the DiskDrive setter and ReadValues do, each by calling Daten_Schreiben once the held
''' object is in place.
''' </summary>
Public Class ucDiskdrive
    Private _DiskDrive As c.RegisterDiskdrive
#Region "Konstruktor"
    Public Sub New()
        InitializeComponent()
        '==>
        _DiskDrive = New c.RegisterDiskdrive(Nothing)
    End Sub
    Public Sub New(ByVal DiskDrive As c.RegisterDiskdrive)
        InitializeComponent()
        '==>
        _DiskDrive = DiskDrive
    End Sub
#End Region
#Region "Eigenschaften"
    ''' <summary>
    ''' Kept out of the designer's property grid, so the object can only be assigned in code.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property DiskDrive() As c.RegisterDiskdrive
        Get
            Return _DiskDrive
        End Get
        Set(ByVal value As c.RegisterDiskdrive)
            _DiskDrive = value
            Daten_Schreiben()
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Property Log() As c.LogWriter
        Get
            Return _DiskDrive.Log
        End Get
        Set(ByVal value As c.LogWriter)
            _DiskDrive.Log = value
        End Set
    End Property
#End Region
#Region "Methoden"
    Public Sub ReadValues()
        _DiskDrive.ReadValues()
        Call Daten_Schreiben()
    End Sub
#End Region
#Region "Private Methoden"
    Private Sub Daten_Schreiben()
        With _DiskDrive
            txtCaption.Text = .Caption
            txtDeviceID.Text = .DeviceID
            txtSignatur.Text = .Signature
        End With
    End Sub
#End Region
End Class
