' Computes the MD5 hash of a file's contents and returns it as an uppercase hexadecimal string.
Imports System.IO
Imports System.Security.Cryptography

Namespace f.File
Public Class Hash

  Shared Function GetHash(ByVal Pfad As String) As String
    Dim RetVal As String = ""
    Dim Temp As String = ""
    Dim MD5Hash As New MD5CryptoServiceProvider()
    ' The file is opened read-only with shared read access; a missing file makes the constructor
    ' throw.
    Using SourceFileStream As New FileStream(Pfad, FileMode.Open, FileAccess.Read, FileShare.Read, 8192)
      MD5Hash.ComputeHash(SourceFileStream)
      SourceFileStream.Close()
    End Using
    Dim bHash As Byte() = MD5Hash.Hash
    For x = 0 To bHash.Length - 1
      Temp = Hex(bHash(x))
      ' Hex drops leading zeros, so single digits are padded and every byte gives two characters,
      ' 32 in total.
      If Temp.Length = 1 Then Temp = "0" & Temp
      RetVal += Temp
    Next x
    Return RetVal
  End Function

End Class
End Namespace
