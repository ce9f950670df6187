Option Strict On
Option Explicit On


''' <summary>
''' ZoomControl basiert auf den Koordinaten der Eingangsbedingungen.
''' </summary>
''' <remarks></remarks>
Partial Public Class ZoomControl
#Region " Events "
    ''' <summary>
    ''' Event zeigt an, ob ein Bereich selektiert wurde.
    ''' </summary>
    ''' <remarks></remarks>
    Public Event BlankAreaSelected As EventHandler(Of EventArgs)
    ''' <summary>
    ''' Event zeigt an, ob ein Rahmen ausgewählt und hinzugefügt wurde.
    ''' </summary>
    ''' <remarks></remarks>
    Public Event FrameAdded As EventHandler(Of FrameEventArgs)
    ''' <summary>
    ''' Event zeigt an, ob ein Rahmen welcher selektiert wurde, gelöscht wurde.
    ''' </summary>
    ''' <remarks></remarks>
    Public Event FrameDeleted As EventHandler(Of FrameEventArgs)
    ''' <summary>
    ''' Event zeigt an, ob ein Rahmenbereich selektiert wurde.
    ''' </summary>
    ''' <remarks></remarks>
    Public Event FrameSelected As EventHandler(Of FrameEventArgs)
#End Region

#Region " Fields "
    ''' <summary>
    ''' Zeigt an, ob sich der Zeiger innerhalb des Bereichs befindet.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Activated As Boolean = False
    ''' <summary>
    ''' Typ des Zeigers welcher bearbeitet wird.
    ''' </summary>
    ''' <remarks></remarks>
    Private _SelectionType As SelectionType = SelectionType.Point
    ''' <summary>
    ''' Fadenkreuz mit Kreis in der Mitte.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Cursor As Cursor = Nothing
    ''' <summary>
    ''' Liste der erstellten Rahmen.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Frames As List(Of MRectangle) = Nothing
    ''' <summary>
    ''' Zeigt einen oder mehrere Rahmen gleichzeitig an.
    ''' </summary>
    ''' <remarks></remarks>
    Private _MultipleFrames As Boolean = True
    ''' <summary>
    ''' Position des Zeigers nachdem die Maustaste heruntergedrückt wurd.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Pos1 As New MPoint
    ''' <summary>
    ''' Jetzige Position des Zeigers.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Pos2 As New MPoint
    ''' <summary>
    ''' Koordinaten des Zeigers
    ''' </summary>
    ''' <remarks></remarks>
    Private _PosMouse As New MPoint
    ''' <summary>
    ''' Zustand des Ziehens.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Dragging As Boolean = False
    ''' <summary>
    ''' Zeigt an, ob das Ziehen per Rechtsklick abgebrochen wurde.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Cancelled As Boolean = False
#End Region

#Region " Methods "
    ''' <summary>
    ''' Erstellt einen neuen Zoom Control.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()

        ' Stelle fest welches Bild als Zeiger benutzt werden soll.
        _Cursor = New Cursor(My.Resources.imgCursor.GetHicon)

        ' Stelle eine Liste mit erstellten Rahmen auf.
        _Frames = New List(Of MRectangle)
    End Sub
#End Region

