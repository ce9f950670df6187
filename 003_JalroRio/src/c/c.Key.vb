' Holds one key string and reports each constructor step, setter outcome and check to an optional
' LogWriter. Each constructor stores the log first, so that Out can already write, and then
' assigns through the Key property. That setter ignores Nothing and unchanged values and logs
' which case applied. PrüfungKey and PrüfungString run the same non-empty test, and ToKey and
' ToString both return the "Key = " text.
Namespace c
Public Class Key

  Private _Log As LogWriter
  Private _Key As String = String.Empty

  Sub New(ByVal Log As LogWriter)
    _Log = Log
    Out("Key wird initalisiert...")
    ' The default goes through the setter instead of the field, so the change from the empty
    ' initial value is logged.
    Key = "(unlizensiert)"
    Out("...abgeschlossen")
  End Sub

  Sub New(ByVal Key As String, ByVal Log As LogWriter)
    _Log = Log
    Out("Key wird initalisiert...")
    Me.Key = Key
    Out("...abgeschlossen")
  End Sub

  Sub New(ByVal Config As Dictionary(Of String, String), ByVal Log As JalroRio.c.LogWriter)
    _Log = Log
    Out("Key wird initalisiert...")
    ' If WertLesen returns Nothing, the setter keeps the empty initial value and logs that no
    ' value was passed.
    Me.Key = JalroRio.f.Config.WertLesen(Config, "Key")
    Out("...abgeschlossen")
  End Sub

  Sub Finalize()
    _Log = Nothing
  End Sub


#Region "Properties"

  Property Key() As String
    Get
      Return _Key
    End Get
    Set(ByVal Value As String)
      ' Nothing is never stored, so _Key stays a string; for example, with _Key "" and Value ""
      ' the second branch runs and only a log line results.
      If Value IsNot Nothing AndAlso _Key <> Value Then
        _Key = Value
        Out("Key.Key wurde gesetzt. Value neu: " & Value)
      ElseIf Value IsNot Nothing Then
        Out("Key.Key wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & Value)
      Else
        Out("Key.Key wurde nicht gesetzt. Es wurde kein Wert übergeben")
      End If
    End Set
  End Property

  ReadOnly Property KeyToString() As String
    Get
      Return "Key = " & _Key
    End Get
  End Property

  Property Log() As JalroRio.c.LogWriter
    Get
      Return _Log
    End Get
    Set(ByVal Value As JalroRio.c.LogWriter)
      _Log = Value
    End Set
  End Property

#End Region

#Region "Methoden"

  Sub ReadValues()
    Out("Werte werden gelesen...")
    ' Nothing is read from any source here; the key is reset to the same default that the log-only
    ' constructor uses.
    Key = "(unlizensiert)"
    Out("...abgeschlossen")
  End Sub

  Function PrüfungKey() As Boolean
    Dim Erfolgreich As Boolean = _Key IsNot Nothing AndAlso _Key.Length > 0
    Out("Key.Key wird geprüft. Erfolgreich = " & JalroRio.f.Grammatik.Wort.Get(Erfolgreich))
    Return Erfolgreich
  End Function
  Function PrüfungString() As Boolean
    Dim Erfolgreich As Boolean = _Key IsNot Nothing AndAlso _Key.Length > 0
    Out("Key.String wird geprüft. Erfolgreich = " & JalroRio.f.Grammatik.Wort.Get(Erfolgreich))
    Return Erfolgreich
  End Function

  Function ToKey() As String
    Return KeyToString
  End Function

  Overloads Function ToString() As String
    Return KeyToString
  End Function

  ''' <summary>
  ''' Logging is skipped silently whenever _Log is Nothing, so the class works the same with or
  ''' without a log.
  ''' </summary>
  Private Sub Out(ByVal Text As String)
    If _Log IsNot Nothing Then _Log.Add(Text)
  End Sub

#End Region

End Class
End Namespace
