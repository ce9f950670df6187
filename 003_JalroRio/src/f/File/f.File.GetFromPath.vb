' Splits backslash-separated paths into directory, file name and extension by searching for the
' last "\" or the last ".".
Namespace f.File
Public Class GetFromPath

  Public Class Directory

    Shared Function FullPath(ByVal Value As String) As String
      ' Math.Max turns a not-found -1 into 0, so a path without a backslash gives ""; "C:\a\b.txt"
      ' gives "C:\a".
      Dim i As Integer = Math.Max(0, Value.LastIndexOf("\"))
      Return Value.Substring(0, i)
    End Function

  End Class


  Public Class Filename

    Shared Function Extender(ByVal Value As String) As String
      Dim Temp As String = FullName(Value)
      ' Without a dot, -1 + 1 = 0 returns the whole name; "b.tar.gz" gives "gz".
      Return Temp.Substring(Temp.LastIndexOf(".") + 1)
    End Function

    Shared Function FullName(ByVal Value As String) As String
      ' Without a backslash, -1 + 1 = 0 keeps the whole string.
      Return Value.Substring(Value.LastIndexOf("\") + 1)
    End Function

    Shared Function WithoutExtender(ByVal Value As String) As String
      Dim Temp As String = FullName(Value)
      If Temp.Contains(".") Then
        Return Temp.Substring(0, Temp.LastIndexOf("."))
      Else
        Return Temp
      End If
    End Function

  End Class

End Class
End Namespace