#Region " Properties "

    ''' <summary>
    ''' Liefert eine Liste mit erstellten Frames.
    ''' </summary>
    ''' <value>Ausgewählte Frames.</value>
    ''' <returns>Liefert eine Liste mit allen erstellten Rahmen.</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Frames As IList(Of MRectangle)
        Get
            ' Returns the internal list itself, not a copy. Changes made through it raise no
            ' events and appear on the next repaint. Entries are in hundredths of a percent
            ' (0..10000) of DocumentRect, not in pixels.
            Return _Frames
        End Get
    End Property

    ''' <summary>
    ''' Mit dieser Eigenschaft wird es festgelegt wieviele Rahmen gleichzeitig angezeigt werden dürfen.
    ''' Wenn ein Rahmen vorhanden ist und ein neuer Rahmen hinzugefügt wird, wird der vorherige gelöscht.
    ''' </summary>
    ''' <value>Anzahl der erstellten Rahmen.</value>
    ''' <returns>Zustand vom Anzeigen aller Rahmen.</returns>
    ''' <remarks></remarks>
    Public Property MultipleFrames As Boolean
        Get
            Return _MultipleFrames
        End Get
        Set(ByVal value As Boolean)
            _MultipleFrames = value

            ' Switching to False drops every frame without raising FrameDeleted. Switching to
            ' True removes nothing.
            If _MultipleFrames = False Then
                ' Überprüfe ob Rahmen erstellt wurden.
                If _Frames.Count > 0 Then
                    ' Lösche alte Rahmen.
                    _Frames.Clear()

                    ' Ändere Zeichenbereich und erstelle neu.
                    Invalidate()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Liefert das Rechteck für den Zeichnungsbereich.
    ''' Die Koordinaten werden mit denen vom Fenster angepasst.
    ''' </summary>
    ''' <value>Legt das Rechteck für den Zeichnungsbereich fest.</value>
    ''' <returns>Liefert das Rechteck für den Zeichnungsbereich zurück. Werte in pt.</returns>
    ''' <remarks></remarks>
    Private ReadOnly Property DocumentRect As MRectangle
        Get
            ' A 32 px margin on each side. Example: a client width of 447 gives a document
            ' width of 447 - 64 = 383. A client narrower than 64 px gives a width of zero or
            ' less, which ToPercent and the readout divide by.
            Dim border As Integer = 32

            ' Recomputed on every access, so stored percentages map onto the new area after a
            ' resize.
            Return New MRectangle(border, border, ClientRectangle.Width - 2 * border, ClientRectangle.Height - 2 * border)
        End Get
    End Property
#End Region

#Region " Event Handler "

    ''' <summary>
    ''' Falls eine Betriebssystem-Maustaste im Formular heruntergedrückt und vorher kein Bereich oder Punkt erstellt wurden,
    ''' so markiere den Ausgangspunkt und stellt den Zeiger als Punkt fest.
    ''' Bei Rechtsklick wird das ziehen von links nach rechts abgebrochen.
    ''' </summary>
    ''' <param name="Sender">Maus-Ereignis, die dieser Prozedur übergeben wird.</param>
    ''' <param name="e">Zeiger als Punkt.</param>
    ''' <remarks></remarks>
    Private Sub ucZoomControl_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Bereich ist nicht aktiv.
        If Not _Activated Then
            ' Presses before MouseEnter are ignored, so no drag can start outside the active
            ' state.
            Return
        End If

        ' Abfrage welche Taste betätigt wurde.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Setze den Ausgangspunkt fest und stelle den Zeiger als Punkt fest.
            _Pos1.X = e.X
            ' Both points start at the press, so a release without movement has zero extent
            ' and counts as a Point.
            _Pos1.Y = e.Y
            _Pos2.X = e.X
            _Pos2.Y = e.Y
            _SelectionType = SelectionType.Point

            ' Stelle den Status fest ob gezogen wird.
            _Dragging = True

        ElseIf (e.Button And System.Windows.Forms.MouseButtons.Right) = System.Windows.Forms.MouseButtons.Right Then
            ' Mono reports every held button with the press, so Right is tested as a flag.
            ' Stelle fest ob das überhaupt der Fall ist.
            If _Dragging Then
                ' Vorgang abbrechen.
                _Dragging = False
                _Cancelled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Falls Maus im Bereich eintritt, wird das entsprechende Formular mit dem Zoom Control aktiviert.
    ''' </summary>
    ''' <param name="Sender">Ereignis zum Aktivieren.</param>
    ''' <param name="e">Elternklassen-Ereignisargument.</param>
    ''' <remarks></remarks>
    Private Sub ucZoomControl_MouseEnter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' Ändere den Bereich.
        _Activated = True

        ' Setze den Zeiger als Fadenkreuz mit Kreis.
        Cursor = _Cursor

        ' Ändere den Zeichenbereich.
        Invalidate()
    End Sub

    ''' <summary>
    ''' Falls Maus im Bereich verlässt, wird das entsprechende Formular mit dem Zoom Control wieder deaktiviert.
    ''' </summary>
    ''' <param name="Sender">Ereignis zum Deaktivieren.</param>
    ''' <param name="e">Elternklassen-Ereignisargument</param>
    ''' <remarks></remarks>
    Private Sub ucZoomControl_MouseLeave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' Ändere den Bereich.
        _Activated = False

        ' Setze den Standard-Zeiger.
        Cursor = Cursors.Default

        ' Ändere den Zeichenbereich.
        Invalidate()
    End Sub

    ''' <summary>
    ''' Beim Bewegen wird der aktuelle Zeiger aufgezeichnet, gefestigt und als Linie gezeichnet.
    ''' Falls der Zeiger verändert wurde, wird überprüft um welches Element bzw. Form es sich handelt. 
    ''' Dabei ist es ersichtlich wie viel der Zeiger sich bewegt hat. Der letzte Punkt wird als Endpunkt angesehen.
    ''' Vermieden wird das der Zeiger außerhalb des Zeichnungsbereichs gelangt. Dies erfolgt da die Linienkoordinaten nicht angepasst werden.
    ''' </summary>
    ''' <param name="Sender">Bewegung der Maus.</param>
    ''' <param name="e">Zeiger als Rechteck.</param>
    ''' <remarks></remarks>
    Private Sub ucZoomControl_MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Bewegungskoordinate festhalten.
        _PosMouse.X = e.X
        ' Tracked even when not dragging, because the crosshair, the percentage readout and
        ' the hover highlight in Paint use it. Unlike _Pos2, it is not clamped to the client
        ' area.
        _PosMouse.Y = e.Y

        ' Ändere das Erstellen einer Aufzeichnung falls die Maus gezogen wird.
        If _Dragging Then
            ' Ändere Zeiger in X-Koordinate der Linie.
            _Pos2.X = Math.Min(Math.Max(0, e.Location.X), ClientSize.Width)

            ' Ändere Zeiger in Y-Koordinate der Linie.
            _Pos2.Y = Math.Min(Math.Max(0, e.Location.Y), ClientSize.Height)

            ' Anschließend wird festgestellt ob ein Punkt oder ein Bereich beim Ziehen definiert wird.

            ' Absolutwert der Differenz beider Punkte in Richtung X.
            Dim DeltaX As Integer = Math.Abs(_Pos1.X - _Pos2.X)

            ' Absolutwert der Differenz beider Punkte in Richtung Y.
            Dim DeltaY As Integer = Math.Abs(_Pos1.Y - _Pos2.Y)

            ' Stelle fest ob der Betrag dieser Berechnung höchstens 20 ist.
            Dim Betrag As Double = Math.Sqrt(Math.Pow(DeltaX, 2) + Math.Pow(DeltaY, 2))
            ' Up to 20 px from the press (Euclidean) counts as a click. Example: 12 px across
            ' and 16 px down gives exactly 20, which is still a Point. The type is re-decided
            ' on every move, so moving back within 20 px turns a frame into a point again.
            If Betrag <= 20 Then
                _SelectionType = SelectionType.Point
            Else
                _SelectionType = SelectionType.Frame
            End If
        End If

        ' Ändere den Zeichenbereich.
        Invalidate()
    End Sub

    ''' <summary>
    ''' Speichert die Auswahl in das Programm.
    ''' </summary>
    ''' <param name="Sender">Ereignis bei Freigabe der Maus-Taste.</param>
    ''' <param name="e">Ereignis bei Freigabe der Maus-Taste.</param>
    ''' <remarks></remarks>
    Private Sub ucZoomControl_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Status ist aktiv?
        If _Dragging Then
            ' Feststellen des Typs der Auswahl.
            Select Case _SelectionType
                ' Wenn ein Punkt ausgwählt wurde.
                Case SelectionType.Point
                    ' Feststellen ob ein Rahmen vorhanden ist.
                    Dim Contains As Boolean = False
                    ' Searched from the end, so where frames overlap the most recently added
                    ' one is chosen, and at most one FrameSelected is raised.
                    For i As Integer = _Frames.Count - 1 To 0 Step -1
                        ' Stelle fest ob sich die Maus-Koordinaten innerhalb dieses aufgezeichneten Bereichs befindet.
                        If LocationInFrame(New MPoint(e.Location), _Frames(i)) Then
                            ' Interaktion mit anderen Klassen.
                            RaiseEvent FrameSelected(Me, New FrameEventArgs(_Frames(i)))
                            Contains = True
                            Exit For
                        End If
                    Next

                    ' Falls entweder lauter freie Bereiche vorhanden sind oder keine Rahmen erstellt wurden.
                    If Not Contains Then
                        ' Verursache Aufruf des Ereignis-Handlers der die Rahmen im Bereich deaktiviert.
                        RaiseEvent BlankAreaSelected(Me, New EventArgs)
                    End If

                    ' Wenn durch einen Zeiger als Punkt ein Bereich ausgewählt wurde.
                Case SelectionType.Frame
                    ' Stelle den ausgewählten Bereich fest.
                    DoSelection()
            End Select

            ' Stelle fest, dass nicht gezogen wird.
            _Dragging = False

        ElseIf _Cancelled Then
            ' Releases that end a cancelled drag leave the frames alone.
            If Control.MouseButtons = System.Windows.Forms.MouseButtons.None Then
                _Cancelled = False
            End If

        ElseIf _Frames.Count > 0 Then
            ' Reached on a release while not dragging, for example a right-click.
            Dim Contains As Boolean = False
            For i As Integer = _Frames.Count - 1 To 0 Step -1
                If LocationInFrame(New MPoint(e.Location), _Frames(i)) Then
                    ' Interaktion mit anderen Klassen.
                    RaiseEvent FrameDeleted(Me, New FrameEventArgs(_Frames(i)))
                    ' The event is raised before the removal, so handlers still find the frame
                    ' in Frames.
                    _Frames.RemoveAt(i)
                    Contains = True
                    Exit For
                End If
            Next

            ' Falls entweder lauter freie Bereiche vorhanden sind oder keine Rahmen erstellt wurden.
            If Not Contains Then
                ' Entferne letzten Rahmen.
                RaiseEvent FrameDeleted(Me, New FrameEventArgs(_Frames(_Frames.Count - 1)))
                _Frames.RemoveAt(_Frames.Count - 1)
            End If
        End If

        ' Ändere den Zeichenbereich.
        Invalidate()
    End Sub

    ''' <summary>
    ''' Zeichnet den Zeichnungsbereich und den Zeiger als Linie mit einem kleinen Kreis in der Mitte und
    ''' abhängig vom Typ des Zeigers als Punkt.
    ''' Punkte aus aus der Klasse MPoint können nur ganze X- und Y-Koordinaten haben.
    ''' Das wird durch das Zeichnen als Absolutkoordinaten eingehend.
    ''' </summary>
    ''' <param name="sender">Kann der Auslöser und alle Objekte beschreiben.</param>
    ''' <param name="e">Dieser Parameter wird Ihr Grafikobjekt enthalten.</param>
    ''' <remarks></remarks>
    Private Sub ucZoomControl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Bereich für das Zeichnen der Rahmen und der eigentlichen Bereich entspricht unterschiedliche Werte.
        Dim frameRect As MRectangle = DocumentRect

        ' Bereich anzeigen auf welchen bearbeitet werden kann.
        e.Graphics.DrawRectangle(Pens.Red, frameRect.ToRectangle)

        ' Zeichne alle Rahmen.
        For i As Integer = _Frames.Count - 1 To 0 Step -1
            ' Aktueller Rahmen.
            Dim rChecked As MRectangle = _Frames(i)

            ' Ob sich der Zeiger innerhalb eines *aktiven Bereichs* bzw. *eines Rahmens* befindet.
            If _Activated AndAlso Not _Dragging AndAlso LocationInFrame(_PosMouse, rChecked) Then
                ' Formatieren (Länge & Breite ändert sich nicht beim Formatieren).
                rChecked = FromPercent(rChecked, frameRect)

                ' Zeichne einen blauen Rahmen.
                e.Graphics.FillRectangle(DrawingTools.SolidBrushBlue, rChecked.ToRectangle)
                ' Each frame is tested on its own, so several overlapping frames under the
                ' pointer are all drawn blue.
                e.Graphics.DrawRectangle(DrawingTools.PenBlue, rChecked.ToRectangle)

            Else
                ' Formatieren (Länge & Breite ändert sich nicht beim Formatieren).
                rChecked = FromPercent(rChecked, frameRect)

                ' Rahmen innerhalb des Bereichs zu zeichnen.
                e.Graphics.FillRectangle(DrawingTools.SolidBrushGreen, rChecked.ToRectangle)
                e.Graphics.DrawRectangle(DrawingTools.PenGreen, rChecked.ToRectangle)
            End If
        Next

        ' Falls das Zoom Control außerhalb vom Formular verlassen wird.
        If Not _Activated Then
            ' Frames are drawn even while the pointer is outside; the readout, the drag
            ' rectangle and the crosshair only while it is inside.
            Return
        End If
        ' Papier-Format der Ecken werden in Prozente umgerechnet.
        Dim x As Double = CDbl(_PosMouse.X - frameRect.X) / CDbl(frameRect.Width)
        ' Relative to DocumentRect, not the client area, so the margins show values below 0 %
        ' or above 100 %. Example: a pointer at x = 32 shows 0 %, and at 32 + width it shows
        ' 100 %.
        Dim y As Double = CDbl(_PosMouse.Y - frameRect.Y) / CDbl(frameRect.Height)

        ' X-Zeile wird auf den bestimmten Ort gezeichnet.
        Dim textX As String = "X: " & CStr(Math.Round(100.0 * x, 1)) & "%"
        ' The labels sit on the top edge, at x = 0 and at a quarter of the client width.
        e.Graphics.DrawString(textX, DrawingTools.FontArial8, Brushes.Blue, CSng(CInt(ClientSize.Width / 4) * 0), 0)

        ' Y-Zeile wird auf den bestimmten Ort gezeichnet.
        Dim textY As String = "Y: " & CStr(Math.Round(100.0 * y, 1)) & "%"
        e.Graphics.DrawString(textY, DrawingTools.FontArial8, Brushes.Blue, CSng(CInt(ClientSize.Width / 4) * 1), 0)

        ' Bei Bewegen der Maus und wenn die Taste gedrückt wurde.
        If (_Dragging AndAlso _SelectionType = SelectionType.Frame) Then
            ' Erstelle einen grünen Rahmen.
            Dim xMin As Integer = Math.Min(_Pos1.X, _Pos2.X)
            ' The drag rectangle is drawn in client pixels straight from _Pos1 and _Pos2. It
            ' is green once it counts as a Frame and red while it is still within the 20 px of
            ' a Point.
            Dim yMin As Integer = Math.Min(_Pos1.Y, _Pos2.Y)
            Dim xMax As Integer = Math.Max(_Pos1.X, _Pos2.X)
            Dim yMax As Integer = Math.Max(_Pos1.Y, _Pos2.Y)
            Dim w As Integer = (xMax - xMin)
            Dim h As Integer = (yMax - yMin)
            e.Graphics.FillRectangle(DrawingTools.SolidBrushGreen, xMin, yMin, w, h)
            e.Graphics.DrawRectangle(DrawingTools.PenGreen, xMin, yMin, w, h)

        ElseIf _Dragging Then
            ' Erstelle einen roten Bereich.
            Dim xMin As Integer = Math.Min(_Pos1.X, _Pos2.X)
            Dim yMin As Integer = Math.Min(_Pos1.Y, _Pos2.Y)
            Dim xMax As Integer = Math.Max(_Pos1.X, _Pos2.X)
            Dim yMax As Integer = Math.Max(_Pos1.Y, _Pos2.Y)
            Dim w As Integer = (xMax - xMin)
            Dim h As Integer = (yMax - yMin)
            e.Graphics.FillRectangle(DrawingTools.SolidBrushRed, xMin, yMin, w, h)
            e.Graphics.DrawRectangle(DrawingTools.PenRed, xMin, yMin, w, h)

        Else
            ' Schließe den Bereich um den Zeiger vom Zeichnen aus und zeichne das Fadenkreuz.
            e.Graphics.ExcludeClip(New Rectangle(_PosMouse.X - 7, _PosMouse.Y - 7, 15, 15))
            ' The clip is reduced only after all other drawing. It leaves a 15 x 15 gap, 7 px
            ' either side of the pointer, where the crosshair lines stop.
            e.Graphics.DrawLine(DrawingTools.PenCursor, _PosMouse.X, 0, _PosMouse.X, ClientSize.Height)
            e.Graphics.DrawLine(DrawingTools.PenCursor, 0, _PosMouse.Y, ClientSize.Width, _PosMouse.Y)
        End If
    End Sub
#End Region

#Region " Shared Methods "
    ''' <summary>
    ''' Konvertiert einen Punkt oder ein Rechteck (in Prozent) in Pixel.
    ''' </summary>
    ''' <param name="A">Punkt oder Rechteck (muss höchstens B entsprechen).</param>
    ''' <param name="B">Achsen-paralleles Rechteck (für Punkt).</param>
    ''' <returns>Punkt oder Rechteck in Pixel.</returns>
    ''' <remarks></remarks>
    Private Shared Function FromPercent(ByVal A As MRectangle, ByVal B As MRectangle) As MRectangle
        ' A is in hundredths of a percent of B. Example: B = (32, 32, 383, 317) and A.X = 5000
        ' give 0.5 * 383 + 32 = 223.5, which CInt rounds to even: 224.
        Dim x As Double = A.X / 10000.0 * B.Width + B.X
        Dim y As Double = A.Y / 10000.0 * B.Height + B.Y
        Dim w As Double = A.Width / 10000.0 * B.Width
        Dim h As Double = A.Height / 10000.0 * B.Height

        ' Each value is rounded separately, so a round trip through ToPercent can shift an
        ' edge by a pixel.
        Return New MRectangle(CInt(x), CInt(y), CInt(w), CInt(h))
    End Function

    ''' <summary>
    ''' Konvertiert einen Punkt oder ein Rechteck (in Pixel) in Prozent.
    ''' </summary>
    ''' <param name="A">Punkt oder Rechteck (muss höchstens B entsprechen).</param>
    ''' <param name="B">Achsen-paralleles Rechteck (für Punkt).</param>
    ''' <returns>Punkt oder Rechteck in Prozent.</returns>
    ''' <remarks></remarks>
    Private Shared Function ToPercent(ByVal A As MRectangle, ByVal B As MRectangle) As MRectangle
        ' Example: x = 224 in B = (32, 32, 383, 317) gives (224 - 32) / 383 * 10000 = 5013.05,
        ' which becomes 5013. A zero B.Width or B.Height gives infinity or NaN, and CInt then
        ' throws OverflowException.
        Dim x As Double = CDbl(A.X - B.X) / CDbl(B.Width) * 10000.0
        Dim y As Double = CDbl(A.Y - B.Y) / CDbl(B.Height) * 10000.0
        Dim w As Double = CDbl(A.Width) / CDbl(B.Width) * 10000.0
        Dim h As Double = CDbl(A.Height) / CDbl(B.Height) * 10000.0

        Return New MRectangle(CInt(x), CInt(y), CInt(w), CInt(h))
    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Speichert die Auswahl. 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoSelection()
        ' Normalised so width and height are never negative, whichever way the drag went.
        Dim xMin As Integer = Math.Min(_Pos1.X, _Pos2.X)
        Dim yMin As Integer = Math.Min(_Pos1.Y, _Pos2.Y)
        Dim xMax As Integer = Math.Max(_Pos1.X, _Pos2.X)
        Dim yMax As Integer = Math.Max(_Pos1.Y, _Pos2.Y)
        Dim w As Integer = (xMax - xMin)
        Dim h As Integer = (yMax - yMin)

        ' Bereich vom neuerstellten Rahmen.
        Dim Frame As MRectangle = ToPercent(New MRectangle(xMin, yMin, w, h), DocumentRect)

        ' Stelle fest ob alle anderen Rahmen gelöscht werdne.
        If Not _MultipleFrames Then
            ' Earlier frames are dropped without FrameDeleted.
            _Frames.Clear()
        End If

        ' Speichere die Rahmen.
        _Frames.Add(Frame)

        ' Link zum Ereignis-Handler der die Rahmen speichert.
        RaiseEvent FrameAdded(Me, New FrameEventArgs(Frame))
    End Sub

    ''' <summary>
    ''' Ermittelt ob ein Punkt P innerhalb eines achsen-parallelem Rechtecks B liegt.
    ''' </summary>
    ''' <param name="Location">Punkt P.</param>
    ''' <param name="Rectangle">Rechteck B.</param>
    ''' <returns>Punkt ist im Rechteck enthalten oder nicht.</returns>
    ''' <remarks></remarks>
    Private Function LocationInFrame(ByVal Location As MPoint, ByVal Rectangle As MRectangle) As Boolean
        ' Frames are stored in percent, so they are mapped onto the current DocumentRect for
        ' every hit test.
        Return FromPercent(Rectangle, DocumentRect).Contains(Location)
    End Function

#End Region
End Class
