' Turns mouse activity over a raster image viewer into a live selection overlay and a Selected
' event that carries image-space coordinates. The viewer's mouse handlers record the pointer and,
' while a drag is in progress, the second corner and whether the drag counts as a point or a
' frame. Every handler invalidates the draw context, whose Paint handler redraws the overlay for
' the current SelectionMode. When the mouse is released during a drag, DoSelection fills the
' shared Selection object from the image-space corners and raises Selected. All conversions
' between viewer and image coordinates go through the viewer's own transform methods.
Imports Leadtools.WinForms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Partial Public Class MouseTool
	''' <summary>
	''' Raises when left mouse was pressed down.
	''' </summary>
	Public Event LMouseDown As EventHandler(Of MouseEventArgs)
	''' <summary>
	''' Raises when right mouse was pressed down.
	''' </summary>
	Public Event RMouseDown As EventHandler(Of MouseEventArgs)
	''' <summary>
	''' Raises when a selection was made.
	''' </summary>
	Public Event Selected As EventHandler(Of SelectionEventArgs)

	''' <summary>
	''' True only between MouseEnter and MouseLeave. While it is false, PaintSelection draws nothing
	''' and DoSelection raises no event.
	''' </summary>
	Private _Active As Boolean
	Private _Control As RasterImageViewer
	''' <summary>
	''' Last pointer position in viewer coordinates, updated on every move and never clamped. It
	''' drives the cursor ring, the crosshair, the hover frames and the coordinate readout.
	''' </summary>
	Private _PosMouse As New MPoint
	''' <summary>
	''' Drag corners in viewer coordinates. _Pos1 anchors the fixed-size clip and crop frames while
	''' dragging, and _Pos2 is clamped to the control's bounds on each move.
	''' </summary>
	Private _Pos1 As New MPoint
	Private _Pos2 As New MPoint
	''' <summary>
	''' Image-space counterparts of the drag corners. The drawn drag rectangle, the millimetre
	''' label, the rotation angle and every reported selection are built from these.
	''' </summary>
	Private _Pos1_Image As New MPoint
	Private _Pos2_Image As New MPoint
	''' <summary>
	''' A single Selection instance that is reused for every drag. Its SelectionType is rewritten on
	''' each move, and DoSelection overwrites its fields before passing it in the Selected event.
	''' </summary>
	Private _Selection As Selection
	''' <summary>
	''' Switches PaintSelection between drag drawing and hover drawing. DoSelection reads it, so
	''' MouseUp clears it only after DoSelection has run.
	''' </summary>
	Private _Dragging As Boolean = False
	Private _DrawCursor As Boolean = True
	''' <summary>
	''' Surface the overlay is painted on. It is invalidated on every mouse event, while the
	''' coordinate transforms come from _Control.
	''' </summary>
	Private _DrawContext As MouseDrawContext = Nothing

	''' <summary>
	''' InitializeEvents dereferences both arguments at once, so neither may be Nothing.
	''' </summary>
	Public Sub New(ByVal control As RasterImageViewer, ByVal drawContext As MouseDrawContext)
		MyBase.New()

		_Control = control
		_DrawContext = drawContext
		InitializeEvents()
	End Sub

	Private Sub InitializeEvents()
		AddHandler _Control.MouseEnter, AddressOf Control_MouseEnter
		AddHandler _Control.MouseLeave, AddressOf Control_MouseLeave
		AddHandler _Control.MouseDown, AddressOf Control_MouseDown
		AddHandler _Control.MouseMove, AddressOf Control_MouseMove
		AddHandler _Control.MouseUp, AddressOf Control_MouseUp

		' The overlay is drawn in the draw context's Paint event rather than the viewer's, so each
		' redraw depends on the Invalidate calls in the mouse handlers.
		AddHandler _DrawContext.Paint, AddressOf DrawContext_Paint
	End Sub

	''' <summary>
	''' Gets or sets the clip frame size.
	''' </summary>
	''' <value>The clip size.</value>
	Public Property ClipSize() As MSize
		Get
			' Returns a new MSize, so a caller who changes the returned object leaves the stored
			' clip size unchanged.
			Return New MSize(_ClipSize.Width, _ClipSize.Height)
		End Get
		Set(ByVal value As MSize)
			' Nothing is rejected, and a copy is stored so the caller's object can't change the
			' clip size later.
			If value Is Nothing Then Throw New ArgumentNullException("value")

			_ClipSize = New MSize(value.Width, value.Height)
		End Set
	End Property
	Private _ClipSize As New MSize
	''' <summary>
	''' Gets or sets the clip frame size name.
	''' </summary>
	''' <value>The name of the clip size.</value>
	Public Property ClipSizeName() As String
		Get
			Return _ClipSizeName
		End Get
		Set(ByVal value As String)
			' Nothing is turned into an empty string, so the frame-painting methods that draw this
			' name always receive a string.
			If value Is Nothing Then
				_ClipSizeName = String.Empty
			Else
				_ClipSizeName = value
			End If
		End Set
	End Property
	Private _ClipSizeName As String = String.Empty

	''' <summary>
	''' When true, a ring is drawn at the pointer. When false, PaintCrossLine cuts a gap in the
	''' crosshair around the pointer instead.
	''' </summary>
	Public Property DrawCursor() As Boolean
		Get
			Return _DrawCursor
		End Get
		Set(ByVal value As Boolean)
			_DrawCursor = value
		End Set
	End Property

	''' <summary>
	''' Gets or sets the selection type.
	''' </summary>
	''' <value>The selection type.</value>
	Public Property SelectionMode() As SelectionMode
		Get
			Return _SelectionMode
		End Get
		Set(ByVal value As SelectionMode)
			_SelectionMode = value
		End Set
	End Property
	''' <summary>
	''' Chooses both the overlay drawn by PaintSelection and the way DoSelection fills the
	''' Selection. It defaults to Zoom.
	''' </summary>
	Private _SelectionMode As SelectionMode = SelectionMode.Zoom
	''' <summary>
	''' Gets or sets the direct crop frame right bottom. 
	''' </summary>
	''' <value>
	'''   <c>true</c> if [direct crop frame right bottom]; otherwise, <c>false</c>.
	''' </value>
	''' <remarks>
	''' Default = true.<br/>
	''' This property was introduced to support the old "Zoom" selection. In the previous version, when the user selected an area the final image was the selected mouse area becomes the right bottom corner of crop frame. By setting this property to true, the selected area of the mouse always fits into the frame (at the mouse point), the right bottom corner of the frame is enclosed by the mouse.
	''' </remarks>
	Public Property DirectCropFrameRightBottom() As Boolean
		Get
			Return _DirectCropFrameRightBottom
		End Get
		Set(ByVal value As Boolean)
			_DirectCropFrameRightBottom = value
		End Set
	End Property
	''' <summary>
	''' Read by CalcCropFrame. When true, the given point becomes the frame's bottom-right corner;
	''' when false, it becomes the top-left corner.
	''' </summary>
	Private _DirectCropFrameRightBottom As Boolean = True

	Private Sub DrawContext_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
		e.Graphics.CompositingQuality = CompositingQuality.AssumeLinear
		PaintSelection(e.Graphics)
	End Sub

	Private Sub Control_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
		_Active = True
		' Invalidating here makes the overlay appear as soon as the pointer enters, because
		' PaintSelection checks _Active.
		_DrawContext.Invalidate()
	End Sub

	Private Sub Control_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
		_Active = False
		' Invalidating here clears the overlay as soon as the pointer leaves the viewer.
		_DrawContext.Invalidate()
	End Sub
	''' <summary>
	''' Set the current mouse position.
	''' </summary>
	Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
		_PosMouse.X = e.X
		_PosMouse.Y = e.Y

		If _Dragging Then
			' Clamps the second corner to the control: with a width of 800, an X of -15 becomes 0
			' and an X of 900 becomes 800.
			_Pos2.X = Math.Min(Math.Max(0, e.Location.X), _Control.Width)
			_Pos2.Y = Math.Min(Math.Max(0, e.Location.Y), _Control.Height)
			' The image-space corner is converted from the clamped viewer point, so drag
			' rectangles never reach outside the control.
			_Pos2_Image = TransformViewerToImage(_Pos2)

			Dim xdiff As Integer = Math.Abs(_Pos1.X - _Pos2.X)
			Dim ydiff As Integer = Math.Abs(_Pos1.Y - _Pos2.Y)
			' A drag of 20 viewer pixels or less counts as a point click. For example, offsets of
			' 12 and 16 give 20, which is a Point, while 15 and 16 give about 21.9, which is a
			' Frame. The threshold is in screen pixels, so it doesn't change with zoom.
			Dim PointerPointDiff As Double = Math.Sqrt(Math.Pow(xdiff, 2) + Math.Pow(ydiff, 2))

			If PointerPointDiff <= 20 Then
				_Selection.SelectionType = SelectionType.Point
			Else
				_Selection.SelectionType = SelectionType.Frame
			End If
		End If

		' Invalidates on every move, even when no drag is in progress, so the crosshair and
		' readout follow the pointer.
		_DrawContext.Invalidate()
	End Sub

	Private Sub Control_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
		If _Dragging Then
			' DoSelection returns without doing anything unless _Dragging is still true, so the
			' flag is cleared only after it runs.
			DoSelection()
			_Dragging = False
		End If
	End Sub

	''' <summary>
	''' Positions a frame of the given size against an anchor point without converting units, so the
	''' point and the size must be in the same coordinate system. For example, point (300,200) with
	''' size 100x50 gives (200,150,100,50) when DirectCropFrameRightBottom is true, and
	''' (300,200,100,50) otherwise.
	''' </summary>
	Private Function CalcCropFrame(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) As Rectangle

		If _DirectCropFrameRightBottom Then
			Return New Rectangle(x - width, y - height, width, height)
		Else
			Return New Rectangle(x, y, width, height)
		End If
	End Function

	Private Sub PaintSelection(ByVal graphics As Graphics)
		' Nothing is drawn without an image, because every position shown is converted into image
		' coordinates.
		If _Control.Image Is Nothing Then
			Return
		End If

		If Not _Active Then Return

		graphics.SmoothingMode = SmoothingMode.HighQuality
		graphics.PixelOffsetMode = PixelOffsetMode.HighQuality

		' The first readout shows the raw viewer position and the second shows the same point
		' converted to image pixels. Both are drawn on the top edge, the second starting one
		' eighth of the client width across.
		Dim cursor As String = "Maus: x = " & CStr(_PosMouse.X) & " / y = " & CStr(_PosMouse.Y)
		Dim pos As MPoint = TransformViewerToImage(_PosMouse)
		Dim imagePos As String = "Bild: x = " & CStr(pos.X) & " / y = " & CStr(pos.Y)
		graphics.DrawString(cursor, DrawingTools.FontArial8, Brushes.Blue, _Control.ClientSize.Width / 8 * 0 + 5, 0)
		graphics.DrawString(imagePos, DrawingTools.FontArial8, Brushes.Blue, _Control.ClientSize.Width / 8 * 1, 0)

		' The clip size is held in image pixels and converted to viewer size by transforming a
		' rectangle at the origin, so the frames drawn here scale with the view. At a 50 % view
		' scale, a 400x300 clip size is drawn as 200x150.
		Dim clipFrame As MRectangle = TransformImageToViewer(New MRectangle(0, 0, _ClipSize.Width, _ClipSize.Height))
		Dim clipViewSize As MSize = clipFrame.Size

		If _Dragging Then
			'Hack
			'Um eine Sonderbehandlung von Imageview-Rect und Inmage-rect zu vermeiden,
			'wird folgendes getan:
			'Alle Methoden zeichnen ausgehend von einer Rect in Imageviewer-Koord.
			'Es wird ein Refactoring erforderlich sobald auch die Partybox in Imageview-Koord.
			'transformiert wird. Dann aendert sich die CalcCropFrame()-Methode.
			Dim hackOn As Boolean = True
			Dim rect As MRectangle
			If hackOn Then
				' The drag rectangle is built from the image-space corners and mapped back to the
				' viewer, so what is drawn matches what DoSelection reports, including rounding
				' from the transforms.
				Dim rect_image As MRectangle = MRectangle.FromPoints(_Pos1_Image, _Pos2_Image)
				rect = TransformImageToViewer(rect_image)

			Else
				'so sollte es eigentlich sein
				rect = MRectangle.FromPoints(_Pos1, _Pos2)
			End If
			'Rect in Kooridaten des Imageviewers

			Select Case _SelectionMode
				' A short drag shows the filled clip frame anchored at the drag start. A longer
				' drag fills the dragged rectangle and outlines the fixed frame at the same
				' anchor.
				Case SelectionMode.ClipFrame
					If _Selection.SelectionType = SelectionType.Point Then
						Dim clipRect As Rectangle = CalcCropFrame(_Pos1.X, _Pos1.Y, clipViewSize.Width, clipViewSize.Height)
						PaintClipFrameFilled(graphics, DrawingTools.PenBlue, DrawingTools.SolidBrushBlue, Brushes.Blue, clipRect)
						PaintCursor(graphics, DrawingTools.PenBlue, _PosMouse.X, _PosMouse.Y)
					Else
						Dim clipRect As Rectangle = CalcCropFrame(_Pos1.X, _Pos1.Y, clipViewSize.Width, clipViewSize.Height)
						graphics.FillRectangle(DrawingTools.SolidBrushBlue, rect.X, rect.Y, rect.Width, rect.Height)
						PaintClipFrame(graphics, DrawingTools.PenBlue, Brushes.Blue, clipRect)
						PaintCursor(graphics, DrawingTools.PenBlue, _PosMouse.X, _PosMouse.Y)
					End If

				' In free clipping, nothing is drawn until the drag passes the 20-pixel threshold.
				Case SelectionMode.ClipFree
					If _Selection.SelectionType = SelectionType.Frame Then
						graphics.FillRectangle(DrawingTools.SolidBrushBlue, rect.X, rect.Y, rect.Width, rect.Height)
						graphics.DrawRectangle(DrawingTools.PenBlue, rect.X, rect.Y, rect.Width, rect.Height)
						PaintCursor(graphics, DrawingTools.PenBlue, _PosMouse.X, _PosMouse.Y)
					End If

				' The red shading covers everything outside the fixed frame for a short drag, or
				' outside the dragged rectangle for a longer drag. The fixed crop frame is drawn
				' at the anchor in both cases.
				Case SelectionMode.CropFrame
					If _Selection.SelectionType = SelectionType.Point Then
						Dim cropRect As Rectangle = CalcCropFrame(_Pos1.X, _Pos1.Y, clipViewSize.Width, clipViewSize.Height)
						PaintOuterFrame(graphics, DrawingTools.SolidBrushRed, cropRect)
						PaintCropFrame(graphics, DrawingTools.PenRed, Brushes.Red, cropRect)
						PaintCursor(graphics, DrawingTools.PenRed, _PosMouse.X, _PosMouse.Y)
					Else
						Dim cropRect As Rectangle = CalcCropFrame(_Pos1.X, _Pos1.Y, clipViewSize.Width, clipViewSize.Height)
						PaintOuterFrame(graphics, DrawingTools.SolidBrushRed, rect.ToRectangle)
						PaintCropFrame(graphics, DrawingTools.PenRed, Brushes.Red, cropRect)
						PaintCursor(graphics, DrawingTools.PenRed, _PosMouse.X, _PosMouse.Y)
					End If

				Case SelectionMode.CropFree
					If _Selection.SelectionType = SelectionType.Frame Then
						PaintOuterFrame(graphics, DrawingTools.SolidBrushRed, rect.ToRectangle)
						graphics.DrawRectangle(DrawingTools.PenRed, rect.X, rect.Y, rect.Width, rect.Height)

						' The width and height come from the image-space corners, and each axis is
						' converted to millimetres with its own image DPI. The label therefore
						' reflects the image's physical size, not the screen size.
						Dim widthPixels As Integer = Math.Abs(_Pos2_Image.X - _Pos1_Image.X)
						Dim heightPixels As Integer = Math.Abs(_Pos2_Image.Y - _Pos1_Image.Y)

						Dim W As Single = PaperFormat.MillimetersFromPixel(widthPixels, _Control.ImageDpiX)
						Dim H As Single = PaperFormat.MillimetersFromPixel(heightPixels, _Control.ImageDpiY)

						Dim str As String = W.ToString & " mm x " & H.ToString & " mm"
						' The label is drawn at the top-left corner of the dragged rectangle in
						' viewer coordinates.
						graphics.DrawString(str, DrawingTools.FontArial8, DrawingTools.SolidBrushRed, CSng(rect.X), CSng(rect.Y))

						PaintCursor(graphics, DrawingTools.PenRed, _PosMouse.X, _PosMouse.Y)
					End If

				Case SelectionMode.GetFrame
					If _Selection.SelectionType = SelectionType.Frame Then
						graphics.FillRectangle(DrawingTools.SolidBrushGreen, rect.X, rect.Y, rect.Width, rect.Height)
						graphics.DrawRectangle(DrawingTools.PenGreen, rect.X, rect.Y, rect.Width, rect.Height)
						PaintCursor(graphics, DrawingTools.PenCursor, _PosMouse.X, _PosMouse.Y)
					End If

				' A drag in GetPoint mode draws no overlay.
				Case SelectionMode.GetPoint

				Case SelectionMode.Rotate
					' Both corners go through image space and back to the viewer, so the line
					' matches the angle that DoSelection computes from the image points.
					Dim posImage1 As MPoint = TransformImageToViewer(_Pos1_Image)
					Dim posImage2 As MPoint = TransformImageToViewer(_Pos2_Image)
					'Linie von zweit-aeltesten Selektionspunkt zum letzten Selektionspunkt
					graphics.DrawLine(DrawingTools.PenRed, posImage1.X, posImage1.Y, posImage2.X, posImage2.Y)

					Dim PaintPieSector As Boolean = True
					'Test: Pie Sektor zeichnen
					'Nur wenn selektiert wird.
					If PaintPieSector Then
						' The angle is in degrees, as DegreesToRad converts it. A cross with arms
						' of 100 viewer pixels is rotated by the negated angle and centred on the
						' current drag point.
						Dim angle_total As Double = Geometry.CalcAngle(_Pos1_Image, _Pos2_Image)
						Dim r As Integer = 100

						Dim pic_h1, pic_h2, pic_v1, pic_v2 As MPoint
						With posImage1
							' The arms are built around the origin and moved to posImage2 only
							' after Rotate, so the cross turns before it is placed.
							pic_h1 = New MPoint(-r, 0)
							pic_h2 = New MPoint(r, 0)
							pic_v1 = New MPoint(0, -r)
							pic_v2 = New MPoint(0, r)
						End With
						'Drehwinkeln einstellen
						With posImage2
							Dim angle_diff As Double = -MathExt.DegreesToRad(angle_total)
							pic_h1.Rotate(angle_diff)
							pic_h2.Rotate(angle_diff)
							pic_v1.Rotate(angle_diff)
							pic_v2.Rotate(angle_diff)

							pic_h1.Move(posImage2.X, posImage2.Y)
							pic_h2.Move(posImage2.X, posImage2.Y)
							pic_v1.Move(posImage2.X, posImage2.Y)
							pic_v2.Move(posImage2.X, posImage2.Y)

							graphics.DrawLine(DrawingTools.PenRed, pic_h1.X, pic_h1.Y, pic_h2.X, pic_h2.Y)
							graphics.DrawLine(DrawingTools.PenRed, pic_v1.X, pic_v1.Y, pic_v2.X, pic_v2.Y)
						End With

						'Die Drehwinkeln unterscheiden sich wenn im 1. bzw. 2. Quadranten 
						'Die Drehwinkeln sind Positiv
						If angle_total > 180 Then angle_total = -(360 - angle_total)

						' Angles above 180 were mapped to negative values just above, so 270
						' becomes -90 and the arc sweeps at most half a turn in either direction.
						Dim iRangeTemp As Integer
						' The arc radius is the on-screen distance between the two points, stored
						' as an Integer and lengthened by r when it is shorter than r. A distance
						' of 40 becomes 140, while 150 stays 150.
						iRangeTemp = Math.Sqrt(Math.Pow(CType((posImage2.X - posImage1.X), Double), 2) + Math.Pow(CType((posImage2.Y - posImage1.Y), Double), 2))
						If iRangeTemp < r Then iRangeTemp += r

						' The horizontal line to the right is the zero-degree reference where the
						' arc and the pie both start.
						graphics.DrawLine(Pens.Blue, posImage1.X, posImage1.Y, posImage1.X + iRangeTemp, posImage1.Y)
						' The arc and the filled pie share the circle centred on the anchor, and
						' both sweep by the negated angle.
						graphics.DrawArc(Pens.Blue, CType(posImage1.X - iRangeTemp, Single), CType(posImage1.Y - iRangeTemp, Single), CType(2 * iRangeTemp, Single), CType(2 * iRangeTemp, Single), 0, CType(-angle_total, Single))
						graphics.FillPie(DrawingTools.SolidBrushBlue, CType(posImage1.X - iRangeTemp, Single), CType(posImage1.Y - iRangeTemp, Single), CType(2 * iRangeTemp, Single), CType(2 * iRangeTemp, Single), 0, CType(-angle_total, Single))
						'Winkel beschrifften 
						graphics.DrawString(Math.Round(angle_total, 2).ToString & "°", DrawingTools.FontArial12, Brushes.Blue, CType(posImage1.X, Single), CType(posImage1.Y, Single))
						'Pointer
						PaintCursor(graphics, DrawingTools.PenRed, _PosMouse.X, _PosMouse.Y)
					Else
						'Nur Fadenkreuz
						graphics.DrawLine(DrawingTools.PenGray, posImage1.X, 0, posImage1.X, _Control.ClientSize.Height)
						graphics.DrawLine(DrawingTools.PenGray, 0, posImage1.Y, _Control.ClientSize.Width, posImage1.Y)

						If _Selection.SelectionType = SelectionType.Frame Then
							Dim CrossPos_X As Integer = posImage1.X - 50
							Dim CrossPos_Y As Integer = posImage1.Y - 50
							'Gedreht Frame zeichnen
							Dim GetRect_Width As Integer = 100
							Dim GetRect_Height As Integer = 100

							Dim gedreht_SchraegerWinkel As Single = CSng(Geometry.CalcAngle(_Pos1_Image, _Pos2_Image))

							graphics.FillPie(DrawingTools.SolidBrushBlue, CSng(CrossPos_X), CSng(CrossPos_Y), CSng(GetRect_Width), CSng(GetRect_Height), 0, -gedreht_SchraegerWinkel)
							graphics.DrawLine(DrawingTools.PenBlue, posImage1.X, posImage1.Y, posImage2.X, posImage2.Y)

							graphics.DrawString(Math.Round(gedreht_SchraegerWinkel, 2).ToString & "°", DrawingTools.FontArial12, Brushes.Blue, CType(posImage1.X, Single), CType(posImage1.Y, Single))
							'Pointer
							PaintCursor(graphics, DrawingTools.PenBlue, _PosMouse.X, _PosMouse.Y)
						End If
					End If


				' Zoom draws only the dragged frame. A drag that stays a point leaves only the
				' image visible.
				Case SelectionMode.Zoom
					If _Selection.SelectionType = SelectionType.Frame Then
						graphics.FillRectangle(DrawingTools.SolidBrushGreen, rect.X, rect.Y, rect.Width, rect.Height)
						graphics.DrawRectangle(DrawingTools.PenGreen, rect.X, rect.Y, rect.Width, rect.Height)
						PaintCursor(graphics, DrawingTools.PenGreen, _PosMouse.X, _PosMouse.Y)
					End If
			End Select ' _SelectionMode
		Else
			' Without a drag, the clip and crop modes preview their fixed frame at the pointer,
			' and the other modes show a full crosshair.
			Select Case _SelectionMode
				Case SelectionMode.ClipFrame
					' With DirectCropFrameRightBottom set, the preview frame's bottom-right corner
					' sits under the pointer.
					Dim clipRect As Rectangle = CalcCropFrame(_PosMouse.X, _PosMouse.Y, clipViewSize.Width, clipViewSize.Height)
					PaintClipFrameFilled(graphics, DrawingTools.PenBlue, DrawingTools.SolidBrushBlue, Brushes.Blue, clipRect)
					PaintCursor(graphics, DrawingTools.PenBlue, _PosMouse.X, _PosMouse.Y)

				Case SelectionMode.ClipFree
					PaintCursor(graphics, DrawingTools.PenBlue, _PosMouse.X, _PosMouse.Y)
					PaintCrossLine(graphics, DrawingTools.PenBlue, _PosMouse.X, _PosMouse.Y)

				Case SelectionMode.CropFrame
					Dim cropRect As Rectangle = CalcCropFrame(_PosMouse.X, _PosMouse.Y, clipViewSize.Width, clipViewSize.Height)
					PaintOuterFrame(graphics, DrawingTools.SolidBrushRed, cropRect)
					PaintCropFrame(graphics, DrawingTools.PenRed, Brushes.Red, cropRect)
					PaintCursor(graphics, DrawingTools.PenRed, _PosMouse.X, _PosMouse.Y)

				Case SelectionMode.CropFree
					PaintCursor(graphics, DrawingTools.PenRed, _PosMouse.X, _PosMouse.Y)
					PaintCrossLine(graphics, DrawingTools.PenRed, _PosMouse.X, _PosMouse.Y)

				Case SelectionMode.GetFrame, SelectionMode.GetPoint
					PaintCursor(graphics, DrawingTools.PenCursor, _PosMouse.X, _PosMouse.Y)
					PaintCrossLine(graphics, DrawingTools.PenCursor, _PosMouse.X, _PosMouse.Y)

				Case SelectionMode.Rotate
					PaintCursor(graphics, DrawingTools.PenRed, _PosMouse.X, _PosMouse.Y)
					PaintCrossLine(graphics, DrawingTools.PenRed, _PosMouse.X, _PosMouse.Y)

				Case SelectionMode.Zoom
					PaintCursor(graphics, DrawingTools.PenCursor, _PosMouse.X, _PosMouse.Y)
					PaintCrossLine(graphics, DrawingTools.PenCursor, _PosMouse.X, _PosMouse.Y)


				' Any mode not listed above falls back to the neutral cursor and crosshair.
				Case Else
					PaintCursor(graphics, DrawingTools.PenCursor, _PosMouse.X, _PosMouse.Y)
					PaintCrossLine(graphics, DrawingTools.PenCursor, _PosMouse.X, _PosMouse.Y)
			End Select
		End If
	End Sub

	''' <summary>
	''' Draws a 16-pixel circle centred on the point. The pen's dash style is switched to solid and
	''' then restored, so the caller's pen keeps its own style for later drawing.
	''' </summary>
	Private Sub PaintCursor(ByVal graphics As Graphics, ByVal pen As Pen, ByVal x As Integer, ByVal y As Integer)
		If _DrawCursor Then
			Dim oldDashStyle As DashStyle = pen.DashStyle
			pen.DashStyle = DashStyle.Solid

			graphics.DrawEllipse(pen, x - 8, y - 8, 16, 16)

			pen.DashStyle = oldDashStyle
		End If
	End Sub

	Private Sub PaintCrossLine(ByVal graphics As Graphics, ByVal pen As Pen, ByVal x As Integer, ByVal y As Integer)
		If Not _DrawCursor Then
			' With the ring turned off, a 15x15 square around the pointer is cut out of the clip
			' so the crosshair leaves a gap there. Every hover case calls this as its last drawing
			' step, so the clip change leaves the rest of the overlay intact.
			graphics.ExcludeClip(New Rectangle(x - 7, y - 7, 15, 15))
		End If

		graphics.DrawLine(pen, x, 0, x, _Control.ClientSize.Height)
		graphics.DrawLine(pen, 0, y, _Control.ClientSize.Width, y)
	End Sub

	''' <summary>
	''' Outlines the frame and writes the clip size name at its top-left corner.
	''' </summary>
	Private Sub PaintClipFrame(ByVal graphics As Graphics, ByVal pen As Pen, ByVal brushText As Brush, ByVal frame As Rectangle)
		graphics.DrawRectangle(pen, frame.X, frame.Y, frame.Width, frame.Height)
		graphics.DrawString(_ClipSizeName, DrawingTools.FontArial8, brushText, frame.X, frame.Y)
	End Sub

	''' <summary>
	''' Same as PaintClipFrame, but fills the frame first so the outline and name are drawn over the
	''' fill.
	''' </summary>
	Private Sub PaintClipFrameFilled(ByVal graphics As Graphics, ByVal pen As Pen, ByVal brushFill As Brush, ByVal brushText As Brush, ByVal frame As Rectangle)
		graphics.FillRectangle(brushFill, frame.X, frame.Y, frame.Width, frame.Height)
		graphics.DrawRectangle(pen, frame.X, frame.Y, frame.Width, frame.Height)
		graphics.DrawString(_ClipSizeName, DrawingTools.FontArial8, brushText, frame.X, frame.Y)
	End Sub

	''' <summary>
	''' Paints the crop frame.
	''' </summary>
	Private Sub PaintCropFrame(ByVal graphics As Graphics, ByVal pen As Pen, ByVal brush As Brush, ByVal frame As Rectangle)
		graphics.DrawRectangle(pen, frame.X, frame.Y, frame.Width, frame.Height)
		graphics.DrawString(_ClipSizeName, DrawingTools.FontArial8, brush, frame.X, frame.Y)
	End Sub

	''' <summary>
	''' Paints the outer frame, not inside the inner frame.
	''' </summary>
	Private Sub PaintOuterFrame(ByVal graphics As Graphics, ByVal brush As Brush, ByVal innerFrame As Rectangle)
		' Excluding the inner frame and then filling the whole client area shades only the
		' outside. ResetClip afterwards removes the exclusion, so later drawing is unaffected.
		graphics.ExcludeClip(innerFrame)
		graphics.FillRectangle(brush, _Control.ClientRectangle)
		graphics.ResetClip()
	End Sub

	''' <summary>
	''' Fills the shared Selection from the image-space drag corners for the current mode and raises
	''' Selected. For a frame selection, Pos2 is Pos1 plus the size: X=50, Y=80, W=200, H=100 gives
	''' Pos2 (250,180).
	''' </summary>
	Private Sub DoSelection()
		' If the pointer has left the viewer or no image is loaded, nothing is reported. MouseUp
		' still clears the drag flag afterwards.
		If Not _Active Then Return
		If _Control.Image Is Nothing Then
			Return
		End If


		If _Dragging Then
			'Neu (siehe Hack)
			Dim rect As MRectangle = MRectangle.FromPoints(_Pos1_Image, _Pos2_Image)
			Dim cropFrame As Rectangle

			Select Case _SelectionMode
				Case SelectionMode.ClipFrame
					If _Selection.SelectionType = SelectionType.Point Then
						' A short drag in ClipFrame mode reports the clip size at the drag point,
						' with Pos1 and Pos2 equal.
						_Selection.Pos1 = New MPoint(rect.X, rect.Y)
						_Selection.Pos2 = New MPoint(rect.X, rect.Y)
						_Selection.Size = _ClipSize
						_Selection.Rectangle = New MRectangle(_Selection.Pos1, _Selection.Size)
						RaiseEvent Selected(Me, New SelectionEventArgs(_Selection))
					End If

					If _Selection.SelectionType = SelectionType.Frame Then
						_Selection.Pos1 = New MPoint(rect.X, rect.Y)
						_Selection.Pos2 = New MPoint(rect.X + rect.Width, rect.Y + rect.Height)
						_Selection.Size = New MSize(rect.Width, rect.Height)
						_Selection.Rectangle = New MRectangle(_Selection.Pos1, _Selection.Size)
						RaiseEvent Selected(Me, New SelectionEventArgs(_Selection))
					End If

				' Free clipping reports only frame drags.
				Case SelectionMode.ClipFree
					If _Selection.SelectionType = SelectionType.Point Then
					End If
					If _Selection.SelectionType = SelectionType.Frame Then
						_Selection.Pos1 = New MPoint(rect.X, rect.Y)
						_Selection.Pos2 = New MPoint(rect.X + rect.Width, rect.Y + rect.Height)
						_Selection.Size = New MSize(rect.Width, rect.Height)
						_Selection.Rectangle = New MRectangle(_Selection.Pos1, _Selection.Size)
						RaiseEvent Selected(Me, New SelectionEventArgs(_Selection))
					End If

				Case SelectionMode.CropFrame
					If _Selection.SelectionType = SelectionType.Point Then
						_Selection.Pos1 = New MPoint(rect.X, rect.Y)
						_Selection.Pos2 = New MPoint(rect.X, rect.Y)
						_Selection.Size = _ClipSize				'Muss das sein??

						'Neu. Wenn ein Frame ausgewählt wird als Partybox, dann wird es in Bildkoordinaten (Hires) selektiert.
						cropFrame = CalcCropFrame(_Pos1_Image.X, _Pos1_Image.Y, _ClipSize.Width, _ClipSize.Height)
						_Selection.Rectangle = New MRectangle(cropFrame)
						RaiseEvent Selected(Me, New SelectionEventArgs(_Selection))
					End If

					If _Selection.SelectionType = SelectionType.Frame Then
						_Selection.Pos1 = New MPoint(rect.X, rect.Y)
						_Selection.Pos2 = New MPoint(rect.X + rect.Width, rect.Y + rect.Height)
						_Selection.Size = New MSize(rect.Width, rect.Height)
						_Selection.Rectangle = New MRectangle(_Selection.Pos1, _Selection.Size)
						RaiseEvent Selected(Me, New SelectionEventArgs(_Selection))
					End If

				' Free cropping reports only frame drags.
				Case SelectionMode.CropFree
					If _Selection.SelectionType = SelectionType.Point Then
					End If
					If _Selection.SelectionType = SelectionType.Frame Then
						_Selection.Pos1 = New MPoint(rect.X, rect.Y)
						_Selection.Pos2 = New MPoint(rect.X + rect.Width, rect.Y + rect.Height)
						_Selection.Size = New MSize(rect.Width, rect.Height)
						_Selection.Rectangle = New MRectangle(_Selection.Pos1, _Selection.Size)
						RaiseEvent Selected(Me, New SelectionEventArgs(_Selection))
					End If

				' GetFrame reports only frame drags.
				Case SelectionMode.GetFrame
					If _Selection.SelectionType = SelectionType.Point Then
					End If
					If _Selection.SelectionType = SelectionType.Frame Then
						_Selection.Pos1 = New MPoint(rect.X, rect.Y)
						_Selection.Pos2 = New MPoint(rect.X + rect.Width, rect.Y + rect.Height)
						_Selection.Size = New MSize(rect.Width, rect.Height)

						_Selection.Rectangle = New MRectangle(_Selection.Pos1, _Selection.Size)
						RaiseEvent Selected(Me, New SelectionEventArgs(_Selection))
					End If

				Case SelectionMode.GetPoint
					' GetPoint reports only short drags, as a zero-size rectangle at the point.
					If _Selection.SelectionType = SelectionType.Point Then
						_Selection.Pos1 = New MPoint(rect.X, rect.Y)
						_Selection.Pos2 = New MPoint(rect.X, rect.Y)
						_Selection.Size = New MSize(0, 0)
						_Selection.Rectangle = New MRectangle(_Selection.Pos1, _Selection.Size)
						RaiseEvent Selected(Me, New SelectionEventArgs(_Selection))
					End If

					If _Selection.SelectionType = SelectionType.Frame Then
					End If


				' Rotate reports only frame drags.
				Case SelectionMode.Rotate
					If _Selection.SelectionType = SelectionType.Point Then
					End If
					If _Selection.SelectionType = SelectionType.Frame Then
						_Selection.Pos1 = New MPoint(rect.X, rect.Y)
						_Selection.Pos2 = New MPoint(rect.X + rect.Width, rect.Y + rect.Height)
						_Selection.Size = New MSize(rect.Width, rect.Height)
						_Selection.Rectangle = New MRectangle(_Selection.Pos1, _Selection.Size)
						' The angle is computed from the same image-space corners used for the
						' rotation overlay, so the reported value matches the value drawn.
						_Selection.Angle = CSng(Geometry.CalcAngle(_Pos1_Image, _Pos2_Image))
						RaiseEvent Selected(Me, New SelectionEventArgs(_Selection))
					End If
				' Zoom reports only frame drags. A point-sized drag raises no event.
				Case SelectionMode.Zoom

					If _Selection.SelectionType = SelectionType.Point Then
					End If
					If _Selection.SelectionType = SelectionType.Frame Then
						_Selection.Pos1 = New MPoint(rect.X, rect.Y)
						_Selection.Pos2 = New MPoint(rect.X + rect.Width, rect.Y + rect.Height)
						_Selection.Size = New MSize(rect.Width, rect.Height)
						_Selection.Rectangle = New MRectangle(_Selection.Pos1, _Selection.Size)
						RaiseEvent Selected(Me, New SelectionEventArgs(_Selection))
					End If
			End Select 'selection
		End If 'dragging
	End Sub


	''' <summary>
	''' Transforms the image to viewer. (Zoom-Faktor der Monitoransicht (des Viewers)).
	''' </summary>
	''' <param name="point">The point.</param>
	''' <returns>The transformed point.</returns>
	Public Function TransformImageToViewer(ByVal point As MPoint) As MPoint
		If point Is Nothing Then Throw New ArgumentNullException("point")

		' The point is converted to a System.Drawing.Point before the viewer transforms it, and
		' the result is wrapped in a new MPoint.
		Return New MPoint(_Control.ImageToViewerPoint(point.ToPoint, False)) 'Bildpunkt von MPoint zu Point, dann diesen transformieren zu Monitorpunkt
	End Function
	''' <summary>
	''' Transforms image coordinates to monitor coordinates. (dimension shift)
	''' </summary>
	''' <param name="rect">The rect.</param>
	''' <returns>
	''' The transformed rect.
	''' </returns>
	Public Function TransformImageToViewer(ByVal rect As MRectangle) As MRectangle
		If rect Is Nothing Then Throw New ArgumentNullException("rect")

		' The rectangle goes through the viewer's own transform, so the result follows the current
		' view scale and scroll position.
		Return New MRectangle(_Control.ImageToViewerRectangle(rect.ToRectangle, False))
	End Function
	''' <summary>
	''' Transforms monitor coordinates to image coordinates. (dimension shift)
	''' </summary>
	''' <param name="rect">The rect.</param>
	''' <returns>
	''' The transformed rect.
	''' </returns>
	Public Function TransformViewerToImage(ByVal rect As MRectangle) As MRectangle
		If rect Is Nothing Then Throw New ArgumentNullException("rect")

		' Inverse of the rectangle overload above, mapping viewer pixels back to image pixels
		' through the viewer.
		Return New MRectangle(_Control.ViewerToImageRectangle(rect.ToRectangle, False))
	End Function
	''' <summary>
	''' Transforms monitor coordinates to image coordinates. (dimension shift)
	''' </summary>
	''' <param name="point">The viewer Point.</param>
	''' <returns>
	''' The transformed point.
	''' </returns>
	Public Function TransformViewerToImage(ByVal point As MPoint) As MPoint
		If point Is Nothing Then Throw New ArgumentNullException("point")

		' Used for every pointer-to-image conversion in this class, including the readout and the
		' image-space drag corner.
		Return New MPoint(_Control.ViewerToImagePoint(point.ToPoint, False))
	End Function

End Class

''' <summary>
''' Carries the tool's reused Selection instance, so its values change when the next selection is
''' made.
''' </summary>
Public Class SelectionEventArgs
	Inherits EventArgs

	Public Sub New(ByVal selection As Selection)
		' The selection is stored as given, with no check for Nothing.
		_Selection = selection

	End Sub
	Public ReadOnly Property Selection() As Selection
		Get
			Return _Selection
		End Get
	End Property
	Private _Selection As Selection
End Class
