' Compares two c.Wert keys byte by byte, returning True only when their Länge values match and
' each byte within that length is equal.
Namespace f
Public Class Key

    Public Shared Function Compare(Schlüssel1 As c.Wert, Schlüssel2 As c.Wert) As Boolean
        If Schlüssel1.Länge <> Schlüssel2.Länge Then
            Return False
        Else
            Dim g As Boolean = True
            For i As Integer = 0 To Schlüssel1.Länge - 1
                If Schlüssel1.b(i) <> Schlüssel2.b(i) Then
                    g = False
                    Exit For
                End If
            Next
            Return g
        End If
    End Function

End Class
End Namespace
