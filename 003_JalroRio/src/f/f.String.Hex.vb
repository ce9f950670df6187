' Turns a comma-separated list of numbers into a byte array and skips empty entries. Each part
' goes through CByte, so "1,,255" gives {1, 255}, while "256" or a non-number throws.
Namespace f
Partial Public Class [String]

  Public Class Hex

    Shared Function ToByteArray(ByVal HexString As String) As Byte()
      Dim RetVal As New List(Of Byte)
      For Each Value As String In HexString.Split(New Char() {","c})
        If Value.Length > 0 Then RetVal.Add(CByte(Value))
      Next
      Dim RetVal1() As Byte = RetVal.ToArray
      RetVal.Clear()
      [Object].Release(RetVal)
      Return RetVal1
    End Function

  End Class

End Class
End Namespace
