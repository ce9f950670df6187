Imports System.Text
Imports System.IO

Namespace f

''' <summary>
''' Class to detect the encoding of a text file.
''' This will only detect encodings found in the given file.
''' If the file does not contain a Unicode preamble then this
''' does a simple ASCII or UTF-8/default assumption in an
''' attempt to NOT misinterpret UTF-8 sequences and create mojibake.
''' The static TextImport method reads a file into a string while deriving
''' and returning the detected encoding. The preambles of all encodings on the
''' system are scanned on first use.
''' </summary>
Public Class EncodingDetector


    ''' <summary> The length of the longest preamble in any encoding </summary>
    Protected Shared _MaxPreambleLength As Integer = 0

    ''' <summary>
    ''' List of encodings and their preambles, filled once by <c>ScanEncodings</c>.
    ''' </summary>
    Protected Shared _Preambles As SortedList(Of Integer, PreambleInfo) = Nothing

    ' <?xml
    Protected Shared _XMLBytes As Byte() = New Byte() {60, 63, 120, 109, 108}

    ''' <summary>
    ''' Tries the preamble, then an XML declaration, then a byte scan, then defaultEncoding; the
    ''' stream is closed on each return path.
    ''' </summary>
    Public Shared Function TextImport(ByVal filename As String, ByVal defaultEncoding As Encoding, ByRef usedEncoding As Encoding) As String

        Dim FS As New FileStream(filename, FileMode.Open, FileAccess.Read)
        Try
        Dim Bytes(FS.Length) As Byte
        FS.Read(Bytes, 0, FS.Length)
        ' Rewound because DetectEncodingXML loads the XDocument from this same stream after the
        ' bytes were read.
        FS.Position = 0

        ' The preamble list is built once, on the first call, and reused afterwards.
        If _Preambles Is Nothing Then ScanEncodings()

        usedEncoding = DetectEncoding(Bytes)
        If usedEncoding IsNot Nothing Then
            FS.Close() : [Object].Release(FS)
            ' The preamble is skipped so the byte order mark does not appear in the text; a 3-byte
            ' preamble means decoding starts at index 3.
            Dim pl As Integer = usedEncoding.GetPreamble.Length
            Return usedEncoding.GetString(Bytes, pl, Bytes.Length - pl - 1)
        End If

        usedEncoding = DetectEncodingXML(FS, Bytes)
        If usedEncoding IsNot Nothing Then
            FS.Close() : [Object].Release(FS)
            Return usedEncoding.GetString(Bytes, 0, Bytes.Length - 1)
        End If

        usedEncoding = DetectEncodingASCII(Bytes)
        If usedEncoding IsNot Nothing Then
            FS.Close() : [Object].Release(FS)
            Return usedEncoding.GetString(Bytes, 0, Bytes.Length - 1)
        End If

        usedEncoding = defaultEncoding
        If usedEncoding Is Nothing Then
            FS.Close() : [Object].Release(FS)
            Return usedEncoding.GetString(Bytes)
        End If

        FS.Close() : [Object].Release(FS) : Return ""
        Finally
            [Object].Release(FS)
        End Try

    End Function
    ''' <summary>
    ''' Detects encoding from the preamble at the beginning of the bytes.
    ''' </summary>
    ''' <returns>The Encoding detected, or null if none was detected.</returns>
    Public Shared Function DetectEncoding(ByVal bytes As Byte()) As Encoding

        ' Keys are negated lengths, so the longest preambles are tested first and a 4-byte
        ' preamble that begins with a 2-byte one is not mistaken for it.
        For Each info As PreambleInfo In _Preambles.Values

            Dim matched As Boolean = True
            ' Input shorter than a preamble skips it instead of indexing past its end.
            If (bytes.Length >= info.Preamble.Length) Then
                For iByte As Integer = 0 To info.Preamble.Length - 1

                    If bytes(iByte) <> info.Preamble(iByte) Then
                        matched = False
                        Exit For
                    End If
                Next
                If matched Then Return info.Encoding
            End If

        Next

        ' Nothing found, stay in default
        Return Nothing

    End Function
    ''' <summary>
    ''' Detects encoding for text in an ASCII, Default or UTF8 code page.
    ''' </summary>
    ''' <param name="bytes">the bytes of the text</param>
    ''' <returns>ASCII, Default, UTF8 or Null</returns>
    Public Shared Function DetectEncodingASCII(ByVal bytes As Byte()) As Encoding

        Dim iMax As Integer = 0
        For i As Integer = 0 To bytes.Length - 1
            Dim b As Integer = bytes(i)
            If b > iMax Then
                iMax = b
                ' Once a listed value above 190 is seen, UTF-8 is assumed and the scan stops; the
                ' gaps 196, 214, 220, 223, 228, 246 and 252 keep scanning.
                If iMax > 190 Then
                    Select Case iMax
                        Case 191 To 195, 197 To 213, 215 To 219, 221 To 222, 224 To 227, 229 To 245, 247 To 251, 253 To 255
                            iMax = 256
                            Exit For
                    End Select
                End If
            End If
        Next

        ' Only bytes up to 127 give ASCII, the highest byte from 128 to 255 gives the system's
        ' default code page, and the 256 marker gives UTF-8.
        Select Case iMax
            Case 0 To 127
                Return Encoding.ASCII
            Case 128 To 255
                Return Encoding.Default
            Case 256
                Return Encoding.UTF8
        End Select

        Return Nothing ' nothing detected, next

    End Function
    ''' <summary>
    ''' Returns the encoding named in the &lt;?xml ... ?&gt; declaration
    ''' if the bytes start with one, otherwise null.
    ''' </summary>
    Public Shared Function DetectEncodingXML(ByVal FS As FileStream, ByVal bytes As Byte()) As Encoding

        Dim matched As Boolean = True
        ' Only content starting with "<?xml" is parsed, and the stream must still be at position
        ' 0.
        If (bytes.Length >= _XMLBytes.Length) Then
            For iByte As Integer = 0 To _XMLBytes.Length - 1
                If bytes(iByte) <> _XMLBytes(iByte) Then
                    matched = False
                    Exit For
                End If
            Next

            If matched Then
                ' Load an XDocument
                Dim xDoc As XDocument = XDocument.Load(FS)

                ' Default to UTF-8 if no encoding is declared
                If xDoc.Declaration.Encoding Is Nothing Then xDoc.Declaration.Encoding = "UTF-8"

                ' Encoding.GetEncoding throws for a declared name the system does not know.
                Dim enc As Encoding = Encoding.GetEncoding(xDoc.Declaration.Encoding)

                xDoc = Nothing
                Return enc

            End If

        End If

        ' Nothing found, try ASCII
        Return Nothing

    End Function

    ''' <summary>
    ''' Scan the available encodings on the system for preambles, and build a lookup dictionary
    ''' of the longest preambles to the encodings that use them
    ''' </summary>
    Protected Shared Sub ScanEncodings()

        ' Rebuilt from scratch so each encoding is added once.
        _Preambles = New SortedList(Of Integer, PreambleInfo)()

        Dim encodings() As EncodingInfo = Encoding.GetEncodings()

        For Each encInfo As EncodingInfo In encodings

            Dim preamble As Byte() = encInfo.GetEncoding().GetPreamble()

            If preamble.Length > 0 Then

                ' Create a *unique* key by padding the length of the preamble
                ' So a 5-byte preamble always comes before a 2-byte preamble, regardless
                ' of code page
                Dim key As Integer = -(preamble.Length * 1000000 + encInfo.CodePage)
                _Preambles.Add(key, New PreambleInfo(encInfo.GetEncoding(), preamble))

                If preamble.Length > _MaxPreambleLength Then _MaxPreambleLength = preamble.Length

            End If

        Next

    End Sub

    ''' <summary>
    ''' Small class to hold the encoding and the preamble it uses
    ''' </summary>
    Protected Class PreambleInfo

        Public ReadOnly Property Encoding() As Encoding
            Get
                Return _Encoding
            End Get
        End Property
        Protected _Encoding As Encoding

        Public ReadOnly Property Preamble() As Byte()
            Get
                Return _Preamble
            End Get
        End Property
        Protected _Preamble As Byte()

        Public Sub New(ByVal encodingValue As Encoding, ByVal preambleValue As Byte())
            _Encoding = encodingValue
            _Preamble = preambleValue
        End Sub

    End Class

End Class
End Namespace
