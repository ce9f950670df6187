' Hosts a raster image viewer and a mouse tool in a user control, and exposes editing, zooming,
' clip and crop operations on one loaded Image object. LoadImage creates the Image and wires up
' its events. Its Loaded event leads to ShowImage, which hands the raster to the viewer and fills
' the status labels and page list; later Changed and PageAdded events keep them current. Mouse
' selections come back through the mouse tool's Selected event and become Clip, Crop, Rotate or
' Zoom calls, each followed by an InteractiveResult event. Zoom state is kept in _ZoomValue as a
' percentage and pushed to the viewer as a scale factor.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Leadtools
Imports Leadtools.WinForms

Public Class ImageControl

	''' <summary>
	''' Raised at the end of ShowImage, after the viewer, status labels and page list have been
	''' filled from the new image.
	''' </summary>
	Public Event ImageShown As EventHandler(Of EventArgs)
	Public Event InteractiveResult As EventHandler(Of InteractionEventArgs)
	Public Event RMouseDown As EventHandler(Of EventArgs)
	Public Event ZoomValueChanged As EventHandler(Of ZoomEventArgs)
	Public Event Progress As EventHandler(Of ProgressEventArgs)
	''' <summary>
	''' Busy and Ready frame most public operations: Busy before the work and Ready from a Finally
	''' block, so Ready follows Busy even when the work throws.
	''' </summary>
	Public Event Busy As EventHandler(Of EventArgs)
	Public Event Ready As EventHandler(Of EventArgs)

	''' <summary>
	''' Bounds for the viewer's scale factor; the ScaleFactor setter silently drops any value
	''' outside 0.1 to 10.
	''' </summary>
	Private Const MaxScaleFactor As Double = 10.0R
	Private Const MinScaleFactor As Double = 0.1R

	Private WithEvents _MouseTool As MouseTool
	Private _Cursor As Cursor = Nothing
	Private _Image As Image = Nothing

	'Variablen für Autozoom beim Rotieren und Freistellen----------------------------------------------------------------
	Private _ZoomValue As Double = 100.0R
    ''' <summary>
    ''' Zoom values are percentages, where 100 means scale factor 1.0. The minimum is initialized
    ''' from MaxScaleFactor and so starts at 10, the same as the increment, which gives a range of
    ''' 10 to 500 percent in steps of 10.
    ''' </summary>
    Private _ZoomValueMin As Double = MaxScaleFactor
    Private _ZoomValueMax As Double = 500.0R
	Private _ZoomIncrement As Double = MaxScaleFactor
	''' <summary>
	''' _Zoom1 and _Zoom2 hold percentage rectangles for the two-stage zoom: CropFree and Deskew
	''' zoom to _Zoom1 at once, and the first left click in CropFree or Rotate mode zooms to _Zoom2.
	''' _AutoZoom marks that the second zoom is still pending.
	''' </summary>
	Private _Zoom1 As MRectangle = Nothing
	Private _Zoom2 As MRectangle = Nothing
	Private _AutoZoom As Boolean = False
	'--------------------------------------------------------------------------------------------------------------------

	Private _DrawContext As MouseDrawContext = Nothing

	''' <summary>
	''' The viewer and the draw context must exist before InitializeMouseTool, which passes both to
	''' the MouseTool; the draw context is bound to the viewer only later, in the Load handler.
	''' EnableImageEditing(False) starts the control with the default cursor and hidden status
	''' labels until an image is shown.
	''' </summary>
	Public Sub New()
        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        RasterSupport.SetLicense(My.Resources.fQAS_AAEA_AAAW_AKYA, "YOUR_LEADTOOLS_DEVELOPER_KEY")

        InitializeImageViewer()

        'MouseTool aktivieren.
        InitializeDrawContext()

        InitializeMouseTool()

        EnableImageEditing(False)

    End Sub

    Private Sub InitializeDrawContext()

        _DrawContext = New MouseDrawContext

    End Sub

    ''' <summary>
    ''' cursorEmpty is fixed at True, so the empty cursor is loaded from the assembly resource next
    ''' to this type and the picture-cursor branch is not reached; the same flag is handed to
    ''' DrawCursor.
    ''' </summary>
    Private Sub InitializeMouseTool()

        'Abfrage der Version.
        Dim cursorEmpty As Boolean = True

        'Setzt den Cursor im Revisionierungsmodus auf leeren Cursor.
        If cursorEmpty Then
            _Cursor = New Cursor(Me.GetType(), "CursorEmpty.cur")
        Else
            _Cursor = New Cursor(My.Resources.imgCursor.GetHicon())
        End If

        _MouseTool = New MouseTool(rasterImageViewer, _DrawContext)

        _MouseTool.DrawCursor = cursorEmpty
    End Sub

    ''' <summary>
    ''' Holds the viewer layout applied at start-up, so RestoreViewerOptions can return the viewer
    ''' to it after a zoom to a rectangle.
    ''' </summary>
    Private Structure ViewerOptions
        Public SizeMode As Leadtools.RasterPaintSizeMode
        Public HorizontalAlignMode As Leadtools.RasterPaintAlignMode
        Public VerticalAlignMode As Leadtools.RasterPaintAlignMode
    End Structure

    Friend WithEvents rasterImageViewer As Leadtools.WinForms.RasterImageViewer
    Private _ViewerOptions As ViewerOptions

    Private Sub InitializeImageViewer()

        ' Erstellt eine RasterImageView und fügt sie in das ImageControl ein.
        rasterImageViewer = New Leadtools.WinForms.RasterImageViewer()
        rasterImageViewer.BackColor = System.Drawing.SystemColors.ActiveCaption
        rasterImageViewer.BorderStyle = System.Windows.Forms.BorderStyle.None
        rasterImageViewer.Dock = System.Windows.Forms.DockStyle.Fill
        rasterImageViewer.Location = New System.Drawing.Point(0, 0)
        rasterImageViewer.Name = "rasterImageViewer"
        rasterImageViewer.Size = New System.Drawing.Size(385, 309)
        rasterImageViewer.TabIndex = 4
        Me.Controls.Add(rasterImageViewer)
        rasterImageViewer.BringToFront()

        'Quelle: https://www.leadtools.com/sdk/ viewers
        rasterImageViewer.AutoDisposeImages = False
        ' With AutoDisposeImages turned off, the viewer leaves the raster image to _Image, which
        ' DestroyImage disposes; LoadImage detaches it from the viewer before disposing the old
        ' image.
        rasterImageViewer.UseDpi = False
        rasterImageViewer.BorderPadding.All = 25

        Dim rasterpaintProperties As Leadtools.Drawing.RasterPaintProperties = Leadtools.Drawing.RasterPaintProperties.Default
        rasterpaintProperties.PaintDisplayMode = CType(528, Leadtools.Drawing.RasterPaintDisplayModeFlags)
        rasterpaintProperties.PaintEngine = Leadtools.Drawing.RasterPaintEngine.Gdi
        rasterImageViewer.PaintProperties = rasterpaintProperties

        ' Einstellen der ImageViewer-Optionen
        _ViewerOptions.SizeMode = RasterPaintSizeMode.FitAlways
        _ViewerOptions.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Center
        _ViewerOptions.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Center
        RestoreViewerOptions()

    End Sub

    ''' <summary>
    ''' BeginUpdate and EndUpdate make the three settings take effect together; ZoomReset calls this
    ''' to go back to fit-to-window after a zoom.
    ''' </summary>
    Private Sub RestoreViewerOptions()

        ' Setzen der Optionen
        rasterImageViewer.BeginUpdate()
        rasterImageViewer.SizeMode = _ViewerOptions.SizeMode
        rasterImageViewer.HorizontalAlignMode = _ViewerOptions.HorizontalAlignMode
        rasterImageViewer.VerticalAlignMode = _ViewerOptions.VerticalAlignMode
        rasterImageViewer.EndUpdate()

    End Sub

    ''' <summary>
    ''' The frame size is converted to pixels against the current image's orientation and
    ''' resolution, or against landscape at 300 dpi when no image is loaded. Formats that
    ''' PaperFormat.IsWellDefined rejects raise ArgumentException before the mouse tool is touched.
    ''' </summary>
    Public WriteOnly Property ClipSizeDIN() As DinFormat
        Set(ByVal value As DinFormat)
            If Not PaperFormat.IsWellDefined(value) Then Throw New ArgumentException("Für dieses DIN-Format kann kein Beschneide-Rahmen berechnet werden: " & value.ToString(), "ClipSizeDIN")

            _MouseTool.ClipSize = CalcClipSize(value)
            _MouseTool.ClipSizeName = PaperFormat.DinFormatToString(value)
        End Set
    End Property

    ''' <summary>
    ''' Like ClipSizeDIN, but for any paper format given in millimetres; Nothing raises
    ''' ArgumentNullException, and the format's Name is passed on as ClipSizeName.
    ''' </summary>
    Public WriteOnly Property ClipSizeMM() As PaperFormat
        Set(ByVal value As PaperFormat)
            If value Is Nothing Then Throw New ArgumentNullException("ClipSizeMM")

            _MouseTool.ClipSize = CalcClipSize(value)
            _MouseTool.ClipSizeName = value.Name
        End Set
    End Property

    ''' <summary>
    ''' Refresh runs only when the value actually changes, so assigning the same value again does
    ''' not repaint.
    ''' </summary>
    Public Property DirectCropFrameRightBottom() As Boolean
        Get
            Return _MouseTool.DirectCropFrameRightBottom
        End Get
        Set(ByVal value As Boolean)
            If value <> _MouseTool.DirectCropFrameRightBottom Then
                _MouseTool.DirectCropFrameRightBottom = value
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Without an image this returns Image.EmptyInfo instead of Nothing, so callers can read it at
    ''' any time.
    ''' </summary>
    Public ReadOnly Property ImageInfo() As ImageInfo
        Get
            If _Image IsNot Nothing Then
                Return _Image.Info
            Else
                Return Image.EmptyInfo
            End If
        End Get
    End Property

    ''' <summary>
    ''' Read through the Image type rather than _Image, so the options are available before any
    ''' image is loaded.
    ''' </summary>
    Public ReadOnly Property ImageLoadOptions() As ImageLoadOptions
        Get
            Return Image.LoadOptions
        End Get
    End Property

    Public ReadOnly Property ImageSaveOptions() As ImageSaveOptions
        Get
            Return Image.SaveOptions
        End Get
    End Property

    ''' <summary>
    ''' Maps one to one between the public InteractiveMode and the mouse tool's SelectionMode.
    ''' Getting returns None for any selection mode outside the eight listed. Setting None, or any
    ''' unlisted value, selects Zoom, so setting None and reading it back gives Zoom.
    ''' </summary>
    Public Property InteractiveMode() As InteractiveMode
        Get
            Select Case _MouseTool.SelectionMode
                Case MideNo.SelectionMode.ClipFrame
                    Return MideNo.InteractiveMode.ClipFrame
                Case MideNo.SelectionMode.ClipFree
                    Return MideNo.InteractiveMode.ClipFree
                Case MideNo.SelectionMode.CropFrame
                    Return MideNo.InteractiveMode.CropFrame
                Case MideNo.SelectionMode.CropFree
                    Return MideNo.InteractiveMode.CropFree
                Case MideNo.SelectionMode.GetFrame
                    Return MideNo.InteractiveMode.GetFrame
                Case MideNo.SelectionMode.GetPoint
                    Return MideNo.InteractiveMode.GetPoint
                Case MideNo.SelectionMode.Rotate
                    Return MideNo.InteractiveMode.Rotate
                Case MideNo.SelectionMode.Zoom
                    Return MideNo.InteractiveMode.Zoom
                Case Else
                    Return MideNo.InteractiveMode.None
            End Select
        End Get
        Set(ByVal value As InteractiveMode)
            Select Case value
                Case MideNo.InteractiveMode.ClipFrame
                    _MouseTool.SelectionMode = MideNo.SelectionMode.ClipFrame
                Case MideNo.InteractiveMode.ClipFree
                    _MouseTool.SelectionMode = MideNo.SelectionMode.ClipFree
                Case MideNo.InteractiveMode.CropFrame
                    _MouseTool.SelectionMode = MideNo.SelectionMode.CropFrame
                Case MideNo.InteractiveMode.CropFree
                    _MouseTool.SelectionMode = MideNo.SelectionMode.CropFree
                Case MideNo.InteractiveMode.GetFrame
                    _MouseTool.SelectionMode = MideNo.SelectionMode.GetFrame
                Case MideNo.InteractiveMode.GetPoint
                    _MouseTool.SelectionMode = MideNo.SelectionMode.GetPoint
                Case MideNo.InteractiveMode.Rotate
                    _MouseTool.SelectionMode = MideNo.SelectionMode.Rotate
                Case MideNo.InteractiveMode.Zoom
                    _MouseTool.SelectionMode = MideNo.SelectionMode.Zoom
                Case Else
                    _MouseTool.SelectionMode = MideNo.SelectionMode.Zoom
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Values outside MinScaleFactor to MaxScaleFactor are ignored without error, and the viewer's
    ''' scale stays unchanged.
    ''' </summary>
    Private Property ScaleFactor() As Double
        Get
            Return rasterImageViewer.ScaleFactor
        End Get
        Set(ByVal value As Double)
            If value >= MinScaleFactor And value <= MaxScaleFactor Then rasterImageViewer.ScaleFactor = value
        End Set
    End Property

    ''' <summary>
    ''' Set accepts only values from _ZoomValueMin to _ZoomValueMax, and acts only when the value
    ''' differs. For example, 150 sets the viewer's scale factor to 1.5, while 600 is dropped and
    ''' the old value kept.
    ''' </summary>
    Public Property ZoomValue() As Double
        Get
            Return _ZoomValue
        End Get
        Set(ByVal value As Double)
            If value >= _ZoomValueMin And value <= _ZoomValueMax Then
                If value <> _ZoomValue Then
                    _ZoomValue = value
                    ScaleFactor = _ZoomValue / 100.0R
                End If
            End If
        End Set
    End Property

	Public ReadOnly Property ZoomIncrement() As Double
		Get
			Return _ZoomIncrement
		End Get
	End Property

	Public ReadOnly Property ZoomValueMin() As Double
		Get
			Return _ZoomValueMin
		End Get
	End Property

	Public ReadOnly Property ZoomValueMax() As Double
		Get
			Return _ZoomValueMax
		End Get
	End Property

	Public ReadOnly Property ZoomValueDefault() As Double
		Get
			Return 100.0R
		End Get
	End Property

	''' <summary>
	''' Steps down only if the result stays at or above the minimum: from 20 the value goes to 10,
	''' and from 10 nothing happens, since 0 would fall below it.
	''' </summary>
	Public Sub DecrementZoom()
		If _ZoomValue - _ZoomIncrement >= _ZoomValueMin Then
			_ZoomValue -= _ZoomIncrement

			ScaleFactor = _ZoomValue / 100.0R
		End If
	End Sub

	''' <summary>
	''' Steps up only if the result stays within the maximum: 100 becomes 110 with scale factor 1.1,
	''' and 500 stays as it is.
	''' </summary>
	Public Sub IncrementZoom()
		If _ZoomValue + _ZoomIncrement <= _ZoomValueMax Then
			_ZoomValue += _ZoomIncrement

			ScaleFactor = _ZoomValue / 100.0R
		End If
	End Sub

	''' <summary>
	''' Sets the field directly, bypassing the ZoomValue setter's equality check, so scale factor
	''' 1.0 is pushed to the viewer even when _ZoomValue was already 100.
	''' </summary>
	Public Sub ResetZoom()
		_ZoomValue = 100.0R

		ScaleFactor = _ZoomValue / 100.0R
	End Sub

	Private Function AdjustClipSize(ByVal clipSize As MSize) As MSize

		Return AdjustClipSize(clipSize.Width, clipSize.Height)
	End Function

	''' <summary>
	''' Returns the pair unchanged when PaperFormat.GetAlignment classifies it the same as the
	''' loaded image, and swapped otherwise. For example, a 3508 x 2480 frame becomes 2480 x 3508 if
	''' the alignment for 3508 x 2480 differs from the image's. Only the orientation changes; pixel
	''' counts are not recalculated for another resolution.
	''' </summary>
	Private Function AdjustClipSize(ByVal width As Integer, ByVal height As Integer) As MSize
		If _Image IsNot Nothing Then
			Dim alignment As Alignment = PaperFormat.GetAlignment(width, height)
			If alignment = _Image.Info.Alignment Then
				Return New MSize(width, height)
			Else
				Return New MSize(height, width)
			End If
		Else
			Return New MSize(width, height)
		End If
	End Function

	''' <summary>
	''' Uses the loaded image's alignment and per-axis resolution; without an image, the default of
	''' landscape at 300 dpi applies.
	''' </summary>
	Private Function CalcClipSize(ByVal dinFormat As DinFormat) As MSize
		If _Image IsNot Nothing Then
			Dim info As ImageInfo = _Image.Info
			Return CalcClipSize(dinFormat, info.Alignment, info.ResolutionX, info.ResolutionY)
		Else
			Return CalcClipSizeDefault(dinFormat)
		End If
	End Function

	Private Function CalcClipSize(ByVal paperFormat As PaperFormat) As MSize
		If _Image IsNot Nothing Then
			Dim info As ImageInfo = _Image.Info
			Return CalcClipSize(paperFormat.Width, paperFormat.Height, info.Alignment, info.ResolutionX, info.ResolutionY)
		Else
			Return CalcClipSizeDefault(paperFormat)
		End If
	End Function

	''' <summary>
	''' PaperFormat supplies the DIN dimensions already matched to the requested alignment, so the
	''' width is converted with the horizontal resolution and the height with the vertical one.
	''' </summary>
	Private Shared Function CalcClipSize(ByVal dinFormat As DinFormat, ByVal alignment As Alignment, ByVal dpiX As Single, ByVal dpiY As Single) As MSize
		Dim dinWidth As Single = PaperFormat.GetDinWidth(dinFormat, alignment)
		Dim dinHeight As Single = PaperFormat.GetDinHeight(dinFormat, alignment)

		Dim width As Integer = PaperFormat.PixelFromMillimeters(dinWidth, dpiX)
		Dim height As Integer = PaperFormat.PixelFromMillimeters(dinHeight, dpiY)

		Return New MSize(width, height)
	End Function

	''' <summary>
	''' When the format's own alignment differs from the target, the millimetre sides are swapped
	''' before conversion: for a 297 x 210 mm format in that case, 210 is converted with dpiX and
	''' 297 with dpiY.
	''' </summary>
	Private Shared Function CalcClipSize(ByVal widthMM As Single, ByVal heightMM As Single, ByVal alignment As Alignment, ByVal dpiX As Single, ByVal dpiY As Single) As MSize
		If PaperFormat.GetAlignment(widthMM, heightMM) = alignment Then
			Dim width As Integer = PaperFormat.PixelFromMillimeters(widthMM, dpiX)
			Dim height As Integer = PaperFormat.PixelFromMillimeters(heightMM, dpiY)
			Return New MSize(width, height)
		Else
			Dim width As Integer = PaperFormat.PixelFromMillimeters(heightMM, dpiX)
			Dim height As Integer = PaperFormat.PixelFromMillimeters(widthMM, dpiY)
			Return New MSize(width, height)
		End If
	End Function

	''' <summary>
	''' Fallback when no image is loaded: landscape at 300 dpi on both axes.
	''' </summary>
	Private Shared Function CalcClipSizeDefault(ByVal dinFormat As DinFormat) As MSize
		Return CalcClipSize(dinFormat, Alignment.Landscape, 300, 300)
	End Function

	Private Shared Function CalcClipSizeDefault(ByVal paperFormat As PaperFormat) As MSize
		Return CalcClipSize(paperFormat.Width, paperFormat.Height, Alignment.Landscape, 300, 300)
	End Function

	''' <summary>
	''' Without an image this reports Oversized rather than failing.
	''' </summary>
	Public Function EstimateDinFormat() As DinFormat
		If _Image IsNot Nothing Then
			Return _Image.EstimateDinFormat()
		Else
			Return DinFormat.Oversized
		End If
	End Function

	''' <summary>
	''' Returns Nothing when no image is loaded; otherwise the choice among paperFormats is left to
	''' the image.
	''' </summary>
	Public Function EstimatePaperFormat(ByVal paperFormats() As PaperFormat) As PaperFormat
		If _Image IsNot Nothing Then
			Return _Image.EstimatePaperFormat(paperFormats)
		Else
			Return Nothing
		End If
	End Function

	''' <summary>
	''' Zooms to zoom1 right away and arms the second zoom, then switches the mouse tool to free
	''' cropping. zoom1 must not be Nothing, because ZoomPerCent throws for it. When no image is
	''' loaded, that zoom is skipped but _AutoZoom stays set.
	''' </summary>
	Public Sub CropFree(zoom1 As MRectangle, zoom2 As MRectangle)
		_Zoom1 = zoom1
		_Zoom2 = zoom2
		_AutoZoom = True

        ZoomPerCent(_Zoom1)

        Me.InteractiveMode = MideNo.InteractiveMode.CropFree

	End Sub

	''' <summary>
	''' Same two-stage zoom as CropFree, but ending in Rotate mode; the parameterless Deskew further
	''' down is a separate operation on the image.
	''' </summary>
	Public Sub Deskew(zoom1 As MRectangle, zoom2 As MRectangle)
		_Zoom1 = zoom1
		_Zoom2 = zoom2
		_AutoZoom = True

		ZoomPerCent(_Zoom1)
		Me.InteractiveMode = MideNo.InteractiveMode.Rotate
	End Sub

	''' <summary>
	''' Binding waits for Load, after the constructor has created both the viewer and the draw
	''' context.
	''' </summary>
	Private Sub ucImageControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		_DrawContext.Bind(rasterImageViewer)
	End Sub

	''' <summary>
	''' The second zoom happens once: _AutoZoom is cleared after it, so later clicks leave the view
	''' alone. Its rectangle goes through ZoomPerCent, which throws if _Zoom2 is Nothing.
	''' </summary>
	Private Sub MouseTool_LMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _MouseTool.LMouseDown
		If _AutoZoom AndAlso (_MouseTool.SelectionMode = MideNo.SelectionMode.CropFree Or _MouseTool.SelectionMode = MideNo.SelectionMode.Rotate) Then
			ZoomPerCent(_Zoom2)
			_AutoZoom = False
		End If
    End Sub

	''' <summary>
	''' Forwards the right click with empty event data; the mouse position is not passed on.
	''' </summary>
	Private Sub MouseTool_RMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _MouseTool.RMouseDown
		RaiseEvent RMouseDown(Me, New EventArgs())
    End Sub

    ''' <summary>
    ''' The selection is clipped to the image bounds from 0,0 to width by height, so a frame dragged
    ''' past the edge acts only on the overlap. A selection carrying a rectangle requires _Image to
    ''' be set, because its Info is read without a check; a selection without a rectangle uses a new
    ''' empty MRectangle.
    ''' </summary>
    Private Sub MouseTool_Selected(ByVal sender As Object, ByVal e As SelectionEventArgs) Handles _MouseTool.Selected
        Dim selection As Selection = e.Selection

        ' Bild-Rechteck um die Koordinatenmenge, in der Auswahl und Bild sich überlappen.
        Dim intersection As MRectangle

        'Ausschneiderechteck festlegen. intersection stellt die Schnittmenge zwischen Bild und Auswahl da.
        If selection.Rectangle IsNot Nothing Then
            intersection = selection.Rectangle.Intersect(New MRectangle(0, 0, _Image.Info.Width, _Image.Info.Height))
        Else
            intersection = New MRectangle()
        End If

        'Je nach übergebenen Parametern zwischen den verschiedenen Modulen wählen.
        Dim interactiveResult As Integer = 0
        ' interactiveResult stays 0 when the overlap is not valid and nothing was done, and
        ' becomes 1 after the action ran; Rotate always reports 1. GetFrame, GetPoint and any
        ' other mode have no branch here and raise no InteractiveResult.
        Select Case selection.SelectionMode
            Case SelectionMode.ClipFrame
                'Bild noch nicht beschnitten, also InteractiveResult aufrufen
                If intersection.IsValid Then
                    Clip(intersection)
                    interactiveResult = 1
                End If
                RaiseEvent InteractiveResult(Me, New InteractionEventArgs(MideNo.InteractiveMode.ClipFrame, interactiveResult))

            Case SelectionMode.ClipFree
                'Bild noch nicht beschnitten, also InteractiveResult aufrufen
                If intersection.IsValid Then
                    Clip(intersection)
                    interactiveResult = 1
                End If
                RaiseEvent InteractiveResult(Me, New InteractionEventArgs(MideNo.InteractiveMode.ClipFree, interactiveResult))

            Case SelectionMode.CropFrame
                If intersection.IsValid Then
                    ' The fixed-frame crop passes the clipped overlap and also the unclipped
                    ' selection rectangle, which can extend beyond the image.
                    Crop(intersection, selection.Rectangle)
                    interactiveResult = 1
                End If
                RaiseEvent InteractiveResult(Me, New InteractionEventArgs(MideNo.InteractiveMode.CropFrame, interactiveResult))

            Case SelectionMode.CropFree
                If intersection.IsValid Then
                    Crop(intersection)
                    interactiveResult = 1
                End If
                RaiseEvent InteractiveResult(Me, New InteractionEventArgs(MideNo.InteractiveMode.CropFree, interactiveResult))

            Case SelectionMode.Rotate
                Rotate(selection.Angle)
                RaiseEvent InteractiveResult(Me, New InteractionEventArgs(MideNo.InteractiveMode.Rotate, 1))

            Case SelectionMode.Zoom
                If intersection.IsValid Then
                    Zoom(intersection) 'kein Bildwechsel
                    interactiveResult = 1
                End If
                RaiseEvent InteractiveResult(Me, New InteractionEventArgs(MideNo.InteractiveMode.Zoom, interactiveResult))

        End Select

    End Sub

    ''' <summary>
    ''' After any image change, the clip frame's orientation is matched to the image again and the
    ''' status labels are refreshed.
    ''' </summary>
    Private Sub Image_Changed(ByVal sender As Object, ByVal e As EventArgs)
        UpdateMouseTool()
        UpdateStatusBar()
    End Sub

    ''' <summary>
    ''' ShowImage runs from the image's Loaded event, so the viewer is filled when the image reports
    ''' that loading is done, not directly in LoadImage.
    ''' </summary>
    Private Sub Image_Loaded(ByVal sender As System.Object, ByVal e As EventArgs)
        ShowImage()
    End Sub

    ''' <summary>
    ''' Pages added later are appended to the list and selected.
    ''' </summary>
    Private Sub Image_PageAdded(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateListViewDetails(True)
    End Sub

    ''' <summary>
    ''' Passes the image's progress data through unchanged, with this control as the sender.
    ''' </summary>
    Private Sub Image_Progress(ByVal sender As System.Object, ByVal e As ProgressEventArgs)
        RaiseEvent Progress(Me, e)
    End Sub

	''' <summary>
	''' List items are zero-based and pages one-based, so the first item selects page 1; this
	''' requires _Image to be set.
	''' </summary>
	Private Sub listViewDetails_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listViewDetails.SelectedIndexChanged

		If listViewDetails.SelectedItems.Count > 0 Then
			' Ermitteln des Index des ausgewählten ListViewItem
			Dim selectedItem As Integer = listViewDetails.SelectedIndices(0)

			If selectedItem > -1 Then
				_Image.Page = selectedItem + 1
			End If
		End If
	End Sub

	Private Sub rasterImageViewer_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rasterImageViewer.MouseWheel
		' The wheel zooms only when an image is loaded and Control is the sole modifier, because
		' the test is an equality, so Ctrl+Shift does not match. Each wheel event moves one
		' increment of 10 in its direction, and a delta of 0 does nothing.
		If _Image IsNot Nothing AndAlso ModifierKeys = Keys.Control Then
			If e.Delta > 0 Then
				IncrementZoom()
			End If
			If e.Delta < 0 Then
				DecrementZoom()
			End If
		End If
	End Sub

	Private Sub rasterImageViewer_ScaleFactorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rasterImageViewer.ScaleFactorChanged
		' The event carries _ZoomValue, which only the ZoomValue setter, IncrementZoom,
		' DecrementZoom and ResetZoom change.
		RaiseEvent ZoomValueChanged(Me, New ZoomEventArgs(_ZoomValue))
	End Sub

	''' <summary>
	''' Does nothing, and raises neither Busy nor Ready, when no image is loaded. The Catch only
	''' rethrows the exception as it is, and Ready from the Finally block still follows; the same
	''' pattern frames the editing methods below.
	''' </summary>
	Public Sub Clear()
		If _Image Is Nothing Then Return
		Try
			RaiseEvent Busy(Me, New EventArgs())

			ClearImage()
			ClearImageControls()
			EnableImageEditing(False)
		Catch
			Throw
		Finally
			RaiseEvent Ready(Me, New EventArgs())
		End Try
	End Sub

	''' <summary>
	''' frame is in image pixels, as produced by MouseTool_Selected.
	''' </summary>
	Public Sub Clip(ByVal frame As MRectangle)
		If _Image Is Nothing Then Return
		Try
			RaiseEvent Busy(Me, New EventArgs())

			_Image.Clip(frame)
		Catch
			Throw
		Finally
			RaiseEvent Ready(Me, New EventArgs())
		End Try
	End Sub

	Public Sub Crop(ByVal frame As MRectangle)
		If _Image Is Nothing Then Return
		Try
			RaiseEvent Busy(Me, New EventArgs())

			_Image.Crop(frame)
		Catch
			Throw
		Finally
			RaiseEvent Ready(Me, New EventArgs())
		End Try
	End Sub

    ''' <summary>
    ''' The second rectangle is the raw selection of a fixed crop frame; both rectangles go to the
    ''' image.
    ''' </summary>
    Public Sub Crop(frame As MRectangle, dinFrame As MRectangle)

        If _Image Is Nothing Then Return
        Try
            RaiseEvent Busy(Me, New EventArgs())

            _Image.Crop(frame, dinFrame)
        Catch
            Throw
        Finally
            RaiseEvent Ready(Me, New EventArgs())
        End Try
    End Sub

	Public Sub CropAuto()
		If _Image Is Nothing Then Return
		Try
			RaiseEvent Busy(Me, New EventArgs())

			_Image.CropAuto()
		Catch
			Throw
		Finally
			RaiseEvent Ready(Me, New EventArgs())
		End Try
	End Sub

	Public Sub Deskew()
		If _Image Is Nothing Then Return
		Try
			RaiseEvent Busy(Me, New EventArgs())

			_Image.Deskew()
		Catch
			Throw
		Finally
			RaiseEvent Ready(Me, New EventArgs())
		End Try
	End Sub

	Public Sub Despeckle()
		If _Image Is Nothing Then Return
		Try
			RaiseEvent Busy(Me, New EventArgs())

			_Image.Despeckle()
		Catch
			Throw
		Finally
			RaiseEvent Ready(Me, New EventArgs())
		End Try
	End Sub

	''' <summary>
	''' The four dot-size limits are passed to the image without checks here.
	''' </summary>
	Public Sub DotRemove(ByVal minDotWidth As Integer, ByVal minDotHeight As Integer, ByVal maxDotWidth As Integer, ByVal maxDotHeight As Integer)
		If _Image Is Nothing Then Return
		Try
			RaiseEvent Busy(Me, New EventArgs())

			_Image.DotRemove(minDotWidth, minDotHeight, maxDotWidth, maxDotHeight)
		Catch
			Throw
		Finally
			RaiseEvent Ready(Me, New EventArgs())
		End Try
	End Sub

	Public Sub FlipHorizontal()
		If _Image Is Nothing Then Return
		Try
			RaiseEvent Busy(Me, New EventArgs())

			_Image.FlipHorizontal()
		Catch
			Throw
		Finally
			RaiseEvent Ready(Me, New EventArgs())
		End Try
	End Sub

	Public Sub FlipVertical()
		If _Image Is Nothing Then Return
		Try
			RaiseEvent Busy(Me, New EventArgs())

			_Image.FlipVertical()
		Catch
			Throw
		Finally
			RaiseEvent Ready(Me, New EventArgs())
		End Try
	End Sub

	Public Sub Invert()
		If _Image Is Nothing Then Return
		Try
			RaiseEvent Busy(Me, New EventArgs())

			_Image.Invert()
		Catch
			Throw
		Finally
			RaiseEvent Ready(Me, New EventArgs())
		End Try
	End Sub

	''' <summary>
	''' The new Image is created before the old one is dropped, so if CreateImage throws, the
	''' current image and display stay as they were. The viewer is detached before ClearImage
	''' disposes the old image. There is no early return here, so Busy and Ready are raised in every
	''' case.
	''' </summary>
	Public Sub LoadImage(ByVal path As String)
		Try
			RaiseEvent Busy(Me, New EventArgs())

			Dim image As Image = CreateImage(path)
			ClearImageViewer()
			ClearImage()
			' ClearImage has already set _Image to Nothing through DestroyImage's ByRef parameter,
			' so this fills an empty field.
			_Image = image
			_Image.Load()
		Catch
			Throw
		Finally
			RaiseEvent Ready(Me, New EventArgs())
		End Try
	End Sub

	Public Sub Rotate90()
		If _Image Is Nothing Then Return
		Try
			RaiseEvent Busy(Me, New EventArgs())

			_Image.Rotate90()
		Catch
			Throw
		Finally
			RaiseEvent Ready(Me, New EventArgs())
		End Try
	End Sub

	Public Sub Rotate180()
		If _Image Is Nothing Then Return
		Try
			RaiseEvent Busy(Me, New EventArgs())

			_Image.Rotate180()
		Catch
            Throw
        Finally
            RaiseEvent Ready(Me, New EventArgs())
        End Try
    End Sub

    Public Sub Rotate270()
        If _Image Is Nothing Then Return
        Try
            RaiseEvent Busy(Me, New EventArgs())

            _Image.Rotate270()
        Catch
            Throw
        Finally
            RaiseEvent Ready(Me, New EventArgs())
        End Try
    End Sub

    ''' <summary>
    ''' angle goes to the image unchanged; MouseTool_Selected calls this with the angle of a Rotate
    ''' selection.
    ''' </summary>
    Public Sub Rotate(ByVal angle As Single)
        If _Image Is Nothing Then Return
        Try
            RaiseEvent Busy(Me, New EventArgs())

            _Image.Rotate(angle)
        Catch
            Throw
        Finally
            RaiseEvent Ready(Me, New EventArgs())
        End Try
    End Sub

    ''' <summary>
    ''' The status labels are refreshed after saving, so they show the image information as it is
    ''' after the save.
    ''' </summary>
    Public Sub SaveImage(ByVal path As String)
        If _Image Is Nothing Then Return
        Try
            RaiseEvent Busy(Me, New EventArgs())

            _Image.Save(path)
            UpdateStatusBar()
        Catch
            Throw
        Finally
            RaiseEvent Ready(Me, New EventArgs())
        End Try
    End Sub

    Public Sub SaveImage(ByVal path As String, ByVal imageFormat As RasterImageFormat)
        If _Image Is Nothing Then Return
        Try
            RaiseEvent Busy(Me, New EventArgs())

            _Image.Save(path, imageFormat)
            UpdateStatusBar()
        Catch
            Throw
        Finally
            RaiseEvent Ready(Me, New EventArgs())
        End Try
    End Sub

    Public Sub SetSize(ByVal dinFormat As DinFormat)
        If _Image Is Nothing Then Return
        Try
            RaiseEvent Busy(Me, New EventArgs())

            _Image.SetSize(dinFormat)
        Catch
            Throw
        Finally
            RaiseEvent Ready(Me, New EventArgs())
        End Try
    End Sub

    Public Sub SetResolution(ByVal dpiX As Integer, ByVal dpiY As Integer)
        If _Image Is Nothing Then Return
        Try
            RaiseEvent Busy(Me, New EventArgs())

            _Image.SetResolution(dpiX, dpiY)
        Catch
            Throw
        Finally
            RaiseEvent Ready(Me, New EventArgs())
        End Try
    End Sub

    Public Sub Stretch(ByVal factor As Single)
        If _Image Is Nothing Then Return
        Try
            RaiseEvent Busy(Me, New EventArgs())

            _Image.Stretch(factor)
        Catch
            Throw
        Finally
            RaiseEvent Ready(Me, New EventArgs())
        End Try
    End Sub

    ''' <summary>
    ''' frame is in image coordinates. It is converted to viewer coordinates through the mouse tool
    ''' and then handed to the viewer's ZoomToRectangle; _ZoomValue is not changed by this.
    ''' </summary>
    Public Sub Zoom(ByVal frame As MRectangle)
        If _Image Is Nothing Then Return
        Try
            RaiseEvent Busy(Me, New EventArgs())

            'Konvertieren des ImageZoomRechteck in ein GeräteZoomRechteck, anhand des Mausinteraktionsobjekts.
            Dim zoomViewer As MRectangle = _MouseTool.TransformImageToViewer(frame)
            rasterImageViewer.ZoomToRectangle(zoomViewer.ToRectangle)
        Catch
            Throw
        Finally
            RaiseEvent Ready(Me, New EventArgs())
        End Try
    End Sub

    ''' <summary>
    ''' frame is given in percent of the image and is converted to pixels with the current image
    ''' width and height before the same viewer conversion as Zoom. A Nothing frame throws even when
    ''' no image is loaded, because that check comes first.
    ''' </summary>
    Public Sub ZoomPerCent(frame As MRectangle)
        If frame Is Nothing Then Throw New ArgumentNullException("frame")
        If _Image Is Nothing Then Return
        Try
            RaiseEvent Busy(Me, New EventArgs())
            Dim zoomViewer As MRectangle = _MouseTool.TransformImageToViewer(frame.FromPercent(New MSize(_Image.Info.Width, _Image.Info.Height)))
            rasterImageViewer.ZoomToRectangle(zoomViewer.ToRectangle)
        Catch
            Throw
        Finally
            RaiseEvent Ready(Me, New EventArgs())
        End Try
    End Sub

    ''' <summary>
    ''' Works without an image as well: ResetZoom first sets scale factor 1.0, then the stored
    ''' FitAlways layout is reapplied.
    ''' </summary>
    Public Sub ZoomReset()
        Try
            RaiseEvent Busy(Me, New EventArgs())

            ResetZoom()
            RestoreViewerOptions()
        Catch
            Throw
        Finally
            RaiseEvent Ready(Me, New EventArgs())
        End Try
    End Sub

    ''' <summary>
    ''' Runs without Busy and Ready; it returns False when no image is loaded, otherwise the image's
    ''' own result.
    ''' </summary>
    Public Function SetWatermark(ByVal image As System.Drawing.Image) As Boolean
        If _Image Is Nothing Then Return False
        Return _Image.SetWatermark(image)
    End Function

    ''' <summary>
    ''' DestroyImage takes _Image by reference and sets the field to Nothing.
    ''' </summary>
    Private Sub ClearImage()
        If _Image IsNot Nothing Then DestroyImage(_Image)
    End Sub

    ''' <summary>
    ''' Handlers are attached right after construction; if attaching fails, the half-built image is
    ''' disposed before the exception is rethrown.
    ''' </summary>
    Private Function CreateImage(ByVal path As String) As Image
        Dim image As Image = Nothing
        Try
            image = New Image(path)
            AddHandler image.Changed, AddressOf Image_Changed
            AddHandler image.Loaded, AddressOf Image_Loaded
            AddHandler image.PageAdded, AddressOf Image_PageAdded
            AddHandler image.Progress, AddressOf Image_Progress
        Catch ex As Exception
            If image IsNot Nothing Then
				image.Dispose()
				image = Nothing
			End If
			Throw
        End Try
        Return image
    End Function

    ''' <summary>
    ''' Handlers are removed before Dispose, so events raised during or after disposal no longer
    ''' reach this control; the ByRef parameter clears the caller's variable.
    ''' </summary>
    Private Sub DestroyImage(ByRef image As Image)
        If image IsNot Nothing Then
            RemoveHandler image.Changed, AddressOf Image_Changed
            RemoveHandler image.Loaded, AddressOf Image_Loaded
            RemoveHandler image.PageAdded, AddressOf Image_PageAdded
            RemoveHandler image.Progress, AddressOf Image_Progress
            image.Dispose()
            image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Requires _Image. The steps are ordered so that UpdateMouseTool and UpdateStatusBar read the
    ''' new image's info, and selecting the first list item runs
    ''' listViewDetails_SelectedIndexChanged, setting page 1 before ImageShown is raised.
    ''' </summary>
    Private Sub ShowImage()
        EnableImageEditing(True)

        rasterImageViewer.Image = _Image.RasterImage

        UpdateMouseTool()

        'Aktualisiert die Anzeige in der Statusbar.
        UpdateStatusBar()

        'Aktualisiert die DetailsListView und markiert die angezeigte Seite.
        UpdateListViewDetails(False)
        If listViewDetails.Items.Count > 0 Then listViewDetails.Items(0).Selected = True

        RaiseEvent ImageShown(Me, New EventArgs())
    End Sub

    Private Sub ClearImageControls()
        ClearImageViewer()

        ClearListViewDetails()
    End Sub

    ''' <summary>
    ''' Skips the assignment when the viewer already shows nothing.
    ''' </summary>
    Private Sub ClearImageViewer()
        If rasterImageViewer.Image Is Nothing Then Return
        rasterImageViewer.Image = Nothing
    End Sub

    Private Sub ClearListViewDetails()
        listViewDetails.Items.Clear()
    End Sub

    Private Sub EnableImageEditing(ByVal enabled As Boolean)
        EnableImageViewer(enabled)
        EnableStatusBar(enabled)
    End Sub

    ''' <summary>
    ''' The custom cursor is shown only while an image can be edited; otherwise the default arrow is
    ''' used.
    ''' </summary>
    Private Sub EnableImageViewer(ByVal enabled As Boolean)
        If enabled Then
			rasterImageViewer.Cursor = _Cursor
		Else
			rasterImageViewer.Cursor = Cursors.Default
		End If
	End Sub

    Private Delegate Sub EnableStatusBar_Callback(ByVal visible As Boolean)
    ''' <summary>
    ''' Marshals to the UI thread through Invoke when called from another thread. showStatusStrip is
    ''' fixed at False, so only the individual labels are toggled and the strip itself keeps its
    ''' visibility.
    ''' </summary>
    Private Sub EnableStatusBar(ByVal enable As Boolean)
        If Status.InvokeRequired Then
            Invoke(New EnableStatusBar_Callback(AddressOf EnableStatusBar), enable)
        Else
            Dim showStatusStrip As Boolean = False
            If showStatusStrip Then
                Status.Visible = enable
            Else
				lblDatei.Visible = enable
				lblMillimeter.Visible = enable
				lblDIN.Visible = enable
				lblDPI.Visible = enable
				lblPixel.Visible = enable
				lblBitsPerPixel.Visible = enable
				lblFormatDescription.Visible = enable
				lblCompression.Visible = enable
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-orients the current clip size to the loaded image; without an image, AdjustClipSize
    ''' returns it unchanged.
    ''' </summary>
    Private Sub UpdateMouseTool()
        _MouseTool.ClipSize = AdjustClipSize(_MouseTool.ClipSize)
    End Sub

    Private Delegate Sub UpdateListViewDetails_Callback(ByVal selectNewItem As Boolean)
    ''' <summary>
    ''' Adds one item per page, keyed Seite1 to SeiteN, and skips keys that already exist, so
    ''' repeated calls do not duplicate items and no item is removed here. For example, with Seite1
    ''' present and PageCount 3, Seite2 and Seite3 are added. selectNewItem marks only those new
    ''' items as selected; _Image is required.
    ''' </summary>
    Private Sub UpdateListViewDetails(ByVal selectNewItem As Boolean)
        If listViewDetails.InvokeRequired Then
            Invoke(New UpdateListViewDetails_Callback(AddressOf UpdateListViewDetails), selectNewItem)
        Else
            For i As Integer = 1 To _Image.PageCount
                Dim key As String = "Seite" + i.ToString()
                If Not listViewDetails.Items.ContainsKey(key) Then
                    Dim item As New ListViewItem()
                    item.Name = key
                    item.Text = key
                    listViewDetails.Items.Add(item)
                    item.Selected = selectNewItem
                End If
            Next
        End If
    End Sub

    Private Delegate Sub UpdateStatusBar_Callback()
    ''' <summary>
    ''' Requires _Image, since its Info is read without a check; like the other updaters, it calls
    ''' itself again through Invoke when reached from a worker thread.
    ''' </summary>
    Private Sub UpdateStatusBar()
        If Status.InvokeRequired Then
            Invoke(New UpdateStatusBar_Callback(AddressOf UpdateStatusBar))
        Else
            Dim info = _Image.Info

            lblDatei.Text = info.NameWithExtension

            lblMillimeter.Text = "mm: " & info.WidthMM & " x " & info.HeightMM
            ' Resolutions are rounded to whole numbers, so 299.7 shows as 300.
            lblDPI.Text = "DPI: " & Math.Round(info.ResolutionX, 0) & " / " & Math.Round(info.ResolutionY, 0)
            lblPixel.Text = "Pixel: " & info.Width & " x " & info.Height
            lblBitsPerPixel.Text = "BitsPerPixel: " & info.BitsPerPixel
            lblFormatDescription.Text = info.FormatDescription
            ' The DIN label combines format and orientation: an oversized portrait image shows as
            ' Übergröße / hoch, and any alignment other than Landscape counts as hoch.
            If info.DinFormat = DinFormat.Oversized Then
                lblDIN.Text = "Übergröße"
            Else
                lblDIN.Text = PaperFormat.DinFormatToString(info.DinFormat)
            End If
            If info.Alignment = Alignment.Landscape Then
                lblDIN.Text &= " / quer"
            Else
                lblDIN.Text &= " / hoch"
            End If

            lblCompression.Text = "Kompression: " & info.Compression

        End If
    End Sub

End Class
