' Wraps a System.Drawing.Rectangle in a serializable reference type that MPoint and MSize convert
' to and from. It adds value equality, construction from two corners, and conversion between pixel
' coordinates and a 0 to 10000 scale relative to a given size. The Point and Size getters return
' new MPoint and MSize objects, so editing them does not change the rectangle; the edited value
' must be assigned back through the setter. ToPercent and FromPercent undo each other up to
' rounding, so a rectangle can be kept apart from any one surface size and mapped onto another.
<Serializable()> _
Partial Public Class MRectangle

#Region " Fields "

    Private _Rectangle As Rectangle

#End Region

    Public Sub New()
        _Rectangle = New Rectangle
    End Sub

    Public Sub New(ByVal rectangle As MRectangle)
        If rectangle Is Nothing Then
            Throw New ArgumentNullException("rectangle")
        End If
        ' Rectangle is a structure, so its value is copied, and later changes to either instance
        ' do not affect the other.
        _Rectangle = rectangle.ToRectangle
    End Sub

    Public Sub New(ByVal rectangle As Rectangle)
        _Rectangle = rectangle
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer)
        _Rectangle = New Rectangle(x, y, width, height)
    End Sub

    Public Sub New(ByVal location As Point, ByVal size As Size)
        _Rectangle = New Rectangle(location, size)
    End Sub

    ''' <summary>
    ''' Nothing for either argument throws ArgumentNullException.
    ''' </summary>
    Public Sub New(ByVal location As MPoint, ByVal size As MSize)
        If location Is Nothing Then Throw New ArgumentNullException("location")
        If size Is Nothing Then Throw New ArgumentNullException("size")
        _Rectangle = New Rectangle(location.ToPoint, size.ToSize)
    End Sub

#Region " Properties "

    Public Property Height() As Integer
        Get
            Return _Rectangle.Height
        End Get
        Set(ByVal value As Integer)
            _Rectangle.Height = value
        End Set
    End Property

    Public ReadOnly Property IsEmpty() As Boolean
        Get
            Return _Rectangle.IsEmpty
        End Get
    End Property

    ''' <summary>
    ''' Rectangle reports IsEmpty only when X, Y, width and height are all zero, whereas IsValid
    ''' asks for a positive product of width and height. A zero width at any position is therefore
    ''' not valid, while width -2 with height -3 gives 6 and counts as valid.
    ''' </summary>
    Public ReadOnly Property IsValid() As Boolean
        Get
            Return ((_Rectangle.Width * _Rectangle.Height) > 0)
        End Get
    End Property

    Public Property Point() As MPoint
        Get
            Return New MPoint(_Rectangle.Location)
        End Get
        Set(ByVal value As MPoint)
            If value Is Nothing Then
                Throw New ArgumentNullException("value")
            End If
            _Rectangle.Location = value.ToPoint
        End Set
    End Property

    Public Property Size() As MSize
        Get
            Return New MSize(_Rectangle.Size)
        End Get
        Set(ByVal value As MSize)
            If value Is Nothing Then
                Throw New ArgumentNullException("value")
            End If
            _Rectangle.Size = value.ToSize
        End Set
    End Property

    Public ReadOnly Property ToMSize() As MSize
        Get
            Return New MSize(_Rectangle.Width, _Rectangle.Height)
        End Get
    End Property

    Public ReadOnly Property ToRectangle() As Rectangle
        Get
            Return _Rectangle
        End Get
    End Property

    Public ReadOnly Property ToSize() As Size
        Get
            Return _Rectangle.Size
        End Get
    End Property

    Public Property Width() As Integer
        Get
            Return _Rectangle.Width
        End Get
        Set(ByVal value As Integer)
            _Rectangle.Width = value
        End Set
    End Property

    Public Property X() As Integer
        Get
            Return _Rectangle.X
        End Get
        Set(ByVal value As Integer)
            _Rectangle.X = value
        End Set
    End Property

    Public Property Y() As Integer
        Get
            Return _Rectangle.Y
        End Get
        Set(ByVal value As Integer)
            _Rectangle.Y = value
        End Set
    End Property

#End Region

