''' <summary>
''' Eight modes numbered 0 to 7; an unassigned variable defaults to ClipFrame.
''' </summary>
Public Enum SelectionMode
    ClipFrame = 0
    ClipFree = 1
    CropFrame = 2
    CropFree = 3
    GetFrame = 4
    GetPoint = 5
    Rotate = 6
    Zoom = 7
End Enum
