''' <summary>
''' Presents the caption, device ID and name of a held c.RegisterIDEController object in three text
''' boxes. Log passes straight through to that object's Log, so replacing the object through the
''' IDEController property also changes which Log is read and written.
''' </summary>
Public Class ucIDEController
    Private _IDEController As c.RegisterIDEController
#Region "Konstruktor"
    Public Sub New()
        InitializeComponent()
        '==>
        _IDEController = New c.RegisterIDEController(Nothing)
    End Sub
    Public Sub New(ByVal IDEController As c.RegisterIDEController)
        InitializeComponent()
        '==>
        _IDEController = IDEController
    End Sub
#End Region
#Region "Eigenschaften"
    <System.ComponentModel.Browsable(False)> _
    Public Property IDEController() As c.RegisterIDEController
        Get
            Return _IDEController
        End Get
        Set(ByVal value As c.RegisterIDEController)
            _IDEController = value
            ' The constructors skip this refresh, so the boxes keep their initial contents until
            ' this setter or ReadValues runs.
            Daten_Schreiben()
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Property Log() As c.LogWriter
        Get
            Return _IDEController.Log
        End Get
        Set(ByVal value As c.LogWriter)
            _IDEController.Log = value
        End Set
    End Property
#End Region
#Region "Methoden"
    Public Sub ReadValues()
        _IDEController.ReadValues()
        Call Daten_Schreiben()
    End Sub

#End Region
#Region "Private Methoden"
    Private Sub Daten_Schreiben()
        With _IDEController
            txtCaption.Text = .Caption
            txtDeviceID.Text = .DeviceID
            txtName.Text = .Name
        End With
    End Sub
#End Region
End Class
