''' <summary>
''' Computes relations between two MPoint positions: the direction from the first to the second in
''' degrees, and the straight-line distance between them. All members are shared, and the private
''' constructor prevents instances.
''' </summary>
Public NotInheritable Class Geometry

    Private Sub New()
    End Sub

#Region " Methods "

    Public Shared Function CalcAngle(ByVal pos1 As MPoint, ByVal pos2 As MPoint) As Double
        If pos1 Is Nothing Then
            Throw New ArgumentNullException("pos1")
        End If
        If pos2 Is Nothing Then
            Throw New ArgumentNullException("pos2")
        End If

        Dim w As Double
        Dim z As Double
        Dim h As Double

        Dim angle As Double = 0


        ' With screen coordinates, where Y grows downward, the z > 0 flip makes the angle run
        ' counterclockwise as seen on screen. From (0,0) to (0,10), w is 0 and z is 10, so acos(0)
        ' = 90 and 360 - 90 = 270; to (0,-10) the result stays 90. Results range from 0 up to but
        ' not including 360, and coincident points return 0.
        w = pos2.X - pos1.X
        z = pos2.Y - pos1.Y
        h = Math.Sqrt(Math.Pow(w, 2) + Math.Pow(z, 2))

        If h <> 0 Then
            angle = Math.Acos(w / h) * (180 / Math.PI)
            If z > 0 Then
                angle = 360 - angle
            End If
        End If

        Return angle

    End Function

    Public Shared Function CalcHypothenuse(ByVal pos1 As MPoint, ByVal pos2 As MPoint) As Double
        If pos1 Is Nothing Then
            Throw New ArgumentNullException("pos1")
        End If
        If pos2 Is Nothing Then
            Throw New ArgumentNullException("pos2")
        End If
        Dim yDiff As Integer = (pos2.Y - pos1.Y)
        Dim xDiff As Integer = (pos2.X - pos1.X)
        ' Euclidean distance built from integer differences; for example, (0,0) to (3,4) gives 5.
        Return Math.Sqrt(Math.Pow(yDiff, 2) + Math.Pow(xDiff, 2))
    End Function

    Public Shared Function CalcHypothenuse(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer) As Double
        Dim yDiff As Integer = (y2 - y1)
        Dim xDiff As Integer = (x2 - x1)
        Return Math.Sqrt(Math.Pow(yDiff, 2) + Math.Pow(xDiff, 2))
    End Function

#End Region

End Class
