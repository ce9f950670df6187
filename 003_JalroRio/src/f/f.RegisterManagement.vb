' Queries WMI with "SELECT * FROM" followed by the Win32Key member name, in three forms: a text
' dump of all non-null properties, the raw object collection, or the first non-empty value of one
' property. The other RegisterManagement classes build on the last two.
Imports System.Management

Namespace f
Partial Public Class RegisterManagement

  Public Class Win32

    Shared Function GetProperties(ByVal Win32Key As e.Win32Key) As List(Of String)
      ' This query uses the searcher's default scope, while the other two functions name
      ' root\cimv2 on the local machine explicitly.
      Dim Value As New SelectQuery("SELECT * FROM " & Win32Key.ToString)
      Dim Suche As New ManagementObjectSearcher(Value)
      Dim RetVal As New List(Of String)
      Dim oObject As ManagementObject
      Dim oProperty As PropertyData
      For Each oObject In Suche.Get
        For Each oProperty In oObject.Properties
          If oProperty.Value IsNot Nothing Then
            ' Each non-null property of every returned object adds two lines, "Name:  x" followed
            ' by "Value: y".
            RetVal.Add("Name:  " & oProperty.Name)
            RetVal.Add("Value: " & oProperty.Value.ToString)
          End If
        Next
      Next
      Value = Nothing
      [Object].Release(Suche)
      Return RetVal
    End Function

    Shared Function GetPropertyCollection(ByVal Win32Key As e.Win32Key) As ManagementObjectCollection
      Dim Value As New SelectQuery("SELECT * FROM " & Win32Key.ToString)
      Dim Scope As New Management.ManagementScope("\\" & Environment.MachineName & "\root\cimv2")
      Dim Suche As New ManagementObjectSearcher(Scope, Value)
      ' The collection is returned unreleased; the Diskdrive functions pass it to [Object].Release
      ' after use.
      Dim RetVal As ManagementObjectCollection = Suche.Get
      Return RetVal
    End Function

    Shared Function GetPropertyValue(ByVal Win32Key As e.Win32Key, ByVal PropertyName As String, ByVal Log As JalroRio.c.LogWriter) As String
      Dim Value As New SelectQuery("SELECT * FROM " & Win32Key.ToString)
      Dim Scope As New Management.ManagementScope("\\" & Environment.MachineName & "\root\cimv2")
      Dim Suche As New ManagementObjectSearcher(Scope, Value)
      Dim RetVal As String = ""
      Dim MO As ManagementObject
      Dim MP As PropertyData
      For Each MO In Suche.Get
        For Each MP In MO.Properties
          ' The RetVal.Length = 0 test keeps the first non-empty match across all objects; a value
          ' that trims to "" lets a later object supply one. The loops always run to the end.
          If Not MP.Value Is Nothing AndAlso RetVal.Length = 0 AndAlso MP.Name = PropertyName Then
            RetVal = MP.Value.ToString.Trim
          End If
        Next
      Next
      Value = Nothing
      Scope = Nothing
      [Object].Release(Suche)
      ' The log line is written even when nothing was found, and then shows an empty Value.
      If Log IsNot Nothing Then Log.Add("PropertyValue wurde ausgelesen. Key = " & Win32Key.ToString & ", Name = " & PropertyName & ", Value = " & RetVal)
      Return RetVal
    End Function

  End Class
End Class
End Namespace
