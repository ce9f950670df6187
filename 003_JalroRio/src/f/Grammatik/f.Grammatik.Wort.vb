' Turns a Boolean into the German words "Ja" or "Nein" for log messages.
Namespace f.Grammatik
Public Class Wort

  Shared Function [Get](ByVal Value As Boolean) As String
    If Value Then
      Return "Ja"
    Else
      Return "Nein"
    End If
  End Function

End Class
End Namespace
