''' <summary>
''' Diese Klasse stellt die Ereignis-Argumente für einen Rahmen dar.
''' </summary>
''' <remarks></remarks>
Public Class FrameEventArgs
    Inherits EventArgs
    ''' <summary>
    ''' Rahmen dessen Bereiche entweder auf Anwendung, Entfernung oder Auswahl geprüft wird.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Frame As MRectangle

    ''' <summary>
    ''' Frames from ZoomControl are in hundredths of a percent of its document area, the same
    ''' units as its Frames list.
    ''' </summary>
    Public Sub New(ByVal frame As MRectangle)
        _Frame = frame
    End Sub

    ''' <summary>
    ''' Gibt den zu überprüfenden Rahmen zurück. 
    ''' </summary>
    ''' <value>Ausgewählter Rahmen.</value>
    ''' <returns>Betroffener Rahmen.</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Frame As MRectangle
        Get
            Return _Frame
        End Get
    End Property
End Class
