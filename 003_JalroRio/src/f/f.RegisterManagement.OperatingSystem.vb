' Reads country code, install date and name from Win32_OperatingSystem via Win32.GetPropertyValue.
' Each value is returned as the trimmed text of the WMI value, so InstallDate keeps the form WMI
' delivers.
Imports System.Management

Namespace f
Partial Public Class RegisterManagement

  Public Class OperatingSystem

    Shared Function CountryCode(ByVal Log As JalroRio.c.LogWriter) As String
      Dim Value As String = Win32.GetPropertyValue(e.Win32Key.Win32_OperatingSystem, "CountryCode", Log)
      Return Value
    End Function

    Shared Function InstallDate(ByVal Log As JalroRio.c.LogWriter) As String
      Dim Value As String = Win32.GetPropertyValue(e.Win32Key.Win32_OperatingSystem, "InstallDate", Log)
      Return Value
    End Function

    Shared Function Name(ByVal Log As JalroRio.c.LogWriter) As String
      Dim Value As String = Win32.GetPropertyValue(e.Win32Key.Win32_OperatingSystem, "Name", Log)
      Return Value
    End Function

  End Class

End Class
End Namespace
