' Abstract base for a group of three named string readings that has a weight and a threshold.
' Subclasses set BitName, Name1..Name3, Weight and WeightMin in their constructors, and fill
' Value1..Value3 directly or in ReadValues. PrüfungIndex scores the group by giving each non-empty
' value one third of Weight. PrüfungKey and PrüfungString both pass when that score reaches
' WeightMin. Every setter logs through Out, which does nothing when no LogWriter is present.
Namespace c
  Public MustInherit Class RegisterBit
#Region "Member"
    Private _BitName As String = String.Empty
    Private _Log As LogWriter
    Private _Name1 As String = String.Empty
    Private _Name2 As String = String.Empty
    Private _Name3 As String = String.Empty
    Private _Value1 As String = String.Empty
    Private _Value2 As String = String.Empty
    Private _Value3 As String = String.Empty
    ''' <summary>
    ''' Starting at Weight 0 and WeightMin 100, a subclass that never sets them scores 0 and fails
    ''' every check.
    ''' </summary>
    Private _Weight As Integer = 0
    Private _WeightMin As Integer = 100
#End Region

#Region "Properties"
    Protected Property BitName As String
      Get
        Return _BitName
      End Get
      Set(value As String)
        ' The setter ignores Nothing and unchanged values, and logs which of the three cases
        ' happened.
        If (value IsNot Nothing) AndAlso (_BitName <> value) Then
          _BitName = value

          Me.Out(_BitName & ".Bitname wurde gesetzt. Value neu: " & value)
        ElseIf value IsNot Nothing Then
          Me.Out(_BitName & ".Bitname wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & value)
        Else
          Me.Out(_BitName & ".Bitname wurde nicht gesetzt. Es wurde kein Wert übergeben")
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

    Protected Property Name1 As String
      Get
        Return _Name1
      End Get
      Set(value As String)
        If (value IsNot Nothing) AndAlso (_Name1 <> value) Then
          _Name1 = value

#If Config <> "Release" Then
          Me.Out(_BitName & "." & _Name1 & " wurde gesetzt. Value neu: " & value)
#End If
        ElseIf value IsNot Nothing Then
#If Config <> "Release" Then
          Me.Out(_BitName & "." & _Name1 & " wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & value)
#End If
        Else
#If Config <> "Release" Then
          Me.Out(_BitName & "." & _Name1 & " wurde nicht gesetzt. Es wurde kein Wert übergeben")
#End If
        End If
      End Set
    End Property

    Protected Property Name2 As String
      Get
        Return _Name2
      End Get
      Set(value As String)
        If (value IsNot Nothing) AndAlso (_Name2 <> value) Then
          _Name2 = value

#If Config <> "Release" Then
          Me.Out(_BitName & "." & _Name2 & " wurde gesetzt. Value neu: " & value)
#End If
        ElseIf value IsNot Nothing Then
#If Config <> "Release" Then
          Me.Out(_BitName & "." & _Name2 & " wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & value)
#End If
        Else
#If Config <> "Release" Then
          Me.Out(_BitName & "." & _Name2 & " wurde nicht gesetzt. Es wurde kein Wert übergeben")
#End If
        End If
      End Set
    End Property

    Protected Property Name3 As String
      Get
        Return _Name3
      End Get
      Set(value As String)
        If (value IsNot Nothing) AndAlso (_Name3 <> value) Then
          _Name3 = value

#If Config <> "Release" Then
          Me.Out(_BitName & "." & _Name3 & " wurde gesetzt. Value neu: " & value)
#End If
        ElseIf value IsNot Nothing Then
#If Config <> "Release" Then
          Me.Out(_BitName & "." & _Name3 & " wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & value)
#End If
        Else
#If Config <> "Release" Then
          Me.Out(_BitName & "." & _Name3 & " wurde nicht gesetzt. Es wurde kein Wert übergeben")
#End If
        End If
      End Set
    End Property

    Protected Property Value1 As String
      Get
        Return _Value1
      End Get
      Set(value As String)
        ' Because Nothing is rejected and the field starts as String.Empty, Value1 never holds
        ' Nothing, so callers can read its Length safely.
        If (value IsNot Nothing) AndAlso (_Value1 <> value) Then
          _Value1 = value

          Me.Out(_BitName & "." & _Name1 & " wurde gesetzt. Value neu: " & value)
        ElseIf value IsNot Nothing Then
          Me.Out(_BitName & "." & _Name1 & " wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & value)
        Else
          Me.Out(_BitName & "." & _Name1 & " wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property

    Protected Property Value2 As String
      Get
        Return _Value2
      End Get
      Set(value As String)
        If (value IsNot Nothing) AndAlso (_Value2 <> value) Then
          _Value2 = value

          Me.Out(_BitName & "." & _Name2 & " wurde gesetzt. Value neu: " & value)
        ElseIf value IsNot Nothing Then
          Me.Out(_BitName & "." & _Name2 & " wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & value)
        Else
          Me.Out(_BitName & "." & _Name2 & " wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property

    Protected Property Value3 As String
      Get
        Return _Value3
      End Get
      Set(value As String)
        If (value IsNot Nothing) AndAlso (_Value3 <> value) Then
          _Value3 = value

          Me.Out(_BitName & "." & _Name3 & " wurde gesetzt. Value neu: " & value)
        ElseIf value IsNot Nothing Then
          Me.Out(_BitName & "." & _Name3 & " wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & value)
        Else
          Me.Out(_BitName & "." & _Name3 & " wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property

    ''' <summary>
    ''' Weight is split into thirds by PrüfungIndex, one third for each filled value.
    ''' </summary>
    Protected Property Weight As Integer
      Get
        Return _Weight
      End Get
      Set(value As Integer)
        If _Weight <> value Then
          _Weight = value

          Me.Out(_BitName & ".Weight wurde gesetzt. Value neu: " & value)
        Else
          Me.Out(_BitName & ".Weight wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & value)
        End If
      End Set
    End Property

    ''' <summary>
    ''' The pass threshold compared against the score from PrüfungIndex. A threshold of 0 makes
    ''' every check pass, even with all values empty.
    ''' </summary>
    Protected Property WeightMin As Integer
      Get
        Return _WeightMin
      End Get
      Set(value As Integer)
        If _WeightMin <> value Then
          _WeightMin = value

          Me.Out(_BitName & ".WeightMin wurde gesetzt. Value neu: " & value)
        Else
          Me.Out(_BitName & ".WeightMin wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & value)
        End If
      End Set
    End Property
#End Region

#Region "Constructor / Destructor"
    ''' <summary>
    ''' Stores only the log. Names, values and weights keep their defaults until the subclass
    ''' constructor sets them.
    ''' </summary>
    Public Sub New(Log As LogWriter)
      _Log = Log
    End Sub

    ''' <summary>
    ''' Clears the log reference, so later Out calls write nothing.
    ''' </summary>
    Public Sub Finalize()
      _Log = Nothing
    End Sub
#End Region

#Region "Methoden"
    ''' <summary>
    ''' Example with Weight 20 and WeightMin 12: the share is 6.67, so two filled values give 13.33
    ''' and pass. A value counts as filled only when it has at least one character. The Double sum
    ''' is returned narrowed to Single.
    ''' </summary>
    Public Function PrüfungIndex() As Single
      Dim Index As Double = 0
      Dim IndexTeil As Double = _Weight / 3

      If (_Value1 IsNot Nothing) AndAlso (_Value1.Length > 0) Then
        Index = Index + IndexTeil
      End If

      If (_Value2 IsNot Nothing) AndAlso (_Value2.Length > 0) Then
        Index = Index + IndexTeil
      End If

      If (_Value3 IsNot Nothing) AndAlso (_Value3.Length > 0) Then
        Index = Index + IndexTeil
      End If

      Me.Out(_BitName & ".Index wird geprüft. Index = " & Index & ". Schwellwert = " & _WeightMin & ". Erfolgreich = " & f.Grammatik.Wort.Get(Index >= _WeightMin))
      Return Index
    End Function

    Public Function PrüfungKey() As Boolean
      ' Each call recomputes the score, so PrüfungIndex writes its own log line before this one.
      Dim Index As Single = Me.PrüfungIndex
      Dim Erfolgreich As Boolean = Index >= _WeightMin

      Me.Out(_BitName & ".Key wird geprüft. Index = " & Index & ". Schwellwert = " & _WeightMin & ". Erfolgreich = " & f.Grammatik.Wort.Get(Erfolgreich))
      Return Erfolgreich
    End Function

    ''' <summary>
    ''' Same test as PrüfungKey; only the log text differs.
    ''' </summary>
    Public Function PrüfungString() As Boolean
      Dim Index As Single = Me.PrüfungIndex
      Dim Erfolgreich As Boolean = Index >= _WeightMin

      Me.Out(_BitName & ".String wird geprüft. Index = " & Index & " Schwellwert = " & _WeightMin & ". Erfolgreich = " & f.Grammatik.Wort.Get(Erfolgreich))
      Return Erfolgreich
    End Function

    ''' <summary>
    ''' Joins the three "Name = Value" lines with CRLF and adds no trailing break. ToString below
    ''' builds the same text.
    ''' </summary>
    Public Function ToKey() As String
      Dim Kywort As String = Me.Value1ToString & vbCrLf
      Kywort = Kywort & Me.Value2ToString & vbCrLf
      Kywort = Kywort & Me.Value3ToString

      Return Kywort
    End Function

    Overloads Function ToString() As String
      Dim Kywort As String = Me.Value1ToString & vbCrLf
      Kywort = Kywort & Me.Value2ToString & vbCrLf
      Kywort = Kywort & Me.Value3ToString

      Return Kywort
    End Function

    Public Function Value1ToString() As String
      ' Uses the name as set by the subclass together with the raw stored value. For example, an
      ' empty value gives "Name = ".
      Return Name1 & " = " & _Value1
    End Function

    Public Function Value2ToString() As String
      Return Name2 & " = " & _Value2
    End Function

    Public Function Value3ToString() As String
      Return Name3 & " = " & _Value3
    End Function
#End Region

#Region "Log-Rountines"
    Protected Sub Out(Text As String)
      ' Logging is optional; with no LogWriter, messages are dropped silently.
      If _Log IsNot Nothing Then _Log.Add(Text)
    End Sub
#End Region

#Region "MustOverride"
    ''' <summary>
    ''' Subclasses fill Value1..Value3 here from their own source.
    ''' </summary>
    Public MustOverride Sub ReadValues()
#End Region

  End Class
End Namespace
