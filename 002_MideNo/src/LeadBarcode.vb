' Holds one BarcodeEngine for the whole process, created on the first read of the BarcodeEngine
' property and returned on every later read.
Imports Leadtools
Imports Leadtools.Forms
Imports Leadtools.Codecs

Public NotInheritable Class LeadBarcode

    Private Shared _BarcodeEngine As Barcode.BarcodeEngine = Nothing

    Private Sub New()
    End Sub

    Public Shared ReadOnly Property BarcodeEngine() As Barcode.BarcodeEngine
        Get
            If _BarcodeEngine Is Nothing Then
                _BarcodeEngine = New Barcode.BarcodeEngine()
            End If
            Return _BarcodeEngine
        End Get
    End Property

End Class