#Region " Methods "

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim rectangle As MRectangle = TryCast(obj, MRectangle)
        If rectangle Is Nothing Then
            Return False
        End If
        Return Me = rectangle
    End Function

    ''' <summary>
    ''' Nothing on either side yields False for = and True for &lt;&gt;, including when both are
    ''' Nothing, so Equals(Nothing) is False as well.
    ''' </summary>
    Public Shared Operator =(ByVal rectangle1 As MRectangle, ByVal rectangle2 As MRectangle) As Boolean
        If rectangle1 Is Nothing Or rectangle2 Is Nothing Then
            Return False
        End If
        Return (rectangle1._Rectangle = rectangle2._Rectangle)
    End Operator

    Public Shared Operator <>(ByVal rectangle1 As MRectangle, ByVal rectangle2 As MRectangle) As Boolean
        If rectangle1 Is Nothing Or rectangle2 Is Nothing Then
            Return True
        End If
        Return (rectangle1._Rectangle <> rectangle2._Rectangle)
    End Operator

    Public Shared Function FromPoints(ByVal p1 As MPoint, ByVal p2 As MPoint) As MRectangle
        If p1 Is Nothing Then
            Throw New ArgumentNullException("p1")
        End If
        If p2 Is Nothing Then
            Throw New ArgumentNullException("p2")
        End If
        Return FromPoints(p1.X, p1.Y, p2.X, p2.Y)
    End Function

    ''' <summary>
    ''' Orders the corners so any two opposite points work: (10,20) and (4,5) give left 4, top 5,
    ''' width 6 and height 15. Rectangle treats its right and bottom edges as exclusive, so Contains
    ''' reports the larger corner itself as outside.
    ''' </summary>
    Public Shared Function FromPoints(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer) As MRectangle
        Dim left As Integer = Math.Min(x1, x2)
        Dim top As Integer = Math.Min(y1, y2)
        Dim right As Integer = Math.Max(x1, x2)
        Dim bottom As Integer = Math.Max(y1, y2)
        Dim width As Integer = (right - left)
        Dim height As Integer = (bottom - top)
        Return New MRectangle(left, top, width, height)
    End Function

    Public Function Contains(ByVal point As MPoint) As Boolean
        If point Is Nothing Then
            Throw New ArgumentNullException("point")
        End If
        Return _Rectangle.Contains(point.ToPoint)
    End Function

    ''' <summary>
    ''' Reverses ToPercent: each stored value is a part of 10000 of (size - 1). With a width of 101,
    ''' a stored X of 5000 maps to 5000 / 10000 * 100 = 50. CInt rounds halves to the nearest even
    ''' integer.
    ''' </summary>
    Public Function FromPercent(ByVal size As Size) As MRectangle
        Dim left As Integer = CInt(_Rectangle.X / 10000 * (size.Width - 1))
        Dim top As Integer = CInt(_Rectangle.Y / 10000 * (size.Height - 1))
        Dim width As Integer = CInt(_Rectangle.Width / 10000 * (size.Width - 1))
        Dim height As Integer = CInt(_Rectangle.Height / 10000 * (size.Height - 1))
        Return New MRectangle(left, top, width, height)
    End Function

    Public Function FromPercent(ByVal size As MSize) As MRectangle
        If size Is Nothing Then
            Throw New ArgumentNullException("size")
        End If
        Dim left As Integer = CInt(_Rectangle.X / 10000 * (size.Width - 1))
        Dim top As Integer = CInt(_Rectangle.Y / 10000 * (size.Height - 1))
        Dim width As Integer = CInt(_Rectangle.Width / 10000 * (size.Width - 1))
        Dim height As Integer = CInt(_Rectangle.Height / 10000 * (size.Height - 1))
        Return New MRectangle(left, top, width, height)
    End Function

    ''' <summary>
    ''' When the rectangles are apart, Rectangle.Intersect yields Rectangle.Empty. When they only
    ''' touch along an edge, the result has zero width or height, which IsValid rejects.
    ''' </summary>
    Public Function Intersect(ByVal rectangle As System.Drawing.Rectangle) As MRectangle
        Return New MRectangle(System.Drawing.Rectangle.Intersect(_Rectangle, rectangle))
    End Function

    Public Function Intersect(ByVal rectangle As MRectangle) As MRectangle
        If rectangle Is Nothing Then
            Throw New ArgumentNullException("rectangle")
        End If
        Return New MRectangle(System.Drawing.Rectangle.Intersect(_Rectangle, rectangle.ToRectangle))
    End Function

    Public Function IntersectsWith(ByVal rectangle As MRectangle) As Boolean
        If rectangle Is Nothing Then
            Throw New ArgumentNullException("rectangle")
        End If
        ' Touching along an edge does not count as intersecting, because Rectangle.IntersectsWith
        ' compares the edges strictly.
        Return _Rectangle.IntersectsWith(rectangle._Rectangle)
    End Function

    ''' <summary>
    ''' Maps pixel values onto 0..10000, where 10000 stands for the last pixel index (size - 1).
    ''' With width 101, X = 50 becomes 10000 / 100 * 50 = 5000. A width or height of 1 makes the
    ''' divisor zero, so the Double quotient is infinite or NaN and CInt throws OverflowException.
    ''' </summary>
    Public Function ToPercent(ByVal size As Size) As MRectangle
        Dim left As Integer = CInt(10000 / (size.Width - 1) * _Rectangle.X)
        Dim top As Integer = CInt(10000 / (size.Height - 1) * _Rectangle.Y)
        Dim width As Integer = CInt(10000 / (size.Width - 1) * _Rectangle.Width)
        Dim height As Integer = CInt(10000 / (size.Height - 1) * _Rectangle.Height)

        Return New MRectangle(left, top, width, height)
    End Function

    Public Function ToPercent(ByVal size As MSize) As MRectangle
        If size Is Nothing Then
            Throw New ArgumentNullException("size")
        End If
        Dim left As Integer = CInt(10000 / (size.Width - 1) * _Rectangle.X)
        Dim top As Integer = CInt(10000 / (size.Height - 1) * _Rectangle.Y)
        Dim width As Integer = CInt(10000 / (size.Width - 1) * _Rectangle.Width)
        Dim height As Integer = CInt(10000 / (size.Height - 1) * _Rectangle.Height)
        Return New MRectangle(left, top, width, height)
    End Function

#End Region

End Class
