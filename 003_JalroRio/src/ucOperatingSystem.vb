''' <summary>
''' User control that shows a c.RegisterOperatingSystem's install date, country code and name in
''' three text boxes. The parameterless constructor builds its own instance from Nothing, and the
''' other wraps the caller's. Assigning OperatingSystem or calling ReadValues copies the values into
''' the text boxes through Daten_Schreiben, and ReadValues first has the instance reload them. Log
''' is stored on the wrapped instance, and both properties are hidden from the designer's property
''' grid.
''' </summary>
Public Class ucOperatingSystem

    ''' <summary>Erzeugt eine neue Instanz der Klasse <c>ucOperatingSystem</c></summary>
    Public Sub New()
        InitializeComponent()
        Me._OperatingSystem = New c.RegisterOperatingSystem(Nothing)
    End Sub

    ''' <summary>Erzeugt eine neue Instanz der Klasse <c>ucOperatingSystem</c></summary>
    Public Sub New(ByVal OperatingSystem As c.RegisterOperatingSystem)
        InitializeComponent()
        Me._OperatingSystem = OperatingSystem
    End Sub

    Private _OperatingSystem As c.RegisterOperatingSystem

    <System.ComponentModel.Browsable(False)> _
    Public Property Log As c.LogWriter
        Get
            Return _OperatingSystem.Log
        End Get
        Set(ByVal value As c.LogWriter)
            _OperatingSystem.Log = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property OperatingSystem As c.RegisterOperatingSystem
        Get
            Return _OperatingSystem
        End Get
        Set(ByVal value As c.RegisterOperatingSystem)
            _OperatingSystem = value
            Daten_Schreiben()
        End Set
    End Property

    Public Sub ReadValues()
        Me._OperatingSystem.ReadValues()
        Daten_Schreiben()
    End Sub

    Private Sub Daten_Schreiben()
        With _OperatingSystem
            Me.txtInstallDate.Text = .InstallDate
            Me.txtCountryCode.Text = .CountryCode
            Me.txtName.Text = .Name
        End With
    End Sub

End Class
