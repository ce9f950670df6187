' Wraps a byte array that starts empty, is built from a hex string through
' f.String.Hex.ToByteArray, or is taken as given, and reports whether any bytes are present. The b
' property returns the stored array reference itself.
Namespace c
  Public Class Wert

#Region "Member"
    Private _Wert As Byte()
#End Region

#Region "Properties"
    Public ReadOnly Property Geladen As Boolean
      Get
        Return _Wert.Length > 0
      End Get
    End Property
    Public ReadOnly Property Länge As Integer
      Get
        Return _Wert.Length
      End Get
    End Property
    Public ReadOnly Property b As Byte()
      Get
        Return _Wert
      End Get
    End Property
#End Region

#Region "Constructor / Destructor"
    Public Sub New()
      _Wert = {}
    End Sub

    Public Sub New(HexString As String)
      _Wert = f.String.Hex.ToByteArray(HexString)
    End Sub

    Public Sub New(ByteArray As Byte())
      ' Stores the caller's array reference, so later changes to that array show through b.
      _Wert = ByteArray
    End Sub
#End Region

#Region "Methoden"
    ''' <summary>
    ''' Reset makes Geladen false and Länge 0.
    ''' </summary>
    Public Sub Reset()
      _Wert = {}
    End Sub

    ''' <summary>
    ''' Reports only whether bytes are loaded and never shows their contents.
    ''' </summary>
    Public Function Text() As String
      If _Wert.Length = 0 Then
        Return "(kein Wert geladen)"
      Else
        Return "(Wert geladen)"
      End If
    End Function

#End Region

  End Class
End Namespace
