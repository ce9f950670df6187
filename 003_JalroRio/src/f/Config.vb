' Parses key=value lines into a caller-supplied dictionary and reads values back, returning an
' empty string for absent keys. Erzeugen fills and returns the same dictionary it receives.
Namespace f
Public Class Config

    Public Shared Function WertLesen(Config As Dictionary(Of String, String), Key As String) As String
        If Config.ContainsKey(Key) = True Then
            Return Config(Key)
        Else
            Return ""
        End If
    End Function

    Public Shared Function Erzeugen(Text As String, Config As Dictionary(Of String, String)) As Dictionary(Of String, String)

        For Each Zeile As String In Text.Replace(vbLf, vbCr).Split(vbCr)
            If Zeile.StartsWith("'") OrElse Zeile.StartsWith("#") OrElse Zeile.StartsWith("/") Then Continue For
            ' Lines that end right after the '=' are skipped, so 'a=' keeps any earlier value of
            ' a.
            If Zeile.Contains("=") = True AndAlso Zeile.Length > Zeile.IndexOf("=") + 1 Then
                Dim i As Integer = Zeile.IndexOf("=")
                Dim Key As String = Zeile.Substring(0, i).Trim
                Dim Value As String = Zeile.Substring(i + 1).Trim
                ' Later lines win: 'a=1' then 'a=2' leaves a as 2.
                If Config.Keys.Contains(Key) = True Then Config.Remove(Key)
                Config.Add(Key, Value)
            End If
        Next

        Return Config

    End Function

End Class
End Namespace
