' Helpers that dispose an object, release it if it is a COM object and clear the caller's
' reference, and that map loose values to Boolean.
Namespace f
Public Class [Object]

    Public Shared Sub Release(Of T)(ByRef Objekt As T)
        If Objekt Is Nothing Then Exit Sub
        If TypeOf Objekt Is IDisposable Then CType(Objekt, IDisposable).Dispose()
        If Runtime.InteropServices.Marshal.IsComObject(Objekt) Then Runtime.InteropServices.Marshal.ReleaseComObject(Objekt)
        Objekt = Nothing
    End Sub

    ''' <summary>PowerShell-Variablen habe keinen Booleschen Typ, statt True oder False bekommt man "0" zurück</summary>
    Public Shared Function ToBoolean(ByVal value As Object) As Boolean
        If value Is Nothing = True Then Return False
        Dim v As Boolean = False
        ' Only "0", "" or "false" in any casing give False, so "no" or "1" give True.
        If value.ToString <> "0" AndAlso value.ToString <> "" AndAlso value.ToString.ToLower <> "false" Then v = True
        Return v
    End Function

End Class
End Namespace
