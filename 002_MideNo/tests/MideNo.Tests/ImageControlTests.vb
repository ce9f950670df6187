Imports System.IO
Imports System.Reflection
Imports Leadtools
Imports Leadtools.Codecs
Imports Leadtools.Drawing
Imports Leadtools.WinForms
Imports MideNo
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The jobs EasyRaster runs through ImageControl, on images the tests draw and write themselves.
''' </summary>
Public Class ImageControlTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test. So every test gets its own randomly
    ''' named temporary folder and a fresh ImageControl, and files written by one test never meet
    ''' those of another.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "mideno-test-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _Control As New ImageControl()

    ''' <summary>
    ''' The folder must exist before any helper runs, because MakeFile and Shown only combine paths
    ''' into it.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(_Dir)
    End Sub

    ''' <summary>
    ''' The control is disposed before the folder is removed. Directory.Delete with True then
    ''' deletes every file the test wrote, including the inputs it loaded.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _Control.Dispose()
        Directory.Delete(_Dir, True)
    End Sub

#Region "Helpers"

    ''' <summary>A white page with the given drawing, at the given resolution.</summary>
    Private Shared Function Page(width As Integer, height As Integer, dpi As Integer, Optional draw As Action(Of Graphics) = Nothing) As Bitmap
        ' A new Bitmap starts out transparent, so Clear(White) is what turns it into a white page.
        ' The resolution set here travels with the page, and the load and resize tests read it
        ' back as ResolutionX.
        Dim b As New Bitmap(width, height)
        b.SetResolution(dpi, dpi)
        Using g = Graphics.FromImage(b)
            g.Clear(Color.White)
            If draw IsNot Nothing Then draw(g)
        End Using
        Return b
    End Function

    ''' <summary>Writes the pages into one file of the given format and bits per pixel.</summary>
    Private Function MakeFile(name As String, format As RasterImageFormat, bpp As Integer, ParamArray pages As Bitmap()) As String
        ' The first converted page becomes the image that gets saved. Each later page is added to
        ' it with AddPage, and its own converted object is then disposed. The combined image is
        ' disposed after saving.
        Dim file = Path.Combine(_Dir, name)
        Dim image As RasterImage = Nothing
        For Each p In pages
            Dim raster = RasterImageConverter.ConvertFromImage(p, ConvertFromImageOptions.None)
            If image Is Nothing Then
                image = raster
            Else
                image.AddPage(raster)
                raster.Dispose()
            End If
        Next
        ' Load passes 0 bits per pixel. The DotRemove test passes 1 with CCITT Group 4 and then
        ' checks that the control reports 1 bit per pixel.
        Call New RasterCodecs().Save(image, file, format, bpp)
        image.Dispose()
        Return file
    End Function

    ''' <summary>
    ''' Each call writes the pages to a new randomly named TIFF, so a test that loads twice never
    ''' writes over its earlier file.
    ''' </summary>
    Private Sub Load(ParamArray pages As Bitmap())
        _Control.LoadImage(MakeFile(Guid.NewGuid().ToString("N") & ".tif", RasterImageFormat.Tif, 0, pages))
    End Sub

    ''' <summary>The shown page, saved as plain TIFF and read back through GDI+.</summary>
    Private Function Shown() As Bitmap
        ' Shown saves the control's page as plain TIFF and reads it back through GDI+. GDI+ keeps
        ' a file locked while a Bitmap made from it is alive. Copying into a new Bitmap before the
        ' Using ends releases the file, which lets Dispose delete the folder.
        Dim file = Path.Combine(_Dir, Guid.NewGuid().ToString("N") & ".tif")
        _Control.SaveImage(file, RasterImageFormat.Tif)
        Using b As New Bitmap(file)
            Return New Bitmap(b)
        End Using
    End Function

    ''' <summary>
    ''' A pixel counts as dark below brightness 0.5. Black gives 0 and white gives 1. The watermark
    ''' test checks its mid-grey pixels with its own range instead.
    ''' </summary>
    Private Shared Function Dark(b As Bitmap, x As Integer, y As Integer) As Boolean
        Return b.GetPixel(x, y).GetBrightness() < 0.5
    End Function

    ''' <summary>
    ''' OnMouseEnter, OnMouseDown and the others are protected members of Control, so they are
    ''' called through reflection. Invoke on the base method still runs any override, which raises
    ''' the control's events as a real pointer would. Enter gets EventArgs.Empty; every other call
    ''' gets a one-click left-button MouseEventArgs at x, y.
    ''' </summary>
    Private Shared Sub Mouse(control As Control, method As String, Optional x As Integer = 0, Optional y As Integer = 0)
        Dim args As EventArgs = If(method = "OnMouseEnter", EventArgs.Empty, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, New Object() {args})
    End Sub

    ''' <summary>
    ''' Block gives Page a drawing of one filled black rectangle, w by h, at x, y.
    ''' </summary>
    Private Shared Function Block(x As Integer, y As Integer, w As Integer, h As Integer) As Action(Of Graphics)
        Return Sub(g) g.FillRectangle(Brushes.Black, x, y, w, h)
    End Function

#End Region

    <Fact>
    Public Sub LoadImage_MultiPageTiff_GivesPagesSizeAndResolution()
        ' Two pages differing in size and resolution. ImageInfo describes only page 1 (300 by 200
        ' at 300 dpi), so page 2 is checked through a separate MideNo.Image. There, setting Page
        ' to 2 selects the 150-pixel, 150-dpi page.
        Dim file = MakeFile("two.tif", RasterImageFormat.TifLzw, 0, Page(300, 200, 300), Page(150, 120, 150))
        _Control.LoadImage(file)

        Dim info = _Control.ImageInfo
        Assert.True(info.IsLoaded)
        Assert.Equal(RasterImageFormat.TifLzw, info.ImageFormat)
        Assert.Equal(300, info.Width)
        Assert.Equal(200, info.Height)
        Assert.Equal(300, info.ResolutionX)
        Using image As New MideNo.Image(file)
            image.Load()
            Assert.Equal(2, image.PageCount)
            image.Page = 2
            Assert.Equal(150, image.Info.Width)
            Assert.Equal(150, image.Info.ResolutionY)
        End Using
    End Sub

    <Fact>
    Public Sub Rotate90_SwapsWidthAndHeightAndTurnsClockwise()
        ' A 50 by 30 black block in the top-left corner of a 300 by 200 page.
        Load(Page(300, 200, 300, Block(0, 0, 50, 30)))
        _Control.Rotate90()

        ' A clockwise turn sends pixel (x, y) to (199 - y, x). The block at x 0..49, y 0..29
        ' therefore lands at x 170..199, y 0..49. So (190, 10) is dark and the old corner (10, 10)
        ' is white.
        Dim b = Shown()
        Assert.Equal(New Size(200, 300), b.Size)
        Assert.True(Dark(b, 190, 10))
        Assert.False(Dark(b, 10, 10))
    End Sub

    <Fact>
    Public Sub FlipHorizontal_MirrorsLeftAndRight()
        Load(Page(300, 200, 300, Block(0, 0, 50, 30)))
        _Control.FlipHorizontal()

        Dim b = Shown()
        ' A horizontal mirror sends x to 299 - x, so the block moves from x 0..49 to x 250..299.
        Assert.True(Dark(b, 290, 10))
        Assert.False(Dark(b, 10, 10))
    End Sub

    <Fact>
    Public Sub Deskew_StraightensSkewedLines()
        ' Five 3-pixel lines, each falling 26 pixels over 500, a slope of about 3 degrees. Before
        ' deskewing, the first line sits at about y 85 in column 150 and about y 101 in column
        ' 450, roughly 16 pixels apart. After deskewing, the two columns must be within 2 pixels,
        ' and the page must keep its 600 by 450 size.
        Dim lines As Action(Of Graphics) = Sub(g)
                                               Using pen As New Pen(Color.Black, 3)
                                                   For i = 0 To 4
                                                       g.DrawLine(pen, 50, 80 + i * 60, 550, 80 + i * 60 + 26)
                                                   Next
                                               End Using
                                           End Sub
        Load(Page(600, 450, 300, lines))
        _Control.Deskew()

        Dim b = Shown()
        ' firstDark scans a column downward from row 0. First throws if the column has no dark
        ' pixel at all.
        Dim firstDark = Function(x As Integer) Enumerable.Range(0, b.Height).First(Function(y) Dark(b, x, y))
        Assert.Equal(New Size(600, 450), b.Size)
        Assert.InRange(firstDark(450) - firstDark(150), -2, 2)
    End Sub

    <Fact>
    Public Sub DotRemove_ClearsSmallSpecksAndKeepsLargeShapes()
        ' Two specks, 2 and 3 pixels wide, and a 40-pixel square. With DotRemove(1, 1, 5, 5) the
        ' test expects both specks cleared and the square kept.
        Dim specks As Action(Of Graphics) = Sub(g)
                                                g.FillRectangle(Brushes.Black, 10, 10, 2, 2)
                                                g.FillRectangle(Brushes.Black, 100, 30, 3, 3)
                                                g.FillRectangle(Brushes.Black, 50, 100, 40, 40)
                                            End Sub
        ' The file is written as 1-bit CCITT Group 4, and the test checks that the control reports
        ' 1 bit per pixel before removing dots.
        _Control.LoadImage(MakeFile("bw.tif", RasterImageFormat.CcittGroup4, 1, Page(200, 200, 300, specks)))
        Assert.Equal(1, _Control.ImageInfo.BitsPerPixel)
        _Control.DotRemove(1, 1, 5, 5)

        Dim b = Shown()
        Assert.False(Dark(b, 10, 10))
        ' (101, 31) is the middle of the 3 by 3 speck that covers x and y 100..102 and 30..32.
        Assert.False(Dark(b, 101, 31))
        Assert.True(Dark(b, 70, 120))
    End Sub

    <Fact>
    Public Sub Despeckle_RemovesLonePixelsAndKeepsShapes()
        ' A lone pixel at (20, 20) and a 20 by 20 square. After Despeckle the pixel must be gone
        ' and the square's middle, (60, 60), still dark.
        Load(Page(100, 100, 300, Sub(g)
                                     g.FillRectangle(Brushes.Black, 20, 20, 1, 1)
                                     g.FillRectangle(Brushes.Black, 50, 50, 20, 20)
                                 End Sub))
        _Control.Despeckle()

        Dim b = Shown()
        Assert.False(Dark(b, 20, 20))
        Assert.True(Dark(b, 60, 60))
    End Sub

    <Fact>
    Public Sub CropAuto_TrimsTheBorder()
        ' The only dark area is the 100 by 60 block. Trimming the white border all around must
        ' leave exactly that size.
        Load(Page(300, 200, 300, Block(50, 40, 100, 60)))
        _Control.CropAuto()

        Assert.Equal(100, _Control.ImageInfo.Width)
        Assert.Equal(60, _Control.ImageInfo.Height)
    End Sub

    <Fact>
    Public Sub Stretch_ScalesBothSides()
        Load(Page(300, 200, 300))
        ' A factor of 0.5 halves both sides: 300 by 200 becomes 150 by 100.
        _Control.Stretch(0.5)

        Assert.Equal(150, _Control.ImageInfo.Width)
        Assert.Equal(100, _Control.ImageInfo.Height)
    End Sub

    <Fact>
    Public Sub SetSize_GivesTheDinSizeAtTheImageResolution()
        ' 827 by 1169 pixels at 100 dpi is about 210 by 297 mm. The expected A5 size (148 by 210
        ' mm) is computed by PaperFormat.PixelFromMillimeters at the same 100 dpi.
        ' EstimateDinFormat must then give A5 back.
        Load(Page(827, 1169, 100))
        _Control.SetSize(DinFormat.DinA5)

        Assert.Equal(PaperFormat.PixelFromMillimeters(148, 100), _Control.ImageInfo.Width)
        Assert.Equal(PaperFormat.PixelFromMillimeters(210, 100), _Control.ImageInfo.Height)
        Assert.Equal(DinFormat.DinA5, _Control.EstimateDinFormat())
    End Sub

    <Fact>
    Public Sub SetResolution_KeepsThePhysicalSize()
        Load(Page(300, 200, 300))
        ' 300 by 200 pixels at 300 dpi is 1 by 2/3 inch. Keeping that size at 150 dpi takes 150 by
        ' 100 pixels.
        _Control.SetResolution(150, 150)

        Dim info = _Control.ImageInfo
        Assert.Equal(150, info.ResolutionX)
        Assert.Equal(150, info.Width)
        Assert.Equal(100, info.Height)
    End Sub

    <Fact>
    Public Sub Invert_TurnsWhiteBlackAndBlackWhite()
        ' A 10 by 10 black corner on white. After inversion the corner (5, 5) is light and the
        ' open page at (50, 50) is dark.
        Load(Page(100, 100, 300, Block(0, 0, 10, 10)))
        _Control.Invert()

        Dim b = Shown()
        Assert.False(Dark(b, 5, 5))
        Assert.True(Dark(b, 50, 50))
    End Sub

    <Fact>
    Public Sub SetWatermark_BlendsHalfTheLongSideIntoTheCentre()
        ' On a 400-pixel page, half the long side is 200. The 100 by 50 mark is therefore scaled
        ' to 200 by 100 and centred, covering x 100..299 and y 150..249. Blending black into white
        ' makes (200, 200) and (110, 160) mid grey. (90, 200), left of the mark, stays pure white.
        Load(Page(400, 400, 300))
        Using mark As New Bitmap(100, 50)
            Using g = Graphics.FromImage(mark)
                g.Clear(Color.Black)
            End Using
            Assert.True(_Control.SetWatermark(mark))
        End Using

        Dim b = Shown()
        Assert.InRange(b.GetPixel(200, 200).GetBrightness(), 0.3, 0.7)
        Assert.InRange(b.GetPixel(110, 160).GetBrightness(), 0.3, 0.7)
        Assert.Equal(1.0F, b.GetPixel(90, 200).GetBrightness())
    End Sub

    <Fact>
    Public Sub SaveImage_Tiff_KeepsPagesAndCompression()
        ' Two pages saved with CCITT Group 4 under a .tiff extension. Read back, the file must
        ' hold both pages in that format at 1 bit per pixel, with the first page still 300 wide.
        Load(Page(300, 200, 300), Page(100, 100, 300))
        Dim file = Path.Combine(_Dir, "out.tiff")
        _Control.SaveImage(file, RasterImageFormat.CcittGroup4)

        Using image As New MideNo.Image(file)
            image.Load()
            Assert.Equal(2, image.PageCount)
            Assert.Equal(RasterImageFormat.CcittGroup4, image.Info.ImageFormat)
            Assert.Equal(1, image.Info.BitsPerPixel)
            Assert.Equal(300, image.Info.Width)
        End Using
    End Sub

    <Fact>
    Public Sub SaveImage_Jpeg_QualityChangesTheFileSize()
        ' The red ellipse gives the JPEG encoder some detail to compress. ImageSaveOptions stays
        ' on the control, so each save uses the Quality set just before it. Quality 10 must give a
        ' smaller file than quality 100.
        Load(Page(300, 200, 300, Sub(g) g.DrawEllipse(Pens.Red, 20, 20, 250, 150)))
        Dim small = Path.Combine(_Dir, "small.jpg")
        Dim large = Path.Combine(_Dir, "large.jpeg")
        _Control.ImageSaveOptions.Quality = 10
        _Control.SaveImage(small, RasterImageFormat.Jpeg)
        _Control.ImageSaveOptions.Quality = 100
        _Control.SaveImage(large, RasterImageFormat.Jpeg)

        Assert.True(New FileInfo(small).Length < New FileInfo(large).Length)
        ' Reloading the .jpeg file checks that the format, the width and the 300 dpi resolution
        ' survive the round trip.
        _Control.LoadImage(large)
        Assert.Equal(RasterImageFormat.Jpeg, _Control.ImageInfo.ImageFormat)
        Assert.Equal(300, _Control.ImageInfo.Width)
        Assert.Equal(300, _Control.ImageInfo.ResolutionX)
    End Sub

    <Fact>
    Public Sub ViewerDrag_InCropFreeMode_CropsAndEndsInInteractiveResult()
        Dim result As InteractionEventArgs = Nothing
        AddHandler _Control.InteractiveResult, Sub(s, e) result = e
        ' The control is sized at 800 by 600 to give the viewer room to show the image.
        ' ImageToViewerPoint converts the image centre (150, 100) into viewer coordinates, so the
        ' drag lands on the image whatever zoom or offset the viewer chose.
        _Control.Size = New Size(800, 600)
        Load(Page(300, 200, 300))
        _Control.InteractiveMode = InteractiveMode.CropFree
        Dim viewer = _Control.Controls.OfType(Of RasterImageViewer)().Single()
        Dim center = viewer.ImageToViewerPoint(New Point(150, 100), False)

        ' The sequence enter, down, move, up mirrors a real drag, 120 by 80 viewer pixels around
        ' the centre. The test expects an InteractiveResult of 1 in CropFree mode and a new width
        ' strictly below the page's 300.
        Mouse(viewer, "OnMouseEnter")
        Mouse(viewer, "OnMouseDown", center.X - 60, center.Y - 40)
        Mouse(viewer, "OnMouseMove", center.X + 60, center.Y + 40)
        Mouse(viewer, "OnMouseUp", center.X + 60, center.Y + 40)

        Assert.NotNull(result)
        Assert.Equal(InteractiveMode.CropFree, result.InteractiveMode)
        Assert.Equal(1, result.InteractiveResult)
        Assert.InRange(_Control.ImageInfo.Width, 10, 299)
    End Sub

    <Fact>
    Public Sub Progress_CancelLeavesTheImageUnchanged()
        ' The handler cancels at the first progress report. Rotate90 would have made the width
        ' 200, so a width still at 300 shows the rotation was dropped. reported shows the event
        ' fired at all.
        Load(Page(300, 200, 300))
        Dim reported = False
        AddHandler _Control.Progress, Sub(s, e)
                                          reported = True
                                          e.Cancel = True
                                      End Sub
        _Control.Rotate90()

        Assert.True(reported)
        Assert.Equal(300, _Control.ImageInfo.Width)
    End Sub

    <Fact>
    Public Sub LoadImage_VectorFile_IsNotLoaded()
        ' A short text file of plotter commands with a .plt extension. Load must throw, the Loaded
        ' event must never be raised, and Status must stay Undefined.
        Dim file = Path.Combine(_Dir, "plan.plt")
        System.IO.File.WriteAllText(file, "IN;SP1;PU0,0;PD1000,1000;")
        Dim loaded = False
        Using image As New MideNo.Image(file)
            AddHandler image.Loaded, Sub(s, e) loaded = True
            Assert.ThrowsAny(Of Exception)(Sub() image.Load())
            Assert.False(loaded)
            Assert.Equal(ImageStatus.Undefined, image.Status)
        End Using
    End Sub

    <Fact>
    Public Sub SaveImage_ExtensionNotMatchingTheFormat_Throws()
        Load(Page(100, 100, 300))

        ' A .jpg name with the Tif format is refused with ArgumentException.
        Assert.Throws(Of ArgumentException)(Sub() _Control.SaveImage(Path.Combine(_Dir, "x.jpg"), RasterImageFormat.Tif))
    End Sub

    <Fact>
    Public Sub Options_OutOfRange_Throw()
        ' The option setters check their value on assignment, so these throw without any image
        ' loaded. Quality 100 is accepted in the JPEG test, and 101 is not.
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() _Control.ImageSaveOptions.Quality = 101)
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() _Control.ImageLoadOptions.MaxPages = 0)
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() _Control.ImageLoadOptions.RasterizeResolutionDocument = 100)
        Assert.Throws(Of ArgumentException)(Sub() _Control.ClipSizeDIN = DinFormat.Oversized)
    End Sub

End Class
