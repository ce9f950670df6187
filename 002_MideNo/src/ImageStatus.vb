''' <summary>
''' Orders image states Undefined (zero, the enum default), Pending, Loading and Ready.
''' </summary>
Public Enum ImageStatus
    Undefined = 0
    Pending = 1
    Loading = 2
    Ready = 3
End Enum
