' Reads processor and system identity values from WMI and falls back to a second property when the
' first comes back empty. ProcessorID tries UniqueId, then ProcessorId, on Win32_Processor. UUID
' reads Win32_ComputerSystemProduct and falls back to Caption. Each attempt is logged on its own
' by GetPropertyValue.
Imports System.Management

Namespace f
Partial Public Class RegisterManagement

  Public Class Processor

    Shared Function Name(ByVal Log As JalroRio.c.LogWriter) As String
      Dim Value As String = Win32.GetPropertyValue(e.Win32Key.Win32_Processor, "Name", Log)
      Return Value
    End Function

    Shared Function ProcessorID(ByVal Log As JalroRio.c.LogWriter) As String
      Dim Value As String = Win32.GetPropertyValue(e.Win32Key.Win32_Processor, "UniqueId", Log)
      If Value.Length = 0 Then Value = Win32.GetPropertyValue(e.Win32Key.Win32_Processor, "ProcessorId", Log)
      Return Value
    End Function

    Shared Function UUID(ByVal Log As JalroRio.c.LogWriter) As String
      Dim Value As String = Win32.GetPropertyValue(e.Win32Key.Win32_ComputerSystemProduct, "UUID", Log)
      If Value.Length = 0 Then Value = Win32.GetPropertyValue(e.Win32Key.Win32_ComputerSystemProduct, "Caption", Log)
      Return Value
    End Function


  End Class

End Class
End Namespace
