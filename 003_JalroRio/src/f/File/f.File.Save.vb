' Writes a list of strings as the lines of a text file and returns True once written.
Imports System.Text
Imports System.IO

Namespace f.File
Public Class Save

  Public Class ListOfString

    Shared Function ToTextfile(ByVal Pfad As String, ByVal Liste As List(Of String), Optional ByVal Anhängen As Boolean = False, Optional ByVal Encoding As System.Text.Encoding = Nothing) As Boolean
      ' With no encoding passed, Encoding.Default is used.
      If Encoding Is Nothing Then Encoding = System.Text.Encoding.Default
      ' Appending happens only when the file exists and Anhängen is set. Otherwise WriteAllLines
      ' creates or overwrites the file. Exceptions from either path propagate, so False is never
      ' returned.
      If System.IO.File.Exists(Pfad) AndAlso Anhängen Then
        Using sw As StreamWriter = New StreamWriter(Pfad, Anhängen, Encoding)
          For Each Value As String In Liste
            sw.WriteLine(Value)
          Next
          sw.Flush()
          sw.Close()
        End Using
      Else
        Dim A As String() = Liste.ToArray
        System.IO.File.WriteAllLines(Pfad, A, Encoding)
      End If
      Return True
    End Function

  End Class

End Class
End Namespace
