' Reads identifying values of the first fixed hard disk from Win32_DiskDrive. Each function gets
' the whole collection from Win32.GetPropertyCollection and walks the drives in enumeration order.
' For each drive it first looks for a MediaType starting with "Fixed hard disk media", and only
' then for the wanted property. The loop stops at the first drive that yields a non-empty value.
' The collection is then passed to [Object].Release, and "" is returned when no fixed drive
' supplies one.
Imports System.Management

Namespace f
Partial Public Class RegisterManagement

  Public Class Diskdrive

    Shared Function Caption(ByVal Log As JalroRio.c.LogWriter) As String
      Dim oDiskDriveCollection As ManagementObjectCollection = Win32.GetPropertyCollection(e.Win32Key.Win32_DiskDrive)
      Dim MediaType As Boolean = False
      Dim RetVal As String = ""
      For Each oObject As ManagementObject In oDiskDriveCollection
        ' The flag is reset for each drive, so an earlier fixed drive does not make a later
        ' removable one qualify.
        MediaType = False
        For Each oPropertyData As PropertyData In oObject.Properties
          ' The match is a case-sensitive prefix test on the text WMI returns; drives whose
          ' MediaType is missing or different are skipped entirely.
          If Not oPropertyData.Value Is Nothing AndAlso oPropertyData.Name = "MediaType" AndAlso oPropertyData.Value.ToString.StartsWith("Fixed hard disk media") Then
            MediaType = True
            Exit For
          End If
        Next
        If MediaType Then
          For Each oPropertyData As PropertyData In oObject.Properties
            If Not oPropertyData.Value Is Nothing AndAlso oPropertyData.Name = "Caption" Then
              ' Trimming can leave "", in which case the check below lets the search go on to the
              ' next fixed drive.
              RetVal = oPropertyData.Value.ToString.Trim
              If Log IsNot Nothing Then Log.Add("PropertyValue wurde ausgelesen. Key = DiskDrive, Name = Caption, Value = " & RetVal)
              Exit For
            End If
          Next
        End If
        ' Stopping here ties the result to the first qualifying drive.
        If RetVal.Length > 0 Then Exit For
      Next
      [Object].Release(oDiskDriveCollection)
      Return RetVal
    End Function


    Shared Function DeviceID(ByVal Log As JalroRio.c.LogWriter) As String
      Dim oDiskDriveCollection As ManagementObjectCollection = Win32.GetPropertyCollection(e.Win32Key.Win32_DiskDrive)
      Dim MediaType As Boolean = False
      Dim RetVal As String = ""
      For Each oObject As ManagementObject In oDiskDriveCollection
        MediaType = False
        For Each oPropertyData As PropertyData In oObject.Properties
          If Not oPropertyData.Value Is Nothing AndAlso oPropertyData.Name = "MediaType" AndAlso oPropertyData.Value.ToString.StartsWith("Fixed hard disk media") Then
            MediaType = True
            Exit For
          End If
        Next
        If MediaType Then
          For Each oPropertyData As PropertyData In oObject.Properties
            ' Same search as Caption, except that the DeviceID property of the first fixed drive
            ' is taken.
            If Not oPropertyData.Value Is Nothing AndAlso oPropertyData.Name = "DeviceID" Then
              RetVal = oPropertyData.Value.ToString.Trim
              If Log IsNot Nothing Then Log.Add("PropertyValue wurde ausgelesen. Key = DiskDrive, Name = DeviceID, Value = " & RetVal)
              Exit For
            End If
          Next
        End If
        If RetVal.Length > 0 Then Exit For
      Next
      [Object].Release(oDiskDriveCollection)
      Return RetVal
    End Function

    Shared Function Signature(ByVal Log As JalroRio.c.LogWriter) As String
      Dim oDiskDriveCollection As ManagementObjectCollection = Win32.GetPropertyCollection(e.Win32Key.Win32_DiskDrive)
      Dim MediaType As Boolean = False
      Dim RetVal As String = ""
      For Each oObject As ManagementObject In oDiskDriveCollection
        MediaType = False
        For Each oPropertyData As PropertyData In oObject.Properties
          If Not oPropertyData.Value Is Nothing AndAlso oPropertyData.Name = "MediaType" AndAlso oPropertyData.Value.ToString.StartsWith("Fixed hard disk media") Then
            MediaType = True
            Exit For
          End If
        Next
        If MediaType Then
          For Each oPropertyData As PropertyData In oObject.Properties
            ' This function reads the SerialNumber property, skips empty strings, and logs the
            ' value under the name Signature. A value of only spaces still trims to "" and lets
            ' the search continue.
            If Not oPropertyData.Value Is Nothing AndAlso oPropertyData.Name = "SerialNumber" AndAlso oPropertyData.Value.ToString.Length > 0 Then
              RetVal = oPropertyData.Value.ToString.Trim
              If Log IsNot Nothing Then Log.Add("PropertyValue wurde ausgelesen. Key = DiskDrive, Name = Signature, Value = " & RetVal)
              Exit For
            End If
          Next
        End If
        If RetVal.Length > 0 Then Exit For
      Next
      [Object].Release(oDiskDriveCollection)
      Return RetVal
    End Function


  End Class

End Class
End Namespace
