' Reports whether the exact, case-sensitive argument "/WriteDebugLog" is among the program's
' command-line arguments.
Namespace f.Programm
Public Class StartParameter

  Shared Function Debug() As Boolean
    For Each Value As String In Environment.GetCommandLineArgs
      Select Case Value
        Case "/WriteDebugLog" : Return True
      End Select
    Next
    Return False
  End Function

End Class
End Namespace
