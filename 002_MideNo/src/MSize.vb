''' <summary>
''' Wraps a System.Drawing.Size in a serializable reference type with value equality, and converts
''' it to a Point, an MPoint or a rectangle anchored at the origin. In every conversion to a point,
''' width becomes X and height becomes Y, matching the MSize conversions in MPoint. Getters build
''' new objects, so altering a returned MPoint or MRectangle leaves this size unchanged.
''' </summary>
<Serializable()> _
Public Class MSize

#Region " Fields "

    Private _Size As System.Drawing.Size

#End Region

    Public Sub New()
        _Size = New System.Drawing.Size
    End Sub

    Public Sub New(ByVal width As Integer, ByVal height As Integer)
        _Size = New System.Drawing.Size(width, height)
    End Sub

    Public Sub New(ByVal size As System.Drawing.Size)
        _Size = size
    End Sub

#Region " Properties "

    Public Property Height() As Integer
        Get
            Return _Size.Height
        End Get
        Set(ByVal value As Integer)
            _Size.Height = value
        End Set
    End Property

    Public Property Point() As MPoint
        Get
            Return New MPoint(_Size.Width, _Size.Height)
        End Get
        Set(ByVal value As MPoint)
            If value Is Nothing Then
                Throw New ArgumentNullException("value")
            End If
            _Size.Width = value.X
            _Size.Height = value.Y
        End Set
    End Property

    Public ReadOnly Property ToMRectangle() As MRectangle
        Get
            ' Anchors the rectangle at (0,0), so a size of 30 by 20 becomes a rectangle at X 0, Y
            ' 0 with width 30 and height 20, the same as ToRectangle.
            Dim location As New Point(0, 0)
            Return New MRectangle(location, _Size)
        End Get
    End Property

    Public ReadOnly Property ToPoint() As Point
        Get
            Dim point As New MPoint(_Size)
            Return point.ToPoint
        End Get
    End Property

    Public ReadOnly Property ToRectangle() As Rectangle
        Get
            Dim location As New Point(0, 0)
            Return New Rectangle(location, _Size)
        End Get
    End Property

    Public ReadOnly Property ToSize() As Size
        Get
            Return _Size
        End Get
    End Property

    Public Property Width() As Integer
        Get
            Return _Size.Width
        End Get
        Set(ByVal value As Integer)
            _Size.Width = value
        End Set
    End Property

#End Region

#Region " Methods "

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim size As MSize = TryCast(obj, MSize)
        If size Is Nothing Then
            Return False
        End If
        Return Me = size
    End Function

    ''' <summary>
    ''' Nothing on either side gives False for = and True for &lt;&gt;, even for two Nothing
    ''' references. Otherwise width and height are compared.
    ''' </summary>
    Public Shared Operator =(ByVal size1 As MSize, ByVal size2 As MSize) As Boolean
        If size1 Is Nothing Or size2 Is Nothing Then
            Return False
        End If
        Return (size1._Size = size2._Size)
    End Operator

    Public Shared Operator <>(ByVal size1 As MSize, ByVal size2 As MSize) As Boolean
        If size1 Is Nothing Or size2 Is Nothing Then
            Return True
        End If
        Return (size1._Size <> size2._Size)
    End Operator

#End Region

End Class
