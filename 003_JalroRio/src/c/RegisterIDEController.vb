' Holds three IDE controller readings (name, caption and device ID) in the value slots of
' RegisterBit. Its weight is 5 and its threshold 0. Because the score from PrüfungIndex is never
' negative, both checks always pass for this group, even when every value is empty. The values
' come from the constructor arguments, from a configuration dictionary keyed by FELD1..FELD3, or
' from ReadValues through f.RegisterManagement.IDEController.
Namespace c
  Public Class RegisterIDEController
    Inherits RegisterBit

#Region "Member"
    Private Const REGISTERBITNAME As String = "RegisterIDEController"
    ''' <summary>
    ''' With three filled values this adds at most 5; each value contributes 1.67.
    ''' </summary>
    Private Const REGISTERWEIGHT As Integer = 5
    ''' <summary>
    ''' A threshold of 0 is met by any score, including 0 from three empty values.
    ''' </summary>
    Private Const REGISTERWEIGHTMIN As Integer = 0
#End Region

#Region "Properties"
    Private Const FELD1 As String = "IDEControllerName"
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

    Private Const FELD2 As String = "IDEControllerCaption"
    Public Property Caption As String
      Get
        Return Value2
      End Get
      Set(Value As String)
        Me.Value2 = Value
      End Set
    End Property
    Public ReadOnly Property CaptionToString As String
      Get
        Return Value2ToString()
      End Get
    End Property

    Private Const FELD3 As String = "IDEControllerDeviceID"
    Public Property DeviceID As String
      Get
        Return Value3
      End Get
      Set(Value As String)
        Me.Value3 = Value
      End Set
    End Property
    Public ReadOnly Property DeviceIDToString As String
      Get
        Return Value3ToString()
      End Get
    End Property
#End Region

#Region "Constructor / Destructor"
    Public Sub New(Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterIDEController wird initialisiert...")

      ' BitName is set first because every base setter prefixes its log line with it.
      Me.BitName = RegisterIDEController.REGISTERBITNAME
      Me.Name1 = RegisterIDEController.FELD1
      Me.Name2 = RegisterIDEController.FELD2
      Me.Name3 = RegisterIDEController.FELD3
      Me.Weight = RegisterIDEController.REGISTERWEIGHT
      Me.WeightMin = RegisterIDEController.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub

    ''' <summary>
    ''' Arguments map in order to Value1, Value2 and Value3. A Nothing argument is ignored by the
    ''' setter and leaves that value empty.
    ''' </summary>
    Public Sub New(Name As String, Caption As String, DeviceID As String, Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterIDEController wird initialisiert...")

      Me.BitName = RegisterIDEController.REGISTERBITNAME
      Me.Name1 = RegisterIDEController.FELD1
      Me.Name2 = RegisterIDEController.FELD2
      Me.Name3 = RegisterIDEController.FELD3
      Me.Value1 = Name
      Me.Value2 = Caption
      Me.Value3 = DeviceID
      Me.Weight = RegisterIDEController.REGISTERWEIGHT
      Me.WeightMin = RegisterIDEController.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub

    Public Sub New(Config As Dictionary(Of String, String), Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterIDEController wird initialisiert...")

      Me.BitName = RegisterIDEController.REGISTERBITNAME
      Me.Name1 = RegisterIDEController.FELD1
      Me.Name2 = RegisterIDEController.FELD2
      Me.Name3 = RegisterIDEController.FELD3
      ' Config keys match the field names, so a dictionary written from ToKey output can hold the
      ' same names.
      Me.Value1 = f.Config.WertLesen(Config, RegisterIDEController.FELD1)
      Me.Value2 = f.Config.WertLesen(Config, RegisterIDEController.FELD2)
      Me.Value3 = f.Config.WertLesen(Config, RegisterIDEController.FELD3)
      Me.Weight = RegisterIDEController.REGISTERWEIGHT
      Me.WeightMin = RegisterIDEController.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub
#End Region

#Region "Methoden"
    Public Overrides Sub ReadValues()
      Me.Out("Werte werden gelesen...")

      ' Replaces all three values with the readings fetched through the shared log.
      Me.Value1 = f.RegisterManagement.IDEController.Name(Me.Log)
      Me.Value2 = f.RegisterManagement.IDEController.Caption(Me.Log)
      Me.Value3 = f.RegisterManagement.IDEController.DeviceID(Me.Log)

      Me.Out("...abgeschlossen")
    End Sub

#End Region

  End Class
End Namespace
