'''<summary>
''' Bündelt die Optionen zum Speichern von Bildern.
'''</summary>
Public Class ImageSaveOptions

#Region "CopyFrom"
    '''<summary>
    ''' Kopiert alle Eigenschaften eines vorhandenen <see cref="ImageSaveOptions" />-Objekts.
    '''</summary>
    Public Sub CopyFrom(ByVal toCopy As ImageSaveOptions)
        If toCopy Is Nothing Then Throw New ArgumentNullException("toCopy")
        ' Quality is the only setting, so copying that one field copies the whole object.
        Me._Quality = toCopy._Quality
    End Sub
#End Region

#Region "QualityFactor"
    '''<summary>
    ''' Ermittelt den Quality Factor des JPEG2000-Algorithmus in Abhängigkeit von der Bildqualität.
    '''</summary>
    Public Shared Function CalcQualityFactor(quality As Integer) As Integer
        Dim lowerLimit As Integer = 2
        Dim upperLimit As Integer = 255

        ' Maps quality onto the range 2 to 255 in reverse, so higher quality gives a lower factor.
        ' For example, 100 gives percent 0 and factor 2, 0 gives 255, and 50 gives 2 + CInt(126.5)
        ' = 128, since CInt rounds halves to the even number 126. The input is not clamped, so
        ' values outside 0 to 100 give factors outside 2 to 255.
        Dim percent As Double = 1.0 - (quality / 100.0)
        Return lowerLimit + CInt((upperLimit - lowerLimit) * percent)
    End Function
#End Region

#Region "Properties"

    Private _Quality As Integer = 100

    <ComponentModel.Description("Die Qualität beim Speichern des Bildes (in %)." & vbLf & "100% = keine Komprimierung, 0% = maximale Komprimierung.")>
    <ComponentModel.Category("Komprimierung")>
    Public Property Quality() As Integer
        Get
            Return Me._Quality
        End Get
        Set(value As Integer)
            ' Both ends are inclusive: 0 and 100 are accepted, while -1 and 101 throw.
            If value < 0 Or value > 100 Then Throw New ArgumentOutOfRangeException("Quality", "Der Wert für die Qualität eines zu speichernden Bildes muss folgender Bedingung genügen: q e [1, 100]")
            Me._Quality = value
        End Set
    End Property

    <ComponentModel.Browsable(False)>
    Public ReadOnly Property QualityFactor() As Integer
        Get
            ' The factor is recomputed on every read, so it always follows the current Quality.
            Return CalcQualityFactor(Me._Quality)
        End Get
    End Property

#End Region

End Class
