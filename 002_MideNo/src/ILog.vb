''' <summary>
''' Declares a log sink with four message levels (error, info, status, warning), opened at a path
''' and then closed.
''' </summary>
Public Interface ILog
    Sub AddError(ByVal message As String)
    Sub AddInfo(ByVal message As String)
    Sub AddStatus(ByVal message As String)
    Sub AddWarning(ByVal message As String)
    Sub Open(ByVal path As String)
    Sub Close()
End Interface
