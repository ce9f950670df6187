' Maps image formats, file types, extensions and file-filter strings onto each other through one
' shared, ordered table of ImageFileInfo rows. Each row ties together a file type, an ImageFormat
' value, a RasterImageFormat value, a display name, a JPEG flag and the bit depths a save may use.
' The lookups keyed by RasterImageFormat go through FindImageFileInfo and take the first matching
' row. Most of them throw ArgumentException when no row matches, while the bit-depth and JPEG
' lookups fall back to 0 and False. The lookups keyed by file type use fixed Select Case branches
' for Tif, Jpg, Pdf and Plt instead of the table, and extension checks reach a file type by trying
' ImageFileType values in turn.
Imports System.Text

Imports Leadtools
Imports Leadtools.Codecs

''' <summary>
''' Has only shared members and a private constructor, so it works as a set of lookup functions over
''' a table that is built when the class is first used.
''' </summary>
Public NotInheritable Class ImageFiles

    ''' <summary>
    ''' One row of the format table. All values come from the constructor and are exposed read-only,
    ''' and the class is private, so rows exist only inside ImageFiles.
    ''' </summary>
    Private Class ImageFileInfo

        ''' <summary>
        ''' These initial values never survive, because the only constructor assigns all six fields.
        ''' </summary>
        Private _ImageFileType As ImageFileType = ImageFileType.Tif
        Private _ImageFormat As ImageFormat = ImageFormat.Tif
        Private _RasterImageFormat As RasterImageFormat = RasterImageFormat.Tif
        Private _ImageFormatName As String = "TIFF RAW"
        Private _UsesJPegCompression As Boolean = False
        ''' <summary>
        ''' Every row lists its depths in ascending order, and GetClosestWriteSupportedBitsPerPixel
        ''' depends on that order to return the smallest depth at or above a request.
        ''' </summary>
        Private _WriteSupportedBitsPerPixel() As Integer = New Integer() {}

        Public ReadOnly Property ImageFileType() As ImageFileType
            Get
                Return _ImageFileType
            End Get
        End Property

        Public ReadOnly Property ImageFormat() As ImageFormat
            Get
                Return _ImageFormat
            End Get
        End Property

        Public ReadOnly Property RasterImageFormat() As RasterImageFormat
            Get
                Return _RasterImageFormat
            End Get
        End Property

        Public ReadOnly Property ImageFormatName() As String
            Get
                Return _ImageFormatName
            End Get
        End Property

        ''' <summary>
        ''' Returns the row's own array, so a caller that writes into it changes that row for every
        ''' later lookup.
        ''' </summary>
        Public ReadOnly Property WriteSupportedBitsPerPixel() As Integer()
            Get
                Return _WriteSupportedBitsPerPixel
            End Get
        End Property

        Public ReadOnly Property UsesJPegCompression() As Boolean
            Get
                Return _UsesJPegCompression
            End Get
        End Property

        ''' <summary>
        ''' writeSupportedBpp is stored as passed, so it must already be sorted ascending for the
        ''' closest-depth search to work.
        ''' </summary>
        Public Sub New(ByVal imageFileType As ImageFileType, _
                ByVal imageFormat As ImageFormat, _
                ByVal rasterImageFormat As RasterImageFormat, _
                ByVal imageFormatName As String, _
                ByVal usesJPegCompr As Boolean, _
                ByVal writeSupportedBpp() As Integer)
            _ImageFileType = imageFileType
            _ImageFormat = imageFormat
            _RasterImageFormat = rasterImageFormat
            _ImageFormatName = imageFormatName
            _UsesJPegCompression = usesJPegCompr
            _WriteSupportedBitsPerPixel = writeSupportedBpp
        End Sub


    End Class

    ''' <summary>
    ''' Row order matters, because FindImageFileInfo returns the first row whose RasterImageFormat
    ''' matches. RasterImageFormat.ExifJpeg appears in both the JPEG EXIF and the JPEG422 EXIF rows.
    ''' A lookup by ExifJpeg therefore always returns the JPEG EXIF row, its name and
    ''' ImageFormat.ExifJpeg. ImageFormat.ExifJpeg422 shares the value 98 and its row also gives
    ''' RasterImageFormat.ExifJpeg, so GetRasterImageFormat finds one result for every value.
    ''' </summary>
    Private Shared ImageFileInfos() As ImageFileInfo = New ImageFileInfo() { _
        New ImageFileInfo(ImageFileType.Tif, _
                          ImageFormat.Tif, _
                          RasterImageFormat.Tif, _
                          "TIFF RAW", _
                          False, _
                          New Integer() {1, 2, 3, 4, 5, 6, 7, 8, 16, 24, 32, 48, 64} _
                          ), _
        New ImageFileInfo(ImageFileType.Tif, _
                          ImageFormat.TifJPeg, _
                          RasterImageFormat.TifJpeg, _
                          "TIFF JPEG", _
                          True, _
                          New Integer() {8, 12, 16, 24} _
                          ), _
        New ImageFileInfo(ImageFileType.Tif, _
                          ImageFormat.TifJPeg411, _
                          RasterImageFormat.TifJpeg411, _
                          "TIFF JPEG411", _
                          True, _
                          New Integer() {8, 24} _
                          ), _
        New ImageFileInfo(ImageFileType.Tif, _
                          ImageFormat.TifJPeg422, _
                          RasterImageFormat.TifJpeg422, _
                          "TIFF JPEG422", _
                          True, _
                          New Integer() {8, 24} _
                          ), _
        New ImageFileInfo(ImageFileType.Tif, _
                          ImageFormat.Ccitt, _
                          RasterImageFormat.Ccitt, _
                          "TIFF CCITT", _
                          False, _
                          New Integer() {1} _
                          ), _
        New ImageFileInfo(ImageFileType.Tif, _
                          ImageFormat.CcittGroup31Dim, _
                          RasterImageFormat.CcittGroup31Dim, _
                          "TIFF CCITT G31", _
                          False, _
                          New Integer() {1} _
                          ), _
        New ImageFileInfo(ImageFileType.Tif, _
                          ImageFormat.CcittGroup32Dim, _
                          RasterImageFormat.CcittGroup32Dim, _
                          "TIFF CCITT G32", _
                          False, _
                          New Integer() {1} _
                          ), _
        New ImageFileInfo(ImageFileType.Tif, _
                          ImageFormat.CcittGroup4, _
                          RasterImageFormat.CcittGroup4, _
                          "TIFF CCITT G4", _
                          False, _
                          New Integer() {1} _
                          ), _
        New ImageFileInfo(ImageFileType.Tif, _
                          ImageFormat.TifZip, _
                          CType(189, RasterImageFormat), _
                          "TIFF ZIP", _
                          False, _
                          New Integer() {1, 4, 8, 24} _
                          ), _
        New ImageFileInfo(ImageFileType.Tif, _
                          ImageFormat.TifLZW, _
                          RasterImageFormat.TifLzw, _
                          "TIFF LZW", _
                          False, _
                          New Integer() {1, 2, 3, 4, 5, 6, 7, 8, 16, 24, 32, 48, 64} _
                          ), _
        New ImageFileInfo(ImageFileType.Jpg, _
                          ImageFormat.Jpeg, _
                          RasterImageFormat.Jpeg, _
                          "JPEG RAW", _
                          True, _
                          New Integer() {8, 12, 16, 24} _
                          ), _
        New ImageFileInfo(ImageFileType.Jpg, _
                          ImageFormat.Jpeg411, _
                          RasterImageFormat.Jpeg411, _
                          "JPEG411", _
                          True, _
                          New Integer() {8, 24} _
                          ), _
        New ImageFileInfo(ImageFileType.Jpg, _
                          ImageFormat.Jpeg422, _
                          RasterImageFormat.Jpeg422, _
                          "JPEG422", _
                          True, _
                          New Integer() {8, 24} _
                          ), _
        New ImageFileInfo(ImageFileType.Jpg, _
                          ImageFormat.JpegRGB, _
                          RasterImageFormat.JpegRgb, _
                          "JPEG RGB", _
                          True, _
                          New Integer() {24} _
                          ), _
        New ImageFileInfo(ImageFileType.Jpg, _
                          ImageFormat.ExifJpeg, _
                          RasterImageFormat.ExifJpeg, _
                          "JPEG EXIF", _
                          True, _
                          New Integer() {24} _
                          ), _
        New ImageFileInfo(ImageFileType.Jpg, _
                          ImageFormat.ExifJpeg422, _
                          RasterImageFormat.ExifJpeg, _
                          "JPEG422 EXIF", _
                          True, _
                          New Integer() {24} _
                          ), _
        New ImageFileInfo(ImageFileType.Jpg, _
                          ImageFormat.ExifJpeg411, _
                          RasterImageFormat.ExifJpeg411, _
                          "JPEG411 EXIF", _
                          True, _
                          New Integer() {24} _
                          ), _
        New ImageFileInfo(ImageFileType.Pdf, _
                          ImageFormat.RasPdf, _
                          RasterImageFormat.RasPdf, _
                          "PDF RAW", _
                          False, _
                          New Integer() {1, 2, 4, 8, 24} _
                          ), _
        New ImageFileInfo(ImageFileType.Pdf, _
                          ImageFormat.RasPdfG31Dim, _
                          RasterImageFormat.RasPdfG31Dim, _
                          "PDF G31", _
                          False, _
                          New Integer() {1} _
                          ), _
        New ImageFileInfo(ImageFileType.Pdf, _
                          ImageFormat.RasPdfG32Dim, _
                          RasterImageFormat.RasPdfG32Dim, _
                          "PDF G32", _
                          False, _
                          New Integer() {1} _
                          ), _
        New ImageFileInfo(ImageFileType.Pdf, _
                          ImageFormat.RasPdfG4, _
                          RasterImageFormat.RasPdfG4, _
                          "PDF G4", _
                          False, _
                          New Integer() {1} _
                          ), _
        New ImageFileInfo(ImageFileType.Pdf, _
                          ImageFormat.RasPdfJpeg, _
                          RasterImageFormat.RasPdfJpeg, _
                          "PDF JPEG", _
                          True, _
                          New Integer() {8, 24} _
                          ), _
        New ImageFileInfo(ImageFileType.Pdf, _
                          ImageFormat.RasPdfJpeg422, _
                          RasterImageFormat.RasPdfJpeg422, _
                          "PDF JPEG422", _
                          True, _
                          New Integer() {24} _
                          ), _
        New ImageFileInfo(ImageFileType.Pdf, _
                          ImageFormat.RasPdfJpeg411, _
                          RasterImageFormat.RasPdfJpeg411, _
                          "PDF JPEG411", _
                          True, _
                          New Integer() {24} _
                          ), _
        New ImageFileInfo(ImageFileType.Pdf, _
                          ImageFormat.RasPdfLzw, _
                          RasterImageFormat.RasPdfLzw, _
                          "PDF LZW", _
                          False, _
                          New Integer() {1, 2, 4, 8, 24} _
                          ), _
        New ImageFileInfo(ImageFileType.Plt, _
                          ImageFormat.Plt, _
                          RasterImageFormat.Plt, _
                          "PLT", _
                          False, _
                          New Integer() {1} _
        ) _
    }

    ''' <summary>
    ''' Private and empty so that no instance can be created; every member is Shared.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Takes the first extension of the row's file type, so the result depends only on that type.
    ''' TifJpeg411 gives Tif and then ".tif", and ExifJpeg gives Jpg and then ".jpg".
    ''' </summary>
    Public Shared Function GetFileExtension(ByVal imageFormat As RasterImageFormat) As String
        Dim imageFileInfo As ImageFileInfo = FindImageFileInfo(imageFormat)

        ' A format without a table row ends in the ArgumentException below, not in a null result.
        If Not (imageFileInfo Is Nothing) Then
            Dim extensions As String() = GetFileExtensions(imageFileInfo.ImageFileType)
            Return extensions(0)
        Else
            Throw New ArgumentException("Für dieses Bild-Format ist keine Dateiendung verfügbar: " & imageFormat.ToString(), "imageFormat")
        End If
    End Function

    ''' <summary>
    ''' Each array starts with the extension GetFileExtension treats as preferred and keeps the
    ''' leading dot, which GetImageFileType compares against. A new array is built on every call,
    ''' and any other ImageFileType value throws.
    ''' </summary>
    Public Shared Function GetFileExtensions(ByVal imageFileType As ImageFileType) As String()
        Select Case imageFileType
            Case imageFileType.Tif
                Return New String() {".tif", ".tiff"}
            Case imageFileType.Jpg
                Return New String() {".jpg", ".jpeg"}
            Case imageFileType.Pdf
                Return New String() {".pdf"}
            Case imageFileType.Plt
                Return New String() {".plt"}
            Case Else
                Throw New ArgumentException("Für diesen Datei-Typ ist keine Dateiendung verfügbar: " & imageFileType.ToString(), "imageFileType")
        End Select
    End Function

    ''' <summary>
    ''' Returns one description and pattern pair, split by a vertical bar, with the type's
    ''' extensions written out. The RasterImageFormat overload uses GetFileFilterPattern instead so
    ''' it can put the format name in front.
    ''' </summary>
    Public Shared Function GetFileFilter(ByVal imageFileType As ImageFileType) As String
        Select Case imageFileType
            Case imageFileType.Tif
                Return "TIF Dateien (*.tif, *.tiff) | *.tif; *.tiff"
            Case imageFileType.Jpg
                Return "JPG Dateien (*.jpg, *.jpeg) | *.jpg; *.jpeg"
            Case imageFileType.Pdf
                Return "PDF Dateien (*.pdf) | *.pdf"
            Case imageFileType.Plt
                Return "PLT Dateien (*.plt) | *.plt"
            Case Else
                Throw New ArgumentException("Für diesen Datei-Typ ist kein Datei-Filter verfügbar: " & imageFileType.ToString(), "imageFileType")
        End Select
    End Function

    ''' <summary>
    ''' Same text as the single-type GetFileFilter without its leading "... Dateien" label, so a
    ''' caller can put its own label in front.
    ''' </summary>
    Public Shared Function GetFileFilterPattern(ByVal imageFileType As ImageFileType) As String
        Select Case imageFileType
            Case imageFileType.Tif
                Return "(*.tif, *.tiff) | *.tif; *.tiff"
            Case imageFileType.Jpg
                Return "(*.jpg, *.jpeg) | *.jpg; *.jpeg"
            Case imageFileType.Pdf
                Return "(*.pdf) | *.pdf"
            Case imageFileType.Plt
                Return "(*.plt) | *.plt"
            Case Else
                Throw New ArgumentException("Für diesen Datei-Typ ist keine Filter-Schablone verfügbar: " & imageFileType.ToString(), "imageFileType")
        End Select
    End Function

    ''' <summary>
    ''' Joins the single-type filters with "|" so the pairs follow each other: {Tif, Pdf} gives "TIF
    ''' Dateien (*.tif, *.tiff) | *.tif; *.tiff|PDF Dateien (*.pdf) | *.pdf". An empty array gives
    ''' an empty string, and one unsupported entry makes the whole call throw.
    ''' </summary>
    Public Shared Function GetFileFilter(ByVal imageFileTypes() As ImageFileType) As String
        If (imageFileTypes Is Nothing) Then
            Throw New ArgumentNullException("imageFileTypes")
        End If

        Dim fileFilter As New StringBuilder()
        Dim i As Integer

        For i = 0 To imageFileTypes.Length - 1
            ' The separator goes before every entry but the first, so the result neither starts
            ' nor ends with "|".
            If (i = 0) Then
                fileFilter.Append(GetFileFilter(imageFileTypes(i)))
            Else
                fileFilter.Append("|" & GetFileFilter(imageFileTypes(i)))
            End If
        Next

        Return fileFilter.ToString()
    End Function

    ''' <summary>
    ''' Prefixes the row's display name to the type's pattern, so TifLzw yields "TIFF LZW (*.tif,
    ''' *.tiff) | *.tif; *.tiff".
    ''' </summary>
    Public Shared Function GetFileFilter(ByVal imageFormat As RasterImageFormat) As String
        Dim imageFileInfo As ImageFileInfo = FindImageFileInfo(imageFormat)

        If Not (imageFileInfo Is Nothing) Then
            Return imageFileInfo.ImageFormatName & " " & GetFileFilterPattern(imageFileInfo.ImageFileType)
        Else
            Throw New ArgumentException("Für dieses Bild-Format ist kein Datei-Filter verfügbar: " & imageFormat.ToString(), "imageFormat")
        End If
    End Function

    ''' <summary>
    ''' Works like the ImageFileType array overload but labels each pair with a format name, so
    ''' several formats of one file type give several pairs with the same pattern. Null throws
    ''' ArgumentNullException, and an empty array gives an empty string.
    ''' </summary>
    Public Shared Function GetFileFilter(ByVal imageFormats() As RasterImageFormat) As String
        If (imageFormats Is Nothing) Then
            Throw New ArgumentNullException("imageFormats")
        End If

        Dim fileFilter As New StringBuilder()
        Dim i As Integer

        For i = 0 To imageFormats.Length - 1
            If (i = 0) Then
                fileFilter.Append(GetFileFilter(imageFormats(i)))
            Else
                fileFilter.Append("|" & GetFileFilter(imageFormats(i)))
            End If
        Next

        Return fileFilter.ToString()
    End Function

    ''' <summary>
    ''' Asks GetFileExtensions for each ImageFileType value in enum order and compares without
    ''' regard to case, so ".TIFF" matches the ".tiff" entry of Tif. The leading dot is part of the
    ''' comparison, so "tif" matches no entry. GetFileExtensions throws for any type it has no
    ''' branch for, so every enum value met before the match must have one.
    ''' </summary>
    Public Shared Function GetImageFileType(ByVal fileExtension As String) As ImageFileType
        For Each val As ImageFileType In System.Enum.GetValues(GetType(ImageFileType))
            Dim exts() As String = GetFileExtensions(val)

            For i As Integer = 0 To exts.Length - 1
                If (String.Compare(fileExtension, exts(i), True) = 0) Then
                    Return val
                End If
            Next
        Next

        ' Reached when no listed extension matched, for example ".bmp" or a null extension, which
        ' never compares equal.
        Throw New ArgumentException("Die Dateiendung konnte keinem Datei-Typ zugeordnet werden: " & fileExtension, "fileExtension")
    End Function

    ''' <summary>
    ''' Resolves through the first matching row, so every TIFF variant from Tif to TifLzw gives
    ''' ImageFileType.Tif and every RasPdf variant gives Pdf.
    ''' </summary>
    Public Shared Function GetImageFileType(ByVal imageFormat As RasterImageFormat) As ImageFileType
        Dim imageFileInfo As ImageFileInfo = FindImageFileInfo(imageFormat)

        If Not (imageFileInfo Is Nothing) Then
            Return imageFileInfo.ImageFileType
        Else
            Throw New ArgumentException("Das Bild-Format konnte keinem Datei-Typ zugeordnet werden: " & imageFormat.ToString(), "imageFormat")
        End If
    End Function

    ''' <summary>
    ''' Maps the codec-side format to the ImageFormat of its first row, for example
    ''' RasterImageFormat.TifJpeg411 to ImageFormat.TifJPeg411. GetRasterImageFormat performs the
    ''' reverse mapping.
    ''' </summary>
    Public Shared Function GetImageFormat(ByVal imageFormat As RasterImageFormat) As ImageFormat
        Dim imageFileInfo As ImageFileInfo = FindImageFileInfo(imageFormat)

        If Not (imageFileInfo Is Nothing) Then
            Return imageFileInfo.ImageFormat
        Else
            Throw New ArgumentException("Das Bild-Format konnte keinem Image-Format zugeordnet werden: " & imageFormat.ToString(), "imageFormat")
        End If
    End Function

    ''' <summary>
    ''' Searches by the ImageFormat enum, not by RasterImageFormat. An unknown value returns
    ''' RasterImageFormat.Unknown instead of raising an ArgumentException, unlike the other
    ''' lookups.
    ''' </summary>
    Public Shared Function GetRasterImageFormat(ByVal imageFormat As ImageFormat) As RasterImageFormat
        Dim imageFileInfo As ImageFileInfo

        ' Scans in table order and stops at the first row with the same ImageFormat, like
        ' FindImageFileInfo but keyed on the other enum.
        For i As Integer = 0 To ImageFileInfos.Length - 1
            imageFileInfo = ImageFileInfos(i)
            If (imageFileInfo.ImageFormat = imageFormat) Then
                Return imageFileInfo.RasterImageFormat
            End If
        Next

        Return RasterImageFormat.Unknown
    End Function

    ''' <summary>
    ''' Each result is the RasterImageFormat of the first table row of that file type: the rows
    ''' named "TIFF RAW", "JPEG RAW" and "PDF RAW", and the single PLT row.
    ''' </summary>
    Public Shared Function GetImageFormatDefault(ByVal imageFileType As ImageFileType) As RasterImageFormat
        Select Case imageFileType
            Case imageFileType.Tif
                Return RasterImageFormat.Tif
            Case imageFileType.Jpg
                Return RasterImageFormat.Jpeg
            Case imageFileType.Pdf
                Return RasterImageFormat.RasPdf
            Case imageFileType.Plt
                Return RasterImageFormat.Plt
            Case Else
                Throw New ArgumentException("Für diesen Datei-Typ ist kein standardmäßiges Bild-Format verfügbar: " & imageFileType.ToString(), "imageFileType")
        End Select
    End Function

    ''' <summary>
    ''' Returns the same text that GetFileFilter uses as a label, for example "TIFF CCITT G4" for
    ''' CcittGroup4.
    ''' </summary>
    Public Shared Function GetImageFormatName(ByVal imageFormat As RasterImageFormat) As String
        Dim imageFileInfo As ImageFileInfo = FindImageFileInfo(imageFormat)

        If Not (imageFileInfo Is Nothing) Then
            Return imageFileInfo.ImageFormatName
        Else
            Throw New ArgumentException("Für dieses Bild-Format ist keine Name verfügbar: " & imageFormat.ToString(), "imageFormat")
        End If
    End Function

    ''' <summary>
    ''' Both lookups throw ArgumentException for input they cannot map, and the catch turns either
    ''' failure into False. ".jpeg" with ExifJpeg411 compares Jpg with Jpg and gives True. ".pdf"
    ''' with Tif gives False, and so does ".bmp" with any format.
    ''' </summary>
    Public Shared Function FileExtensionMatchesImageFormat(ByVal fileExtension As String, ByVal imageFormat As RasterImageFormat) As Boolean
        Try
            Dim imageFileType1 As ImageFileType = GetImageFileType(fileExtension)
            Dim imageFileType2 As ImageFileType = GetImageFileType(imageFormat)
            Return (imageFileType1 = imageFileType2)
        Catch exc As ArgumentException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The value found is not used. Only whether GetImageFileType throws decides the answer, so
    ''' this accepts exactly the extensions GetImageFileType accepts.
    ''' </summary>
    Public Shared Function IsSupportedImageFileType(ByVal fileExtension As String) As Boolean
        Try
            Dim imageFileType As ImageFileType = GetImageFileType(fileExtension)
            Return True
        Catch exc As ArgumentException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Linear search in table order that returns the first row whose RasterImageFormat matches, or
    ''' Nothing. Every public caller checks for Nothing and then either throws or falls back to a
    ''' default.
    ''' </summary>
    Private Shared Function FindImageFileInfo(ByVal rasterImageFormat As RasterImageFormat) As ImageFileInfo
        Dim imageFileInfo As ImageFileInfo = Nothing

        For i As Integer = 0 To ImageFileInfos.Length - 1
            imageFileInfo = ImageFileInfos(i)
            If (imageFileInfo.RasterImageFormat = rasterImageFormat) Then
                Return imageFileInfo
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the smallest supported depth at or above the request, relying on each row's
    ''' ascending list. TifJpeg with 10 gives 12, Jpeg411 with 9 gives 24, and a request of 0 or
    ''' less gives the first entry. A request above the largest entry, such as 32 for TifJpeg, or a
    ''' format without a row returns 0.
    ''' </summary>
    Public Shared Function GetClosestWriteSupportedBitsPerPixel(ByVal imageFormat As RasterImageFormat, ByVal bitsPerPixel As Integer) As Integer
        Dim ifileInfo As ImageFileInfo
        ' No row lists 0 as a depth, so 0 can serve as the not-found result; callers must read it
        ' as "no depth fits".
        Dim closestBpp As Integer = 0

        ifileInfo = FindImageFileInfo(imageFormat)

        If Not (ifileInfo Is Nothing) Then
            For i As Integer = 0 To ifileInfo.WriteSupportedBitsPerPixel.Length - 1
                If (ifileInfo.WriteSupportedBitsPerPixel(i) >= bitsPerPixel) Then
                    closestBpp = ifileInfo.WriteSupportedBitsPerPixel(i)
                    Exit For
                End If
            Next
        End If

        Return closestBpp
    End Function

    ''' <summary>
    ''' Reads the row's flag, which is True exactly for the rows whose name contains "JPEG". A
    ''' format without a row reports False instead of throwing.
    ''' </summary>
    Public Shared Function UsesJPegCompression(ByVal imageFormat As RasterImageFormat) As Boolean
        Dim ifileInfo As ImageFileInfo
        Dim usesJPeg As Boolean = False

        ifileInfo = FindImageFileInfo(imageFormat)

        If Not (ifileInfo Is Nothing) Then
            usesJPeg = ifileInfo.UsesJPegCompression
        End If

        Return usesJPeg
    End Function

End Class
