'''<summary>
''' Stellt Informationen eines Bildes dar.
'''</summary>
Public Structure ImageInfo
    Implements IEquatable(Of ImageInfo)

#Region "Default Operators"
    ''' <summary>
    ''' Any argument that is not an ImageInfo, including Nothing, gives False; otherwise the boxed
    ''' value is unboxed and handed to the typed overload for the field-by-field check.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If Not (TypeOf obj Is ImageInfo) Then Return False
        Return Equals(CType(obj, ImageInfo))
    End Function

    ''' <summary>
    ''' Reads the implicit backing fields of all twenty auto-properties in turn and returns False at
    ''' the first mismatch, so two values are equal only if every field matches.
    ''' </summary>
    Public Overloads Function Equals(ByVal other As ImageInfo) As Boolean Implements IEquatable(Of ImageInfo).Equals
        If _Alignment <> other._Alignment Then Return False
        If _BitsPerPixel <> other._BitsPerPixel Then Return False
        ' String.Compare is case-sensitive and culture-sensitive, treats two Nothing values as
        ' equal, and sorts Nothing before any non-null string, so Nothing never equals a real
        ' string.
        If String.Compare(Me._Compression, other._Compression) <> 0 Then Return False
        If _DinFormat <> other._DinFormat Then Return False
        If String.Compare(Me._Directory, other._Directory) <> 0 Then Return False
        If String.Compare(Me._Extension, other._Extension) <> 0 Then Return False
        If String.Compare(Me._FormatDescription, other._FormatDescription) <> 0 Then Return False
        If _Height <> other._Height Then Return False
        ' Single fields are compared exactly, so millimetre sizes or resolutions that differ only
        ' by rounding make the structures unequal.
        If _HeightMM <> other._HeightMM Then Return False
        If _ImageFormat <> other._ImageFormat Then Return False
        If _IsLoaded <> other._IsLoaded Then Return False
        If String.Compare(Me._NameWithoutExtension, other._NameWithoutExtension) <> 0 Then Return False
        If String.Compare(Me._NameWithExtension, other._NameWithExtension) <> 0 Then Return False
        If String.Compare(Me._Outbound, other._Outbound) <> 0 Then Return False
        If String.Compare(Me._PixelFormat, other._PixelFormat) <> 0 Then Return False
        If String.Compare(Me._Path, other._Path) <> 0 Then Return False
        If _ResolutionX <> other._ResolutionX Then Return False
        If _ResolutionY <> other._ResolutionY Then Return False
        If _Width <> other._Width Then Return False
        If _WidthMM <> other._WidthMM Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Both operators delegate to the typed Equals, so = and &lt;&gt; always give opposite answers.
    ''' </summary>
    Public Shared Operator =(ByVal imageInfoA As ImageInfo, ByVal imageInfoB As ImageInfo) As Boolean
        Return imageInfoA.Equals(imageInfoB)
    End Operator

    Public Shared Operator <>(ByVal imageInfoA As ImageInfo, ByVal imageInfoB As ImageInfo) As Boolean
        Return Not imageInfoA.Equals(imageInfoB)
    End Operator

#End Region

    ''' <summary>
    ''' There is no constructor, so a default ImageInfo starts with Nothing strings, zero numbers
    ''' and IsLoaded False.
    ''' </summary>
    Public Property Alignment() As Alignment

    Public Property BitsPerPixel() As Integer

    Public Property Compression() As String

    Public Property DinFormat() As DinFormat

    Public Property Directory() As String

    Public Property Extension() As String

    Public Property FormatDescription() As String

    Public Property Height() As Integer

    Public Property HeightMM() As Single

    Public Property ImageFormat() As Leadtools.RasterImageFormat

    Public Property IsLoaded() As Boolean

    Public Property NameWithoutExtension() As String

    Public Property NameWithExtension() As String

    Public Property Outbound() As String

    Public Property PixelFormat() As String

    Public Property Path() As String

    Public Property ResolutionX() As Single

    Public Property ResolutionY() As Single

    Public Property Width() As Integer

    Public Property WidthMM() As Single

End Structure
