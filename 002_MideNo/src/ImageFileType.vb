''' <summary>
''' Lists four image file kinds, numbered consecutively from zero.
''' </summary>
Public Enum ImageFileType
    Tif = 0
    Jpg = 1
    Pdf = 2
    Plt = 3
End Enum
