Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts strings to Base64 and back with the algorithm passed in; each call overwrites the
''' buffer fields below.
''' </summary>
Public Class clsCryptographer
    Implements i.ICryptographer
    'Diese Klasse ist für die Verschlüsselung und Entschlüsselung von Texten zuständig.
    ' Sie verwendet einen symmetrischen Algorithmus, der beim Eintragen
    ' bekannt sein muss.
    '
    ' Diese Klasse ist nur der Vollständigkeit halber hier eine Klasse,
    ' benötigt wird aus Sicherheitsgründen eigentlicht nur der Type ICryptographer.
    ' ( Benötigung der richtigen InterfaceImplementation via CryptoFactory )
    '
    ' Included : ASCII Allphabet and German Umlauts
    Private mSymmetricAlgorithm As SymmetricAlgorithm
    Private mMemoryStream As MemoryStream
    Private plainBytes() As Byte
    Private encryptedBytes() As Byte
    ''' <summary>
    ''' This 16-character ASCII string supplies the IV bytes; the constructor cuts it to the
    ''' algorithm's block size.
    ''' </summary>
    Private iv As Byte() = Encoding.ASCII.GetBytes("GSq%cL6m.@~dT5p\")

    Public Sub New(ByVal pSymmetricAlgorithm As SymmetricAlgorithm, ByVal Key As c.Wert)
        mSymmetricAlgorithm = pSymmetricAlgorithm
        ' The algorithm's Key setter rejects a length it does not support, so the key must fit the
        ' chosen cipher.
        mSymmetricAlgorithm.Key = Key.b
        ' BlockSize is in bits: DES and TripleDES use 64, so 8 bytes are taken; Rijndael's default
        ' 128 takes all 16.
        mSymmetricAlgorithm.IV = iv.Take(mSymmetricAlgorithm.BlockSize \ 8).ToArray
    End Sub

    Public Function Encrypt(ByVal data As String) As String Implements i.ICryptographer.Encrypt
        Dim cStream As CryptoStream

        Try
            plainBytes = Encoding.UTF8.GetBytes(data)

            mMemoryStream = New MemoryStream(data.Length * 2)
            cStream = New CryptoStream(mMemoryStream, mSymmetricAlgorithm.CreateEncryptor, CryptoStreamMode.Write)
            cStream.Write(plainBytes, 0, plainBytes.Length)
            ' Padding is written only by FlushFinalBlock, so the stream length is read after it;
            ' with DES and the default PKCS7 padding, "Hallo" is 5 bytes, padded to 8, giving 12
            ' Base64 characters.
            cStream.FlushFinalBlock()

            encryptedBytes = New Byte(mMemoryStream.Length - 1) {}
            mMemoryStream.Position = 0
            mMemoryStream.Read(encryptedBytes, 0, mMemoryStream.Length)
            cStream.Close()

            Return Convert.ToBase64String(encryptedBytes)

        Catch ex As Exception
            Throw
        Finally
            cStream = Nothing
        End Try
    End Function

    Public Function Decrypt(ByVal data As String) As String Implements i.ICryptographer.Decrypt
        Dim cStream As CryptoStream
        Try
            encryptedBytes = Convert.FromBase64String(data)
            ' An empty string gives a capacity of -1, which the MemoryStream constructor rejects.
            mMemoryStream = New MemoryStream(data.Length * 2 - 1)
            cStream = New CryptoStream(mMemoryStream, mSymmetricAlgorithm.CreateDecryptor, CryptoStreamMode.Write)
            cStream.Write(encryptedBytes, 0, encryptedBytes.Length)
            ' A wrong key or altered ciphertext usually surfaces here as a padding error.
            cStream.FlushFinalBlock()

            plainBytes = New Byte(mMemoryStream.Length - 1) {}
            mMemoryStream.Position = 0
            mMemoryStream.Read(plainBytes, 0, mMemoryStream.Length)
            cStream.Close()

            Return Encoding.UTF8.GetString(plainBytes)

        Catch ex As Exception
            ' The rethrow keeps only the message, so callers see a plain Exception whatever went
            ' wrong.
            Throw New Exception(ex.Message)
        Finally
            cStream = Nothing
        End Try

    End Function

End Class

Public Class clsCryptoFactory

    Public Shared Function GetCryptographer(ByVal CryptographerType As e.CryptographerType, ByVal Key As c.Wert) As i.ICryptographer

        Dim pSA As SymmetricAlgorithm = Nothing

        Try

            Select Case CryptographerType
                Case e.CryptographerType.DES : pSA = New DESCryptoServiceProvider
                Case e.CryptographerType.TripleDES : pSA = New TripleDESCryptoServiceProvider
                Case e.CryptographerType.Rijndeal : pSA = New RijndaelManaged
            End Select

            ' A type matched by no Case leaves pSA as Nothing, and the constructor then fails when
            ' it sets Key.
            Return New clsCryptographer(pSA, Key)

        Catch ex As Exception
            Throw
        End Try

    End Function
End Class
