' Bundles four parts (Key, Kunde, Lizenz and Rechner) and forwards reading, checking and text
' output to them. The constructors store the log first so that the setter messages of each part
' reach it. They then build the parts from the log alone or from a configuration dictionary, or
' take them ready-made. PrüfungKey and PrüfungString pass only when every part passes. ToKey and
' ToString join the parts' texts with line breaks in the order Kunde, Rechner, Lizenz, Key.
Imports System.Globalization.CultureInfo

Namespace c
	Public Class Registrierung

#Region "Member"
		Private WithEvents _Key As Key
    Private WithEvents _Kunde As Kunde
    Private WithEvents _Lizenz As Lizenz
    Private WithEvents _Rechner As Rechner
    Private _Log As LogWriter
#End Region

#Region "Properties"
    Public Property Key As Key
      Get
        Return _Key
      End Get
			Set(value As Key)
        ' A part is replaced only when the new value is not Nothing and not Equal to the current
        ' one; each case is logged.
        If value IsNot Nothing AndAlso Not value.Equals(_Key) Then
          _Key = value

          Me.Out("Registrierung.Key wurde gesetzt. Value neu: " & value.ToString)
        ElseIf value IsNot Nothing Then
          Me.Out("Registrierung.Key wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & value.ToString)
        Else
          Me.Out("Registrierung.Key wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
			End Set
		End Property

		Public Property Kunde As Kunde
      Get
        Return _Kunde
      End Get
			Set(value As Kunde)
        If value IsNot Nothing AndAlso Not value.Equals(_Kunde) Then
          _Kunde = value

          Me.Out("Registrierung.Kunde wurde gesetzt. Value neu: " & value.ToString)
        ElseIf value IsNot Nothing Then
          Me.Out("Registrierung.Kunde wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & value.ToString)
        Else
          Me.Out("Registrierung.Kunde wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
		End Property

    Public Property Lizenz As Lizenz
      Get
        Return _Lizenz
      End Get
      Set(value As Lizenz)
        If value IsNot Nothing AndAlso Not value.Equals(_Lizenz) Then
          _Lizenz = value

          Me.Out("Registrierung.Lizenz wurde gesetzt. Value neu: " & value.ToString)
        ElseIf value IsNot Nothing Then
          Me.Out("Registrierung.Lizenz wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & value.ToString)
        Else
          Me.Out("Registrierung.Lizenz wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property

    Public Property Log As LogWriter
      Get
        Return _Log
      End Get
      Set(value As LogWriter)
        _Log = value
      End Set
    End Property

    Public Property Rechner As Rechner
      Get
        Return _Rechner
      End Get
      Set(value As Rechner)
        If value IsNot Nothing AndAlso Not value.Equals(_Rechner) Then
          _Rechner = value

          Me.Out("Registrierung.Rechner wurde gesetzt. Value neu: " & value.ToString)
        ElseIf value IsNot Nothing Then
          Me.Out("Registrierung.Rechner wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & value.ToString)
        Else
          Me.Out("Registrierung.Rechner wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property
#End Region

#Region "Constructor / Destructor"
    ''' <summary>
    ''' Log must be stored before the parts are assigned, because the property setters log through
    ''' Out.
    ''' </summary>
    Public Sub New(Log As LogWriter)
      _Log = Log
      Out("Registrierung wird initialisiert...")
			Me.Key = New Key(_Log)
      Me.Kunde = New Kunde(_Log)
			Me.Lizenz = New Lizenz(_Log)
			Me.Rechner = New Rechner(_Log)
			Out("...abgeschlossen")
    End Sub

    ''' <summary>
    ''' A part passed as Nothing is not stored, so its field keeps its previous value, which is
    ''' Nothing in a new object.
    ''' </summary>
    Public Sub New(Kunde As Kunde, Rechner As Rechner, Lizenz As Lizenz, Key As Key, Log As LogWriter)
			_Log = Log
			Out("Registrierung wird initialisiert...")
			Me.Kunde = Kunde
			Me.Rechner = Rechner
			Me.Lizenz = Lizenz
			Me.Key = Key
			Out("...abgeschlossen")
		End Sub

		Public Sub New(Config As Dictionary(Of String, String), Log As LogWriter)
			_Log = Log
			Out("Registrierung wird initialisiert...")
			' Each part reads its own entries from the same dictionary and shares this log.
			Me.Key = New Key(Config, _Log)
			Me.Kunde = New Kunde(Config, _Log)
			Me.Lizenz = New Lizenz(Config, _Log)
			Me.Rechner = New Rechner(Config, _Log)
			Out("...abgeschlossen")
		End Sub

#Region "Log-Routines"
		''' <summary>
		''' Writes only when a LogWriter is present; otherwise the message is dropped.
		''' </summary>
		Private Sub Out(Text As String)
			If _Log IsNot Nothing Then _Log.Add(Text)
		End Sub
#End Region

    ''' <summary>
    ''' Clears the log reference, so any later Out call writes nothing.
    ''' </summary>
    Public Sub Finalize()
      _Log = Nothing
		End Sub
#End Region

#Region "Methods"
		''' <summary>
		''' Refreshes each part in the order Key, Kunde, Lizenz, Rechner, which differs from the
		''' order used by the checks and by the text output.
		''' </summary>
		Public Sub ReadValues()
			Out("Werte werden gelesen...")
			Me.Key.ReadValues()
			Me.Kunde.ReadValues()
      Me.Lizenz.ReadValues()
      Me.Rechner.ReadValues()
			Out("...abgeschlossen")
		End Sub

    Public Function PrüfungKey() As Boolean
      ' AndAlso stops at the first failing part, so the parts after it are not checked and write
      ' no log lines. For example, if Rechner fails, Lizenz and Key are skipped.
      Dim Erfolgreich As Boolean = (_Kunde.PrüfungKey) AndAlso (_Rechner.PrüfungKey) AndAlso (_Lizenz.PrüfungKey) AndAlso (_Key.PrüfungKey)

      Out("Registrierung.Key wird geprüft. Erfolgreich = " & f.Grammatik.Wort.Get(Erfolgreich))
      Return Erfolgreich
    End Function

    Public Function PrüfungString() As Boolean
      ' Same short-circuit order as PrüfungKey, using each part's string check.
      Dim Erfolgreich As Boolean = (_Kunde.PrüfungString) AndAlso (_Rechner.PrüfungString) AndAlso (_Lizenz.PrüfungString) AndAlso (_Key.PrüfungString)

      Out("Registrierung.String wird geprüft. Erfolgreich = " & f.Grammatik.Wort.Get(Erfolgreich))
      Return Erfolgreich
    End Function

    Public Function ToKey() As String
      ' The blocks are joined by CRLF with no trailing break; each block carries its own inner
      ' line breaks.
      Dim Kywort As String = _Kunde.ToKey & vbCrLf
      Kywort = Kywort & _Rechner.ToKey & vbCrLf
      Kywort = Kywort & _Lizenz.ToKey & vbCrLf
      Kywort = Kywort & _Key.ToKey

      Return Kywort
    End Function

    Overloads Function ToString() As String
      ' Uses the same order and separators as ToKey, but calls each part's ToString.
      Dim Kywort As String = _Kunde.ToString & vbCrLf
      Kywort = Kywort & _Rechner.ToString & vbCrLf
      Kywort = Kywort & _Lizenz.ToString & vbCrLf
      Kywort = Kywort & _Key.ToString

      Return Kywort
    End Function
#End Region

  End Class
End Namespace
