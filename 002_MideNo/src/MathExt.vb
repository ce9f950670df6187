''' <summary>
''' Provides angle helpers that work in radians, plus Min and Max that take any number of Double,
''' Single or Integer values. NormalizeAngle folds an angle into the range 0 to 2π. SignAngle builds
''' on it to express the same direction between -π and π. All members are shared, and the private
''' constructor prevents instances.
''' </summary>
Public NotInheritable Class MathExt

#Region " Fields "

    Public Const PiHalf As Double = 1.5707963267948966

    ''' <summary>
    '''     To get a full pie for all degre calculation - Otherwise normalized an NonNormalized function could pick a wrong value
    ''' </summary>
    Public Const PiDouble As Double = (2 * Math.PI)

#End Region

    Private Sub New()
    End Sub

#Region " Methods "

    ''' <summary>
    ''' Example: 90 degrees gives π / 2, and RadToDegrees(π) gives 180.
    ''' </summary>
    Public Shared Function DegreesToRad(ByVal degrees As Double) As Double
        Return Math.PI * (degrees / 180.0)
    End Function

    Public Shared Function RadToDegrees(ByVal rad As Double) As Double
        Return 180.0 * (rad / Math.PI)
    End Function

    ''' <summary>
    '''     Given value in radian return Normalized value
    ''' </summary>
    Public Shared Function NormalizeAngle(ByVal angle As Double) As Double

        Dim ret As Double = Math.Abs(angle)

        ' Needed for negative input: without this check, -2π would reduce to 0 through Mod and
        ' then become 2π - 0 = 2π instead of 0.
        If ret = PiDouble Then
            Return 0
        End If

        ret = ret Mod PiDouble

        ' Negative angles count back from a full turn: for -π/2, Abs gives π/2, then 2π - π/2 =
        ' 3π/2. Mod on Double keeps the fractional remainder, so 5π becomes π up to rounding.
        If angle < 0 Then
            Return PiDouble - ret
        End If

        Return ret

    End Function

    Public Shared Function SignAngle(ByVal angle As Double) As Double

        Dim normalizedAngle As Double = NormalizeAngle(angle)

        ' Angles past π are expressed as negative: 3π/2 becomes -(2π - 3π/2) = -π/2. Exactly π
        ' stays positive, so results lie in (-π, π].
        If normalizedAngle > Math.PI Then
            Return -(PiDouble - normalizedAngle)
        End If

        Return normalizedAngle

    End Function

    Public Overloads Shared Function Max(ByVal ParamArray items() As Double) As Double
        If items Is Nothing Then
            Throw New ArgumentNullException("items")
        End If
        ' Because the search starts from the smallest Double, an empty call such as Max() returns
        ' Double.MinValue rather than failing. NaN entries never compare greater, so they are
        ' skipped.
        Dim maxValue As Double = Double.MinValue
        For i As Integer = 0 To items.Count - 1
            If items(i) > maxValue Then
                maxValue = items(i)
            End If
        Next
        Return maxValue
    End Function

    Public Overloads Shared Function Max(ByVal ParamArray items() As Single) As Single
        If items Is Nothing Then
            Throw New ArgumentNullException("items")
        End If
        Dim maxValue As Single = Single.MinValue
        For i As Integer = 0 To items.Count - 1
            If items(i) > maxValue Then
                maxValue = items(i)
            End If
        Next
        Return maxValue
    End Function

    Public Overloads Shared Function Max(ByVal ParamArray items() As Integer) As Integer
        If items Is Nothing Then
            Throw New ArgumentNullException("items")
        End If
        Dim maxValue As Integer = Integer.MinValue
        For i As Integer = 0 To items.Count - 1
            If items(i) > maxValue Then
                maxValue = items(i)
            End If
        Next
        Return maxValue
    End Function

    Public Overloads Shared Function Min(ByVal ParamArray items() As Double) As Double
        If items Is Nothing Then
            Throw New ArgumentNullException("items")
        End If
        ' As with Max, the starting value Double.MaxValue is returned when no items are given. The
        ' Single and Integer overloads behave the same way with their own MaxValue.
        Dim minValue As Double = Double.MaxValue
        For i As Integer = 0 To items.Count - 1
            If items(i) < minValue Then
                minValue = items(i)
            End If
        Next
        Return minValue
    End Function

    Public Overloads Shared Function Min(ByVal ParamArray items() As Single) As Single
        If items Is Nothing Then
            Throw New ArgumentNullException("items")
        End If
        Dim minValue As Single = Single.MaxValue
        For i As Integer = 0 To items.Count - 1
            If items(i) < minValue Then
                minValue = items(i)
            End If
        Next
        Return minValue
    End Function

    Public Overloads Shared Function Min(ByVal ParamArray items() As Integer) As Integer
        If items Is Nothing Then
            Throw New ArgumentNullException("items")
        End If
        Dim minValue As Integer = Integer.MaxValue
        For i As Integer = 0 To items.Count - 1
            If items(i) < minValue Then
                minValue = items(i)
            End If
        Next
        Return minValue
    End Function

#End Region

End Class
