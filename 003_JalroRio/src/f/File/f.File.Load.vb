' Reads a text file through EncodingDetector.TextImport, passing UTF-8 as its second argument and
' handing back the encoding it sets through the ByRef parameter.
Imports System.Text
Imports System.IO

Namespace f.File
Public Class Load

  Shared Function ToString(ByVal Pfad As String, ByRef Encoding As System.Text.Encoding) As String
    Dim Value As String = EncodingDetector.TextImport(Pfad, System.Text.Encoding.UTF8, Encoding)
    Return Value
  End Function


End Class
End Namespace
