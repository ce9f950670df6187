''' <summary>
''' Distinguishes point from frame selections; an unassigned variable defaults to Point.
''' </summary>
Public Enum SelectionType
    Point = 0
    Frame = 1
End Enum
