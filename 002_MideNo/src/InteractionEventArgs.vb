''' <summary>
''' Event data for an interaction result. Both values are fixed in the constructor and only readable
''' afterwards, so no handler can change what later handlers of the same event see.
''' </summary>
Public Class InteractionEventArgs : Inherits EventArgs

#Region "Attributes"

    ' Backing field
    Private _InteractiveMode As InteractiveMode
    Private _InteractiveResult As Integer

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Initialisiert eine neue Instanz der <see cref='InteractionEventArgs'/> Klasse.
    ''' </summary>
    ''' <param name="interactiveMode">Aktueller Interaktionsmodus.</param>
    ''' <param name="interactiveResult">Ergebniszahl.</param>
    Public Sub New(interactiveMode As InteractiveMode, interactiveResult As Integer)
        ' Übernehme die Parameter
        _InteractiveMode = interactiveMode
        ' The result number is stored unchecked, so any integer, including zero or negative,
        ' reaches the handlers as given.
        _InteractiveResult = interactiveResult
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Ruft den Interaktionsmodus ab.
    ''' </summary>
    Public ReadOnly Property InteractiveMode As InteractiveMode
        Get
            Return _InteractiveMode
        End Get
    End Property

    ''' <summary>
    ''' Ruft die Ergebniszahl ab.
    ''' </summary>
    Public ReadOnly Property InteractiveResult As Integer
        Get
            Return _InteractiveResult
        End Get
    End Property

#End Region

End Class
