' Holds a customer's company (Firma) and e-mail address, and logs each constructor step, setter
' outcome and check to an optional LogWriter. Constructors store the log before anything else so
' that Out works, then assign through the properties. The setters ignore Nothing and unchanged
' values and log which case applied. PrüfungKey needs only a non-empty Firma, while PrüfungString
' needs both values. ToKey yields just the Firma text, and ToString yields both on separate lines.
Namespace c
Public Class Kunde

  Private _Email As String = String.Empty
  Private _Firma As String = String.Empty
  Private _Log As LogWriter

  Sub New(ByVal Log As JalroRio.c.LogWriter)
    _Log = Log
    Out("Kunde wird initalisiert...")
    ' Both fields already hold String.Empty, so these assignments take the unchanged branch and
    ' only add "nicht gesetzt" log entries.
    Email = ""
    Firma = ""
    Out("...abgeschlossen")
  End Sub

  Sub New(ByVal Firma As String, ByVal Email As String, ByVal Log As JalroRio.c.LogWriter)
    _Log = Log
    Out("Kunde wird initalisiert...")
    ' Firma is set before Email here but after it in the Config constructor; only the order of the
    ' log lines differs.
    Me.Firma = Firma
    Me.Email = Email
    Out("...abgeschlossen")
  End Sub

  Sub New(ByVal Config As System.Collections.Generic.Dictionary(Of String, String), ByVal Log As JalroRio.c.LogWriter)
    _Log = Log
    Out("Kunde wird initalisiert...")
    ' A Nothing result from WertLesen leaves the field at String.Empty and logs that no value was
    ' passed.
    Email = JalroRio.f.Config.WertLesen(Config, "Email")
    Firma = JalroRio.f.Config.WertLesen(Config, "Firma")
    Out("...abgeschlossen")
  End Sub


  Sub Finalize()
    _Log = Nothing
  End Sub


#Region "Properties"

  Property Email() As String
    Get
      Return _Email
    End Get
    Set(ByVal Value As String)
      ' The Email and Firma setters share one three-way rule: a new non-Nothing value is stored,
      ' an equal one is kept and logged, and Nothing is logged and ignored. So neither field ever
      ' becomes Nothing.
      If Value IsNot Nothing AndAlso Value <> _Email Then
        _Email = Value
        Out("Kunde.Email wurde gesetzt. Value neu: " & Value)
      ElseIf Value IsNot Nothing Then
        Out("Kunde.Email wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & Value)
      Else
        Out("Kunde.Email wurde nicht gesetzt. Es wurde kein Wert übergeben")
      End If
    End Set
  End Property

  ReadOnly Property EmailToString() As String
    Get
      Return "Email = " & _Email
    End Get
  End Property

  Property Firma() As String
    Get
      Return _Firma
    End Get
    Set(ByVal Value As String)
      If Value IsNot Nothing AndAlso Value <> _Firma Then
        _Firma = Value
        Out("Kunde.Firma wurde gesetzt. Value neu: " & Value)
      ElseIf Value IsNot Nothing Then
        Out("Kunde.Firma wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & Value)
      Else
        Out("Kunde.Firma wurde nicht gesetzt. Es wurde kein Wert übergeben")
      End If
    End Set
  End Property

  ReadOnly Property FirmaToString() As String
    Get
      Return "Firma = " & _Firma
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
    Email = ""
    Firma = ""
    Out("...abgeschlossen")
  End Sub

  Function PrüfungKey() As Boolean
    ' Despite its name, this check looks only at Firma; Email may be empty.
    Dim Erfolgreich As Boolean = _Firma IsNot Nothing AndAlso _Firma.Length > 0
    Out("Kunde.Key wird geprüft. Erfolgreich = " & JalroRio.f.Grammatik.Wort.Get(Erfolgreich))
    Return Erfolgreich
  End Function

  Function PrüfungString() As Boolean
    ' Example: Firma "abc" with Email "" makes PrüfungKey return True but this function return
    ' False.
    Dim Erfolgreich As Boolean = _Firma IsNot Nothing AndAlso _Firma.Length > 0 AndAlso _Email IsNot Nothing AndAlso _Email.Length > 0
    Out("Kunde.String wird geprüft. Erfolgreich = " & JalroRio.f.Grammatik.Wort.Get(Erfolgreich))
    Return Erfolgreich
  End Function

  Function ToKey() As String
    Dim Value As String = FirmaToString
    Return Value
  End Function

  Overloads Function ToString() As String
    ' vbNewLine puts "Firma = ..." and "Email = ..." on separate lines, in that order.
    Dim Value As String = FirmaToString & vbNewLine & EmailToString
    Return Value
  End Function

  Private Sub Out(ByVal Text As String)
    If _Log IsNot Nothing Then _Log.Add(Text)
  End Sub


#End Region

End Class
End Namespace
