''' <summary>
''' Tools
''' </summary>
Public NotInheritable Class DrawingTools

#Region " Fields "

    ''' <summary>
    ''' Created once when the class is first used and returned by the matching properties without
    ''' copying, so every caller draws with the same Font instance, and disposing it affects all
    ''' later users.
    ''' </summary>
    Private Shared _FontArial8 As New Font("Arial", 8)
    Private Shared _FontArial12 As New Font("Arial", 12)
    Private Shared _PenBlue As New Pen(Color.Blue)
    Private Shared _PenGreen As New Pen(Color.Green)
    Private Shared _PenRed As New Pen(Color.Red)
    ''' <summary>
    ''' The cursor pen is fully opaque black (alpha 255). The gray pen below uses alpha 192, so it
    ''' draws partly transparent.
    ''' </summary>
    Private Shared _PenCursor As New Pen(Color.FromArgb(255, 0, 0, 0))
    Private Shared _PenGray As New Pen(Color.FromArgb(192, 128, 128, 128))
    ''' <summary>
    ''' All three brushes use alpha 192, so their fills let the pixels underneath show through. Like
    ''' the fonts and pens, they are shared by every caller.
    ''' </summary>
    Private Shared _SolidBrushBlue As New SolidBrush(Color.FromArgb(192, 128, 128, 255))
    Private Shared _SolidBrushGreen As New SolidBrush(Color.FromArgb(192, 128, 255, 128))
    Private Shared _SolidBrushRed As New SolidBrush(Color.FromArgb(192, 192, 0, 0))

#End Region

    ''' <summary>
    ''' The private constructor keeps the class from being instantiated, so it only hands out shared
    ''' drawing resources.
    ''' </summary>
    Private Sub New()
    End Sub

#Region " Properties "

    Public Shared ReadOnly Property FontArial8() As Font
        Get
            Return _FontArial8
        End Get
    End Property

    Public Shared ReadOnly Property FontArial12() As Font
        Get
            Return _FontArial12
        End Get
    End Property

    Public Shared ReadOnly Property PenBlue() As Pen
        Get
            ' Each pen getter sets DashStyle back to Dash on every read. A caller who changes the
            ' style of a returned pen therefore affects other users only until the next read.
            ' Other settings, such as width or color, are never reset.
            _PenBlue.DashStyle = Drawing2D.DashStyle.Dash
            Return _PenBlue
        End Get
    End Property

    Public Shared ReadOnly Property PenCursor() As Pen
        Get
            _PenCursor.DashStyle = Drawing2D.DashStyle.Dash
            Return _PenCursor
        End Get
    End Property

    Public Shared ReadOnly Property PenGray() As Pen
        Get
            _PenGray.DashStyle = Drawing2D.DashStyle.Dash
            Return _PenGray
        End Get
    End Property

    Public Shared ReadOnly Property PenGreen() As Pen
        Get
            _PenGreen.DashStyle = Drawing2D.DashStyle.Dash
            Return _PenGreen
        End Get
    End Property

    Public Shared ReadOnly Property PenRed() As Pen
        Get
            _PenRed.DashStyle = Drawing2D.DashStyle.Dash
            Return _PenRed
        End Get
    End Property

    Public Shared ReadOnly Property SolidBrushBlue() As SolidBrush
        Get
            Return _SolidBrushBlue
        End Get
    End Property

    Public Shared ReadOnly Property SolidBrushGreen() As SolidBrush
        Get
            Return _SolidBrushGreen
        End Get
    End Property

    Public Shared ReadOnly Property SolidBrushRed() As SolidBrush
        Get
            Return _SolidBrushRed
        End Get
    End Property

#End Region

End Class
