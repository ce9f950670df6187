''' <summary>
''' Carries the zoom value exactly as passed, with no range check, so zero or negative values reach
''' handlers unchanged.
''' </summary>
Public Class ZoomEventArgs : Inherits EventArgs
    ' Members
    Private _ZoomValue As Double

    ''' <summary>
    ''' Initialisiert eine neue Instanz der <see cref='ZoomEventArgs'/> Klasse.
    ''' </summary>
    ''' <param name="zoomValue">Aktueller Zoomwert.</param>
    Public Sub New(zoomValue As Double)
        _ZoomValue = zoomValue
    End Sub

    ''' <summary>
    ''' Ruft den Zoomwert ab.
    ''' </summary>
    Public ReadOnly Property ZoomValue As Double
        Get
            Return _ZoomValue
        End Get
    End Property

End Class
