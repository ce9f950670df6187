''' <summary>
''' Names TIFF, JPEG, EXIF, raster PDF and PLT encodings by fixed, non-contiguous numeric codes.
''' ExifJpeg and ExifJpeg422 both equal 98, so the two compare equal and cannot be told apart once
''' stored.
''' </summary>
Public Enum ImageFormat
    Tif = 3
    TifJPeg = 11
    TifJpeg411 = 22
    TifJpeg422 = 24
    Ccitt = 25
    CcittGroup31Dim = 27
    CcittGroup32Dim = 28
    CcittGroup4 = 29
    TifZip = 189
    TifLzw = 17
    Jpeg = 10
    Jpeg411 = 21
    Jpeg422 = 23
    JpegRgb = 182
    ExifJpeg = 98
    ExifJpeg422 = 98
    ExifJpeg411 = 101
    RasPdf = 146
    RasPdfG31Dim = 147
    RasPdfG32Dim = 148
    RasPdfG4 = 149
    RasPdfJpeg = 150
    RasPdfJpeg422 = 151
    RasPdfJpeg411 = 152
    RasPdfLzw = 179
    Plt = 137
End Enum
