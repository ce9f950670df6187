' Combines five components (BIOS, disk drive, IDE controller, processor and operating system) into
' one machine description and hands every operation on to them. The components are created with
' the log, passed in ready-made, or built from a configuration dictionary. ReadValues, the checks,
' ToKey and ToString then call each component in turn. The index check sums the five component
' indexes and requires at least INDEXMIN. The key check also requires every component's own key
' check to pass. Components created here share this instance's LogWriter.
Option Explicit On
Option Strict On
Option Infer Off

Imports JalroRio.f

Namespace c

  Public Class Rechner

#Region "Declarations Private"
    ''' <summary>
    ''' Lower bound for the summed component indexes in PrüfungIndex: a total of 90 fails, and 91 or
    ''' more passes.
    ''' </summary>
    Private Const INDEXMIN As Integer = 91
#End Region 'Declarations Private

#Region "Parameter"
    Private _Bios As RegisterBios
    Private _Diskdrive As RegisterDiskdrive
    Private _IDEController As RegisterIDEController
    Private _Log As LogWriter
    Private _Processor As RegisterProcessor
    Private _OperatingSystem As RegisterOperatingSystem
#End Region 'Parameter

#Region "New"
    ''' <summary>
    ''' Each component receives the same LogWriter, so its messages appear in one log between this
    ''' constructor's start and end lines.
    ''' </summary>
    Public Sub New(ByVal Log As LogWriter)
      _Log = Log
      Call Out("Rechner wird initialisiert...")
      Me.Bios = New RegisterBios(_Log)
      Me.DiskDrive = New RegisterDiskdrive(_Log)
      Me.IDEController = New RegisterIDEController(_Log)
      Me.Processor = New RegisterProcessor(_Log)
      Me.OperatingSystem = New RegisterOperatingSystem(_Log)
      Call Out("...abgeschlossen")
    End Sub

    ''' <summary>
    ''' The setters reject a null argument and leave that field Nothing. The check, key and text
    ''' methods do not guard against Nothing, so all five components must be supplied.
    ''' </summary>
    Public Sub New(ByVal Processor As RegisterProcessor,
                   ByVal Bios As RegisterBios,
                   ByVal IDEController As RegisterIDEController,
                   ByVal Diskdrive As RegisterDiskdrive,
                   ByVal OperatingSystem As RegisterOperatingSystem,
                   ByVal Log As LogWriter)
      _Log = Log
      Call Out("Rechner wird initialisiert...")
      Me.Processor = Processor
      Me.Bios = Bios
      Me.IDEController = IDEController
      Me.DiskDrive = Diskdrive
      Me.OperatingSystem = OperatingSystem
      Call Out("...abgeschlossen")
    End Sub

    ''' <summary>
    ''' Each component is given the same Config dictionary and LogWriter.
    ''' </summary>
    Public Sub New(ByVal Config As Dictionary(Of String, String),
                   ByVal Log As LogWriter)
      _Log = Log
      Call Out("Rechner wird initialisiert...")
      Me.Bios = New RegisterBios(Config, _Log)
      Me.DiskDrive = New RegisterDiskdrive(Config, _Log)
      Me.IDEController = New RegisterIDEController(Config, _Log)
      Me.Processor = New RegisterProcessor(Config, _Log)
      Me.OperatingSystem = New RegisterOperatingSystem(Config, _Log)
      Call Out("...abgeschlossen")
    End Sub
#End Region 'New

#Region "Destruct"
    Public Sub Finalize()
      _Log = Nothing
    End Sub
#End Region 'Destruct

#Region "Properties"
    Public Property Bios As RegisterBios
      Get
        Return _Bios
      End Get
      Set(ByVal Value As RegisterBios)
        If Value IsNot Nothing Then
          ' The component's own Equals decides equality; when the values are equal, the existing
          ' instance is kept. The same rules apply to the other four setters.
          If Value.Equals(_Bios) = False Then
            _Bios = Value
            Call Out("Rechner.Bios wurde gesetzt. Value neu: " & Value.ToString)
          Else
            Call Out("Rechner.Bios wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & Value.ToString)
          End If
        Else
          Call Out("Rechner.Bios wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property

    Public Property DiskDrive As RegisterDiskdrive
      Get
        Return _Diskdrive
      End Get
      Set(ByVal Value As RegisterDiskdrive)
        If Value IsNot Nothing Then
          If Value.Equals(_Diskdrive) = False Then
            _Diskdrive = Value
            Call Out("Rechner.DiskDrive wurde gesetzt. Value neu: " & Value.ToString)
          Else
            Call Out("Rechner.DiskDrive wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & Value.ToString)
          End If
        Else
          Call Out("Rechner.DiskDrive wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property

    Public Property IDEController As RegisterIDEController
      Get
        Return _IDEController
      End Get
      Set(ByVal Value As RegisterIDEController)
        If Value IsNot Nothing Then
          If Value.Equals(_IDEController) = False Then
            _IDEController = Value
            Call Out("Rechner.IDEController wurde gesetzt. Value neu: " & Value.ToString)
          Else
            Call Out("Rechner.IDEController wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & Value.ToString)
          End If
        Else
          Call Out("Rechner.IDEController wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property

    Public Property Processor As RegisterProcessor
      Get
        Return _Processor
      End Get
      Set(ByVal Value As RegisterProcessor)
        If Value IsNot Nothing Then
          If Not Value.Equals(_Processor) Then
            _Processor = Value
            Call Out("Rechner.Processor wurde gesetzt. Value neu: " & Value.ToString)
          Else
            Call Out("Rechner.Processor wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & Value.ToString)
          End If
        Else
          Call Out("Rechner.Processor wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property

    Public Property OperatingSystem As RegisterOperatingSystem
      Get
        Return _OperatingSystem
      End Get
      Set(ByVal Value As RegisterOperatingSystem)
        If Value IsNot Nothing Then
          If Not Value.Equals(_OperatingSystem) Then
            _OperatingSystem = Value
            Call Out("Rechner.OperatingSystem wurde gesetzt. Value neu: " & Value.ToString)
          Else
            Call Out("Rechner.OperatingSystem wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & Value.ToString)
          End If
        Else
          Call Out("Rechner.OperatingSystem wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property
#End Region 'Properties

#Region "Subs"
    ''' <summary>
    ''' Refreshes the components in this fixed order and assumes all five are set, since none is
    ''' checked for Nothing.
    ''' </summary>
    Public Sub ReadValues()
      Call Out("Werte werden gelesen...")
      Call Me.Bios.ReadValues()
      Call Me.DiskDrive.ReadValues()
      Call Me.IDEController.ReadValues()
      Call Me.Processor.ReadValues()
      Call Me.OperatingSystem.ReadValues()
      Call Out("...abgeschlossen")
    End Sub
#End Region 'Subs

#Region "Functions"
    Public Function PrüfungIndex() As Boolean
      Dim Erfolgreich As Boolean
      Dim Index As Single
      ' The sum is kept as a Single. Example: component indexes 20, 20, 20, 20 and 10 give 90,
      ' which is below INDEXMIN, so the check fails.
      Index = _Bios.PrüfungIndex + _Diskdrive.PrüfungIndex + _IDEController.PrüfungIndex + _Processor.PrüfungIndex + _OperatingSystem.PrüfungIndex
      Erfolgreich = Index >= INDEXMIN
      Call Out("Rechner.Index wird geprüft. Index = " & Index & ". Erfolgreich = " & f.Grammatik.Wort.Get(Erfolgreich))
      Return Erfolgreich
    End Function

    Public Function PrüfungKey() As Boolean
      Dim Erfolgreich As Boolean
      ' AndAlso stops at the first failing check, so later components are neither checked nor
      ' logged. The index check runs only when all five key checks pass.
      Erfolgreich = (_Processor.PrüfungKey AndAlso
                     _Bios.PrüfungKey AndAlso
                     _IDEController.PrüfungKey AndAlso
                     _Diskdrive.PrüfungKey AndAlso
                     _OperatingSystem.PrüfungKey AndAlso
                     Me.PrüfungIndex)
      Call Out("Rechner.Key wird geprüft. Erfolgreich = " & f.Grammatik.Wort.Get(Erfolgreich))
      Return Erfolgreich
    End Function

    Public Function PrüfungString() As Boolean
      Dim Erfolgreich As Boolean
      ' Unlike PrüfungKey, this does not include the index check.
      Erfolgreich = (_Processor.PrüfungString AndAlso
                     _Bios.PrüfungString AndAlso
                     _IDEController.PrüfungString AndAlso
                     _Diskdrive.PrüfungString AndAlso
                     _OperatingSystem.PrüfungString)
      Call Out("Rechner.String wird geprüft. Erfolgreich = " & f.Grammatik.Wort.Get(Erfolgreich))
      Return Erfolgreich
    End Function

    ''' <summary>
    ''' This component order differs from the field order and is part of the resulting key text, so
    ''' changing it changes every generated key. ToString uses the same order.
    ''' </summary>
    Public Function ToKey() As String
      ToKey = _Processor.ToKey & vbCrLf
      ToKey &= _Bios.ToKey & vbCrLf
      ToKey &= _IDEController.ToKey & vbCrLf
      ToKey &= _Diskdrive.ToKey & vbCrLf
      ToKey &= _OperatingSystem.ToKey
      Return ToKey
    End Function

    Public Overloads Function ToString() As String
      ToString = _Processor.ToString & vbCrLf
      ToString &= _Bios.ToString & vbCrLf
      ToString &= _IDEController.ToString & vbCrLf
      ToString &= _Diskdrive.ToString & vbCrLf
      ToString &= _OperatingSystem.ToString
      Return ToString
    End Function
#End Region 'Functions

#Region "Subs Private"
    ''' <summary>
    ''' Logging is optional: without a LogWriter, every message is dropped.
    ''' </summary>
    Private Sub Out(ByVal Text As String)
      If _Log IsNot Nothing Then _Log.Add(Text)
    End Sub
#End Region 'Subs Private

  End Class 'Rechner

End Namespace 'JalroRio.c
