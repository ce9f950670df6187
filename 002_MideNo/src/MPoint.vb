' Wraps a System.Drawing.Point in a serializable reference type that compares by value.
' Conversions to and from MSize copy width into X and height into Y. Each getter returning a
' Point, PointF or MSize builds a fresh value, so changing that value leaves this instance
' untouched. Move, Rotate and the X/Y setters change the point in place, whereas Offset returns a
' new MPoint and leaves the original as it was.
<Serializable()> _
Partial Public Class MPoint

#Region " Fields "

    Private _Point As Point

#End Region

    Public Sub New()
        _Point = New Point
    End Sub

    Public Sub New(ByVal point As Point)
        _Point = point
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer)
        _Point = New Point(x, y)
    End Sub

    Public Sub New(ByVal size As MSize)
        If size Is Nothing Then
            Throw New ArgumentNullException("size")
        End If
        _Point = size.ToPoint
    End Sub

#Region " Properties "

    Public Property Size() As MSize
        Get
            Return New MSize(_Point)
        End Get
        Set(ByVal value As MSize)
            _Point = (New MPoint(value)).ToPoint
        End Set
    End Property

    Public ReadOnly Property ToPoint() As Point
        Get
            Return _Point
        End Get
    End Property

    Public ReadOnly Property ToPointF() As PointF
        Get
            Return New PointF(CSng(_Point.X), CSng(_Point.Y))
        End Get
    End Property

    Public Property X() As Integer
        Get
            Return _Point.X
        End Get
        Set(ByVal value As Integer)
            _Point.X = value
        End Set
    End Property

    Public Property Y() As Integer
        Get
            Return _Point.Y
        End Get
        Set(ByVal value As Integer)
            _Point.Y = value
        End Set
    End Property

#End Region

#Region " Methods "

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim point As MPoint = TryCast(obj, MPoint)
        If point Is Nothing Then
            Return False
        End If
        Return Me = point
    End Function

    ''' <summary>
    ''' Nothing on either side makes = return False and &lt;&gt; return True, even when both sides
    ''' are Nothing. Otherwise the wrapped Point values are compared coordinate by coordinate.
    ''' </summary>
    Public Shared Operator =(ByVal point1 As MPoint, ByVal point2 As MPoint) As Boolean
        If point1 Is Nothing Or point2 Is Nothing Then
            Return False
        End If
        Return (point1._Point = point2._Point)
    End Operator

    Public Shared Operator <>(ByVal point1 As MPoint, ByVal point2 As MPoint) As Boolean
        If point1 Is Nothing Or point2 Is Nothing Then
            Return True
        End If
        Return (point1._Point <> point2._Point)
    End Operator

    Public Sub Move(ByVal dx As Integer, ByVal dy As Integer)
        _Point.Offset(dx, dy)
    End Sub

    Public Function Offset(ByVal dx As Integer, ByVal dy As Integer) As MPoint
        Return New MPoint(_Point.X + dx, _Point.Y + dy)
    End Function

    ''' <summary>
    ''' Rotates about the origin (0,0), not about any other point. The angle is in radians, because
    ''' Math.Cos and Math.Sin take radians. CInt rounds to the nearest integer, so (10,0) rotated by
    ''' MathExt.PiHalf becomes (0,10) despite the tiny cosine residue.
    ''' </summary>
    Public Sub Rotate(ByVal angle As Double)
        Dim x0 As Double = _Point.X
        Dim y0 As Double = _Point.Y
        Dim x1 As Double = Math.Cos(angle) * x0 - Math.Sin(angle) * y0
        Dim y1 As Double = Math.Sin(angle) * x0 + Math.Cos(angle) * y0
        _Point.X = CInt(x1)
        _Point.Y = CInt(y1)
    End Sub

#End Region

End Class
