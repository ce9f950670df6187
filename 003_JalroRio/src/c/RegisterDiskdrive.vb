' Holds three disk drive readings (caption, device ID and signature) in the value slots of
' RegisterBit. The weight is 20 and the threshold 12, so at least two of the three values must be
' non-empty: each filled value adds 6.67, and 13.33 reaches 12 while 6.67 does not. The values
' come from the constructor arguments, from a configuration dictionary keyed by the same field
' names, or from ReadValues through f.RegisterManagement.Diskdrive.
Namespace c
  Public Class RegisterDiskdrive
    Inherits RegisterBit

#Region "Member"
    Private Const REGISTERBITNAME As String = "RegisterDiskdrive"
    Private Const REGISTERWEIGHT As Integer = 20
    Private Const REGISTERWEIGHTMIN As Integer = 12
#End Region

#Region "Properties"
    Private Const FELD1 As String = "DiskdriveCaption"
    Public Property Caption As String
      Get
        Return Value1
      End Get
      Set(Value As String)
        Me.Value1 = Value
      End Set
    End Property
    Public ReadOnly Property CaptionToString As String
      Get
        Return Value1ToString()
      End Get
    End Property

    Private Const FELD2 As String = "DiskdriveDeviceID"
    Public Property DeviceID As String
      Get
        Return Value2
      End Get
      Set(Value As String)
        Me.Value2 = Value
      End Set
    End Property
    Public ReadOnly Property DeviceIDToString As String
      Get
        Return Value2ToString()
      End Get
    End Property

    Private Const FELD3 As String = "DiskdriveSignature"
    Public Property Signature As String
      Get
        Return Value3
      End Get
      Set(Value As String)
        Me.Value3 = Value
      End Set
    End Property
    Public ReadOnly Property SignatureToString As String
      Get
        Return Value3ToString()
      End Get
    End Property
#End Region

#Region "Constructor / Destructor"
    Public Sub New(Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterDiskdrive wird initialisiert...")

      ' BitName comes first so that the following setter log lines carry the drive bit's name.
      Me.BitName = RegisterDiskdrive.REGISTERBITNAME
      Me.Name1 = RegisterDiskdrive.FELD1
      Me.Name2 = RegisterDiskdrive.FELD2
      Me.Name3 = RegisterDiskdrive.FELD3
      Me.Weight = RegisterDiskdrive.REGISTERWEIGHT
      Me.WeightMin = RegisterDiskdrive.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub

    ''' <summary>
    ''' Takes Signature first but stores it in Value3. The slot order follows FELD1..FELD3 (caption,
    ''' device ID, signature), not the parameter order.
    ''' </summary>
    Public Sub New(Signature As String, Caption As String, DeviceID As String, Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterDiskdrive wird initialisiert...")

      Me.BitName = RegisterDiskdrive.REGISTERBITNAME
      Me.Name1 = RegisterDiskdrive.FELD1
      Me.Name2 = RegisterDiskdrive.FELD2
      Me.Name3 = RegisterDiskdrive.FELD3
      Me.Value1 = Caption
      Me.Value2 = DeviceID
      Me.Value3 = Signature
      Me.Weight = RegisterDiskdrive.REGISTERWEIGHT
      Me.WeightMin = RegisterDiskdrive.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub

    Public Sub New(Config As Dictionary(Of String, String), Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterDiskdrive wird initialisiert...")

      Me.BitName = RegisterDiskdrive.REGISTERBITNAME
      Me.Name1 = RegisterDiskdrive.FELD1
      Me.Name2 = RegisterDiskdrive.FELD2
      Me.Name3 = RegisterDiskdrive.FELD3
      ' Each value is looked up under the key that is also its field name. A Nothing result is
      ' ignored by the base setter, which leaves the value empty.
      Me.Value1 = f.Config.WertLesen(Config, RegisterDiskdrive.FELD1)
      Me.Value2 = f.Config.WertLesen(Config, RegisterDiskdrive.FELD2)
      Me.Value3 = f.Config.WertLesen(Config, RegisterDiskdrive.FELD3)
      Me.Weight = RegisterDiskdrive.REGISTERWEIGHT
      Me.WeightMin = RegisterDiskdrive.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub
#End Region

#Region "Methoden"
    Public Overrides Sub ReadValues()
      Me.Out("Werte werden gelesen...")

      ' Overwrites all three values with the fetched readings, whatever the constructor stored.
      Me.Value1 = f.RegisterManagement.Diskdrive.Caption(Me.Log)
      Me.Value2 = f.RegisterManagement.Diskdrive.DeviceID(Me.Log)
      Me.Value3 = f.RegisterManagement.Diskdrive.Signature(Me.Log)

      Me.Out("...abgeschlossen")
    End Sub

#End Region

  End Class
End Namespace
