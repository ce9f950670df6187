' Holds three BIOS readings (manufacturer, serial number and SMBIOS version) in the three value
' slots of RegisterBit, each tagged with its configuration key name. Every constructor sets the
' bit name first, then the three field names, then the weight 10 and threshold 6. The values come
' from the constructor arguments, from a configuration dictionary, or later from ReadValues, which
' fetches them through f.RegisterManagement.Bios.
Namespace c
  Public Class RegisterBios
    Inherits RegisterBit

#Region "Member"
    Private Const REGISTERBITNAME As String = "RegisterBios"
    ''' <summary>
    ''' PrüfungIndex gives each non-empty value a third of this weight: 10 / 3 = 3.33.
    ''' </summary>
    Private Const REGISTERWEIGHT As Integer = 10
    ''' <summary>
    ''' With that share, two filled values score 6.67 and pass, but one filled value scores 3.33 and
    ''' fails.
    ''' </summary>
    Private Const REGISTERWEIGHTMIN As Integer = 6
#End Region

#Region "Properties"
    Private Const FELD1 As String = "BiosManufacturer"
    Public Property Manufacturer As String
      Get
        Return Value1
      End Get
      Set(Value As String)
        Me.Value1 = Value
      End Set
    End Property
    Public ReadOnly Property ManufacturerToString As String
      Get
        Return Value1ToString()
      End Get
    End Property

    Private Const FELD2 As String = "BiosSerialNumber"
    Public Property SerialNumber As String
      Get
        Return Value2
      End Get
      Set(Value As String)
        Me.Value2 = Value
      End Set
    End Property
    Public ReadOnly Property SerialNumberToString As String
      Get
        Return Value2ToString()
      End Get
    End Property

    Private Const FELD3 As String = "BiosSMBiosVersion"
    Public Property SMBiosVersion As String
      Get
        Return Value3
      End Get
      Set(Value As String)
        Me.Value3 = Value
      End Set
    End Property
    Public ReadOnly Property SMBiosVersionToString As String
      Get
        Return Value3ToString()
      End Get
    End Property
#End Region

#Region "Constructor / Destructor"
    Public Sub New(Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterBios wird initialisiert...")

      ' BitName is set before the names and values because every RegisterBit setter starts its log
      ' line with the current bit name.
      Me.BitName = RegisterBios.REGISTERBITNAME
      ' The field names must be set before any value, because the value setters log under
      ' Name1..Name3.
      Me.Name1 = RegisterBios.FELD1
      Me.Name2 = RegisterBios.FELD2
      Me.Name3 = RegisterBios.FELD3
      Me.Weight = RegisterBios.REGISTERWEIGHT
      Me.WeightMin = RegisterBios.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub

    Public Sub New(Manufacturer As String, SerialNumber As String, SMBiosVersion As String, Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterBios wird initialisiert...")

      Me.BitName = RegisterBios.REGISTERBITNAME
      Me.Name1 = RegisterBios.FELD1
      Me.Name2 = RegisterBios.FELD2
      Me.Name3 = RegisterBios.FELD3
      Me.Value1 = Manufacturer
      Me.Value2 = SerialNumber
      Me.Value3 = SMBiosVersion
      Me.Weight = RegisterBios.REGISTERWEIGHT
      Me.WeightMin = RegisterBios.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub

    Public Sub New(Config As Dictionary(Of String, String), Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterBios wird initialisiert...")

      Me.BitName = RegisterBios.REGISTERBITNAME
      Me.Name1 = RegisterBios.FELD1
      Me.Name2 = RegisterBios.FELD2
      Me.Name3 = RegisterBios.FELD3
      ' Each value is looked up under the same key that is stored as its name. If WertLesen
      ' returns Nothing, the base setter ignores it and the value stays empty.
      Me.Value1 = f.Config.WertLesen(Config, RegisterBios.FELD1)
      Me.Value2 = f.Config.WertLesen(Config, RegisterBios.FELD2)
      Me.Value3 = f.Config.WertLesen(Config, RegisterBios.FELD3)
      Me.Weight = RegisterBios.REGISTERWEIGHT
      Me.WeightMin = RegisterBios.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub
#End Region

#Region "Methoden"
    Public Overrides Sub ReadValues()
      Me.Out("Werte werden gelesen...")

      ' Replaces any values that came from the constructor or the configuration with the freshly
      ' fetched ones.
      Me.Value1 = f.RegisterManagement.Bios.Manufacturer(Me.Log)
      Me.Value2 = f.RegisterManagement.Bios.SerialNumber(Me.Log)
      Me.Value3 = f.RegisterManagement.Bios.SMBiosVersion(Me.Log)

      Me.Out("...abgeschlossen")
    End Sub

#End Region

  End Class
End Namespace
