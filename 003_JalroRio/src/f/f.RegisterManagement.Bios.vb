' Reads the BIOS manufacturer, serial number and SMBIOS version from Win32_BIOS through
' Win32.GetPropertyValue. That function logs each read and returns "" when the property has no
' value.
Namespace f
Partial Public Class RegisterManagement

  Public Class Bios

    Shared Function Manufacturer(ByVal Log As JalroRio.c.LogWriter) As String
      Dim Value As String = Win32.GetPropertyValue(e.Win32Key.Win32_BIOS, "Manufacturer", Log)
      Return Value
    End Function

    Shared Function SerialNumber(ByVal Log As JalroRio.c.LogWriter) As String
      Dim Value As String = Win32.GetPropertyValue(e.Win32Key.Win32_BIOS, "SerialNumber", Log)
      Return Value
    End Function
    Shared Function SMBiosVersion(ByVal Log As JalroRio.c.LogWriter) As String
      Dim Value As String = Win32.GetPropertyValue(e.Win32Key.Win32_BIOS, "SMBIOSBIOSVersion", Log)
      Return Value
    End Function

  End Class
End Class
End Namespace
