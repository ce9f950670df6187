' Reads caption, device ID and name from Win32_IDEController via Win32.GetPropertyValue. Each call
' runs its own query and keeps the first non-empty value, so with several controllers the three
' results can come from different ones.
Imports System.Management

Namespace f
Partial Public Class RegisterManagement

  Public Class IDEController

    Shared Function Caption(ByVal Log As JalroRio.c.LogWriter) As String
      Dim Value As String = Win32.GetPropertyValue(e.Win32Key.Win32_IDEController, "Caption", Log)
      Return Value
    End Function

    Shared Function DeviceID(ByVal Log As JalroRio.c.LogWriter) As String
      Dim Value As String = Win32.GetPropertyValue(e.Win32Key.Win32_IDEController, "DeviceID", Log)
      Return Value
    End Function

    Shared Function Name(ByVal Log As JalroRio.c.LogWriter) As String
      Dim Value As String = Win32.GetPropertyValue(e.Win32Key.Win32_IDEController, "Name", Log)
      Return Value
    End Function

  End Class

End Class
End Namespace
