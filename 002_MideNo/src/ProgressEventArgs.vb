Imports Leadtools
Imports Leadtools.WinForms
Imports Leadtools.ImageProcessing
Imports Leadtools.ImageProcessing.Color
Imports Leadtools.ImageProcessing.Effects
Imports Leadtools.Drawing

''' <summary>
''' Progress is fixed when the instance is created, while Cancel can still be changed by the
''' handlers that receive it.
''' </summary>
Public Class ProgressEventArgs

    Inherits EventArgs

    ' Every object with an event should provide a custom event args
    ' class to accept event-specific data. This class is used to
    ' cancel or continue an operation and to report progress.

    Public Sub New(ByVal cancel As Boolean, ByVal progress As Integer)
        _Cancel = cancel
        _Progress = progress
    End Sub

    Private _Cancel As Boolean
    ''' <summary>
    ''' Writable so that a handler can set it to True after construction.
    ''' </summary>
    Public Property Cancel() As Boolean

        Get
            Return _Cancel
        End Get

        Set(ByVal Value As Boolean)
            _Cancel = Value
        End Set

    End Property

    Private _Progress As Integer
    ''' <summary>
    ''' Read-only, so a handler can change only Cancel and never the reported value.
    ''' </summary>
    Public ReadOnly Property Progress() As Integer

        Get
            Return _Progress
        End Get

    End Property

End Class
