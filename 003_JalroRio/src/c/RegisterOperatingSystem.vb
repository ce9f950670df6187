' Holds three operating system readings (name, install date and country code) as strings in the
' value slots of RegisterBit. Its weight is 5 and its threshold 0, so its checks always pass
' whatever the values hold. The values come from the constructor arguments, from a configuration
' dictionary keyed by the field names, or from ReadValues through
' f.RegisterManagement.OperatingSystem. Unlike the other groups, its bit name constant is public.
Namespace c
  Public Class RegisterOperatingSystem
    Inherits RegisterBit

#Region "Member"
    ''' <summary>
    ''' Public, unlike the bit name constants of the other groups, so code outside the class can
    ''' refer to it.
    ''' </summary>
    Public Const REGISTERBITNAME As String = "RegisterOperatingSystem"
    Private Const REGISTERWEIGHT As Integer = 5
    ''' <summary>
    ''' Any score reaches 0, so this group never blocks a combined check.
    ''' </summary>
    Private Const REGISTERWEIGHTMIN As Integer = 0
#End Region

#Region "Properties"
    Private Const FELD1 As String = "OperatingSystemName"
    Public Property Name As String
      Get
        Return Value1
      End Get
      Set(Value As String)
        Me.Value1 = Value
      End Set
    End Property
    Public ReadOnly Property NameToString As String
      Get
        Return Value1ToString()
      End Get
    End Property

    Private Const FELD2 As String = "OperatingSystemInstallDate"
    ''' <summary>
    ''' Kept as a plain string; no date parsing happens here.
    ''' </summary>
    Public Property InstallDate As String
      Get
        Return Value2
      End Get
      Set(Value As String)
        Me.Value2 = Value
      End Set
    End Property
    ''' <summary>
    ''' Returns only the raw install date, without the "Name = " prefix that the other ToString
    ''' properties add.
    ''' </summary>
    Public ReadOnly Property InstallDateToString As String
      Get
        Return Value2.ToString
      End Get
    End Property

    Private Const FELD3 As String = "OperatingSystemCountryCode"
    Public Property CountryCode As String
      Get
        Return Value3
      End Get
      Set(Value As String)
        Me.Value3 = Value
      End Set
    End Property
    Public ReadOnly Property CountryCodeToString As String
      Get
        Return Value3ToString()
      End Get
    End Property
#End Region

#Region "Constructor / Destructor"
    Public Sub New(Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterOperatingSystem wird initialisiert...")

      ' BitName is set first so that the setter log lines that follow include it.
      Me.BitName = RegisterOperatingSystem.REGISTERBITNAME
      Me.Name1 = RegisterOperatingSystem.FELD1
      Me.Name2 = RegisterOperatingSystem.FELD2
      Me.Name3 = RegisterOperatingSystem.FELD3
      Me.Weight = RegisterOperatingSystem.REGISTERWEIGHT
      Me.WeightMin = RegisterOperatingSystem.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub

    ''' <summary>
    ''' Arguments fill Value1..Value3 in order. A Nothing argument is skipped by the base setter and
    ''' the value stays empty.
    ''' </summary>
    Public Sub New(Name As String, InstallDate As String, CountryCode As String, Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterOperatingSystem wird initialisiert...")

      Me.BitName = RegisterOperatingSystem.REGISTERBITNAME
      Me.Name1 = RegisterOperatingSystem.FELD1
      Me.Name2 = RegisterOperatingSystem.FELD2
      Me.Name3 = RegisterOperatingSystem.FELD3
      Me.Value1 = Name
      Me.Value2 = InstallDate
      Me.Value3 = CountryCode
      Me.Weight = RegisterOperatingSystem.REGISTERWEIGHT
      Me.WeightMin = RegisterOperatingSystem.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub

    Public Sub New(Config As Dictionary(Of String, String), Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterOperatingSystem wird initialisiert...")

      Me.BitName = RegisterOperatingSystem.REGISTERBITNAME
      Me.Name1 = RegisterOperatingSystem.FELD1
      Me.Name2 = RegisterOperatingSystem.FELD2
      Me.Name3 = RegisterOperatingSystem.FELD3
      ' Values are read under the same keys as the field names; a missing key that yields Nothing
      ' leaves the value empty.
      Me.Value1 = f.Config.WertLesen(Config, RegisterOperatingSystem.FELD1)
      Me.Value2 = f.Config.WertLesen(Config, RegisterOperatingSystem.FELD2)
      Me.Value3 = f.Config.WertLesen(Config, RegisterOperatingSystem.FELD3)
      Me.Weight = RegisterOperatingSystem.REGISTERWEIGHT
      Me.WeightMin = RegisterOperatingSystem.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub
#End Region

#Region "Methoden"
    Public Overrides Sub ReadValues()
      Me.Out("Werte werden gelesen...")

      ' Overwrites the three values with fetched readings, using this group's log.
      Me.Value1 = f.RegisterManagement.OperatingSystem.Name(Me.Log)
      Me.Value2 = f.RegisterManagement.OperatingSystem.InstallDate(Me.Log)
      Me.Value3 = f.RegisterManagement.OperatingSystem.CountryCode(Me.Log)

      Me.Out("...abgeschlossen")
    End Sub

#End Region

  End Class
End Namespace
