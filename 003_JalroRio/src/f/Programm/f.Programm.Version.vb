' Returns the text before the first dot, so "2.1.0" gives "2"; without a dot, Substring throws.
Namespace f.Programm
Public Class Version

  Shared Function Main(ByVal Version As String) As String
    Dim i As Integer = Version.IndexOf(".")
    Return Version.Substring(0, i)
  End Function

End Class
End Namespace
