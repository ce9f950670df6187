Namespace f
Partial Public Class [String]

  ''' <summary>Fügt einen Text an einen bereits bestehenden Text an</summary>
  ''' <param name="TextAlt">Text der erweitert werden soll (alter Text)</param>
  ''' <param name="TextNeu">Text der hinzugefügt werden soll (neuer Text)</param>
  ''' <param name="Trennzeichen">Trennzeichen, welches zwischen den Texten eingefügt werden soll; ist das Ergebnis Text leer, so wird keine Trennzeichen verwendet</param>
  ''' <param name="Eindeutig">Wahr, wenn der Text nur hinzugefügt werden soll, wenn er noch nicht vorhanden ist</param>
  ''' <returns>Neuer Text</returns>
  Shared Function Add(ByVal TextAlt As String, ByVal TextNeu As String, ByVal Trennzeichen As String, ByVal Trim As Boolean, ByVal Eindeutig As Boolean) As String
    ' With Trim, separators are also cut from the old text: "C:\Daten\" plus "datei" with "\"
    ' gives "C:\Daten\datei".
    If Trim Then
      TextAlt = [String].Trim(TextAlt, Trennzeichen, " ", vbNewLine)
    Else
      TextAlt = [String].Trim(TextAlt, " ", vbNewLine)
    End If
    TextNeu = [String].Trim(TextNeu, Trennzeichen, " ", vbNewLine)

    If TextAlt.Length = 0 Then
      TextAlt = TextNeu
    ElseIf Eindeutig = False OrElse TextAlt.Contains(TextNeu) = False Then
      TextAlt = TextAlt & Trennzeichen & TextNeu
    End If

    If Trim Then TextAlt = [String].Trim(TextAlt, Trennzeichen)
    Return TextAlt
  End Function

  ''' <summary>Entfärnt die Zeichen am Anfang und am Ende eines Textes</summary>
  ''' <param name="Text">Text</param>
  ''' <param name="Zeichen">Zeichen</param>
  ''' <returns>bearbeiteter Text</returns>
  Shared Function Trim(ByVal Text As String, ByVal ParamArray Zeichen As String()) As String
    ' Empty strings in Zeichen are skipped. StartsWith("") is always true, so the loop would
    ' otherwise never end.
    Dim ZeichenEntfernung As Boolean
    ' Repeats until a pass removes nothing: "\ x \" with " " and "\" first loses the backslashes,
    ' then the spaces, and ends as "x".
    Do
      ZeichenEntfernung = False
      For i As Integer = 0 To Zeichen.Count - 1
        If Zeichen(i).Length = 0 Then Continue For
        If Text.StartsWith(Zeichen(i)) Then
          Text = Right(Text, Text.Length - Zeichen(i).Length)
          ZeichenEntfernung = True
        End If
        If Text.EndsWith(Zeichen(i)) Then
          Text = Left(Text, Text.Length - Zeichen(i).Length)
          ZeichenEntfernung = True
        End If
      Next
    Loop While ZeichenEntfernung
    Return Text
  End Function

End Class
End Namespace
