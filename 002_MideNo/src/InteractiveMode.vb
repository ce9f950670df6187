''' <summary>
''' Matches SelectionMode in every name and value, and adds None at -1.
''' </summary>
Public Enum InteractiveMode
    None = -1
    ClipFrame = 0
    ClipFree = 1
    CropFrame = 2
    CropFree = 3
    GetFrame = 4
    GetPoint = 5
    Rotate = 6
    Zoom = 7
End Enum
