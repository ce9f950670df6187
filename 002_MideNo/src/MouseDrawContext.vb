Imports System.Windows.Forms
Imports System.Runtime.CompilerServices
Imports System.Drawing
Imports Leadtools.WinForms

''' <summary>
''' Transparentes Overlay über einem Bild-Control.
''' </summary>
Public Class MouseDrawContext : Inherits Form

    ' Constants
    Private Const WS_EX_TRANSPARENT As Integer = &H20
    ''' <summary>
    ''' The extended style is ORed onto the base styles rather than replacing them. Together with
    ''' the layered style that Opacity and TransparencyKey bring, it lets mouse input fall through
    ''' to the viewer below.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or WS_EX_TRANSPARENT
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Showing the overlay must not take the focus away from the parent form.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True
        End Get
    End Property

    ' Members
    Private _ParentControl As RasterImageViewer = Nothing
    Private _ParentForm As Form = Nothing
    ' Layered windows (TransparencyKey, click-through) exist only on Windows; elsewhere (Mono on X11)
    ' the overlay would cover the viewer in opaque Silver and take its clicks, so it stays hidden
    ' and the selection is painted onto the viewer itself.
    Private Shared ReadOnly _Layered As Boolean = Environment.OSVersion.Platform = PlatformID.Win32NT

    ''' <summary>
    ''' Repaints the overlay, or the viewer where there is no overlay.
    ''' </summary>
    Public Shadows Sub Invalidate()
        If _Layered OrElse _ParentControl Is Nothing Then MyBase.Invalidate() Else _ParentControl.Invalidate()
    End Sub

    ''' <summary>
    ''' Konstruktor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' Silver is both the back color and the transparency key, so unpainted areas are
        ' see-through. Anything drawn in exactly Silver vanishes too.
        Dim transparentColor = Color.Silver
        FormBorderStyle = FormBorderStyle.None
        BackColor = transparentColor
        TransparencyKey = transparentColor
        ' Everything that is drawn appears at half strength over the image.
        Opacity = 0.5
        MaximizeBox = False
        MinimizeBox = False
        ControlBox = False
        ShowInTaskbar = False
        SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
        DoubleBuffered = True
    End Sub

    ''' <summary>
    ''' Diese Methode setzt das Elternformular, auf welchem das Overlay
    ''' angezeigt werden soll und bindet alle Eigenschaften richtig aneinander.
    ''' </summary>
    ''' <param name="parentControl">Das Bild-Control, über welchem angezeigt werden soll.</param>
    Public Sub Bind(parentControl As RasterImageViewer)
        If parentControl Is Nothing Then Throw New ArgumentNullException("parentControl")
        ' Das Control und sein Formular merken
        _ParentControl = parentControl
        ' FindForm returns Nothing while the viewer is not yet on a form, and the AddHandler calls
        ' below then fail. Bind must therefore run after the viewer has been placed. Each further
        ' call adds the handlers again, and they are never removed.
        _ParentForm = _ParentControl.FindForm()
        ' Event-Handler anmelden
        AddHandler _ParentForm.SizeChanged, AddressOf ParentForm_SizeChanged
        AddHandler _ParentForm.LocationChanged, AddressOf ParentForm_LocationChanged
        ' Shown is raised only on the form's first display, so the overlay appears together with
        ' its parent.
        AddHandler _ParentForm.Shown, AddressOf ParentForm_Shown
        If Not _Layered Then AddHandler _ParentControl.Paint, Sub(sender, e) OnPaint(e)
        ' Das Elternformular als "Besitzer" des Overlays setzen - das soll sicherstellen,
        ' dass das Overlay immer über dem Elternformular angezeigt wird.
        Owner = _ParentForm
    End Sub

    ''' <summary>
    ''' Wird ausgeführt, wenn sich die Größe des Elternformulars verändert.
    ''' </summary>
    ''' <param name="sender">Event-Sender.</param>
    ''' <param name="e">Event-Argumente.</param>
    Private Sub ParentForm_SizeChanged(sender As Object, e As EventArgs)
        ' Ran an die aktuelle Größe des Bild-Controls
        Size = _ParentControl.Size
        Location = _ParentControl.PointToScreen(Point.Empty)
    End Sub

    ''' <summary>
    ''' Wird ausgeführt, wenn sich die Position des Elternformulars verändert.
    ''' </summary>
    ''' <param name="sender">Event-Sender.</param>
    ''' <param name="e">Event-Argumente.</param>
    Private Sub ParentForm_LocationChanged(sender As Object, e As EventArgs)
        ' Ran an die Position des Bild-Controls anpassen
        Location = _ParentControl.PointToScreen(Point.Empty)
    End Sub

    ''' <summary>
    ''' Wird ausgeführt, wenn das Elternformular angezeigt wird.
    ''' </summary>
    ''' <param name="sender">Event-Sender.</param>
    ''' <param name="e">Event-Argumente.</param>
    Private Sub ParentForm_Shown(sender As Object, e As EventArgs)
        ' Overlay anzeigen, falls es versteckt war
        Me.Visible = _Layered
        ' Client origin of the viewer in screen coordinates, because the overlay is a top-level
        ' window. For example, a viewer at (10,40) in a form whose client area starts at (200,130)
        ' gives (210,170).
        Location = _ParentControl.PointToScreen(Point.Empty)
        Size = _ParentControl.Size
    End Sub

End Class
