' Holds three processor readings (processor ID, name and UUID) in the value slots of RegisterBit.
' The weight and threshold are both 60, so all three values must be non-empty: each adds 20, and
' only 60 reaches the threshold. The configuration constructor falls back to a second key when the
' UUID key yields an empty value. ReadValues fetches all three through
' f.RegisterManagement.Processor.
Namespace c
  Public Class RegisterProcessor
    Inherits RegisterBit

#Region "Member"
    Private Const REGISTERBITNAME As String = "RegisterProcessor"
    Private Const REGISTERWEIGHT As Integer = 60
    ''' <summary>
    ''' Equal weight and threshold means a single empty value drops the score to 40 and fails the
    ''' check.
    ''' </summary>
    Private Const REGISTERWEIGHTMIN As Integer = 60
#End Region

#Region "Properties"
    Private Const FELD1 As String = "ProcessorID"
    Public Property ProcessorID As String
      Get
        Return Value1
      End Get
      Set(Value As String)
        Me.Value1 = Value
      End Set
    End Property
    Public ReadOnly Property ProcessorIDToString As String
      Get
        Return Value1ToString()
      End Get
    End Property

    Private Const FELD2 As String = "ProcessorName"
    Public Property Name As String
      Get
        Return Value2
      End Get
      Set(Value As String)
        Me.Value2 = Value
      End Set
    End Property
    Public ReadOnly Property NameToString As String
      Get
        Return Value2ToString()
      End Get
    End Property

    Private Const FELD3 As String = "ProcessorUUID"
    ''' <summary>
    ''' Secondary configuration key, used only by the dictionary constructor when the UUID entry
    ''' gives no text.
    ''' </summary>
    Private Const FELD3_ALT As String = "ProcessorCaption"
    Public Property UUID As String
      Get
        Return Value3
      End Get
      Set(Value As String)
        Me.Value3 = Value
      End Set
    End Property
    ''' <summary>
    ''' Returns only the raw UUID, without the "Name = " prefix that the other ToString properties
    ''' add.
    ''' </summary>
    Public ReadOnly Property UUIDToString As String
      Get
        Return Value3.ToString
      End Get
    End Property
#End Region

#Region "Constructor / Destructor"
    Public Sub New(Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterProcessor wird initialisiert...")

      ' BitName is set before the names because the setters include it in every log line.
      Me.BitName = RegisterProcessor.REGISTERBITNAME
      Me.Name1 = RegisterProcessor.FELD1
      Me.Name2 = RegisterProcessor.FELD2
      Me.Name3 = RegisterProcessor.FELD3
      Me.Weight = RegisterProcessor.REGISTERWEIGHT
      Me.WeightMin = RegisterProcessor.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub

    ''' <summary>
    ''' Arguments fill Value1..Value3 in order. A Nothing argument is ignored by the base setter and
    ''' leaves that value empty.
    ''' </summary>
    Public Sub New(ProcessorID As String, ProcessorName As String, ProcessorUUID As String, Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterProcessor wird initialisiert...")

      Me.BitName = RegisterProcessor.REGISTERBITNAME
      Me.Name1 = RegisterProcessor.FELD1
      Me.Name2 = RegisterProcessor.FELD2
      Me.Name3 = RegisterProcessor.FELD3
      Me.Value1 = ProcessorID
      Me.Value2 = ProcessorName
      Me.Value3 = ProcessorUUID
      Me.Weight = RegisterProcessor.REGISTERWEIGHT
      Me.WeightMin = RegisterProcessor.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub

    Public Sub New(Config As Dictionary(Of String, String), Log As LogWriter)
      MyBase.New(Log)

      Me.Out("RegisterProcessor wird initialisiert...")

      Me.BitName = RegisterProcessor.REGISTERBITNAME
      Me.Name1 = RegisterProcessor.FELD1
      Me.Name2 = RegisterProcessor.FELD2
      Me.Name3 = RegisterProcessor.FELD3
      Me.Value1 = f.Config.WertLesen(Config, RegisterProcessor.FELD1)
      Me.Value2 = f.Config.WertLesen(Config, RegisterProcessor.FELD2)
      Me.Value3 = f.Config.WertLesen(Config, RegisterProcessor.FELD3)
      ' Value3 never holds Nothing, because the base setter rejects it and the field starts empty,
      ' so reading Length here is safe. When the UUID key gives no text, the caption key is tried,
      ' but Name3 still reads "ProcessorUUID".
      If Me.Value3.Length = 0 Then
        Me.Value3 = f.Config.WertLesen(Config, RegisterProcessor.FELD3_ALT)
      End If
      Me.Weight = RegisterProcessor.REGISTERWEIGHT
      Me.WeightMin = RegisterProcessor.REGISTERWEIGHTMIN

      Me.Out("...abgeschlossen")
    End Sub
#End Region

#Region "Methoden"
    Public Overrides Sub ReadValues()
      Me.Out("Werte werden gelesen...")

      ' Replaces all three values with fetched readings. ReadValues has no fallback to the
      ' caption.
      Me.Value1 = f.RegisterManagement.Processor.ProcessorID(Me.Log)
      Me.Value2 = f.RegisterManagement.Processor.Name(Me.Log)
      Me.Value3 = f.RegisterManagement.Processor.UUID(Me.Log)

      Me.Out("...abgeschlossen")
    End Sub

#End Region

  End Class
End Namespace
