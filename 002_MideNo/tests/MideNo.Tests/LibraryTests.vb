Imports System.Reflection
Imports Leadtools
Imports MideNo
Imports Xunit

''' <summary>
''' The file format tables, the DIN estimate and the zoom frame editor.
''' </summary>
Public Class LibraryTests

    <Fact>
    Public Sub ImageFiles_FiltersAndExtensions()
        ' GetFileFilter gives one "label | patterns" entry per file type, joined with "|" as a
        ' file dialog filter expects. A single RasterImageFormat gives just its own entry.
        Assert.Equal("TIF Dateien (*.tif, *.tiff) | *.tif; *.tiff|PDF Dateien (*.pdf) | *.pdf", ImageFiles.GetFileFilter(New ImageFileType() {ImageFileType.Tif, ImageFileType.Pdf}))
        Assert.Equal("TIFF CCITT G4 (*.tif, *.tiff) | *.tif; *.tiff", ImageFiles.GetFileFilter(RasterImageFormat.CcittGroup4))
        Assert.Equal(".tif", ImageFiles.GetFileExtension(RasterImageFormat.TifLzw))
        ' Extensions are matched without regard to case, and ExifJpeg accepts .jpeg. A name
        ' without its leading dot is not supported, and Png has no extension here, so asking for
        ' one throws.
        Assert.Equal(ImageFileType.Jpg, ImageFiles.GetImageFileType(".JPEG"))
        Assert.Equal(RasterImageFormat.RasPdfG4, ImageFiles.GetRasterImageFormat(ImageFormat.RasPdfG4))
        Assert.True(ImageFiles.FileExtensionMatchesImageFormat(".jpeg", RasterImageFormat.ExifJpeg))
        Assert.False(ImageFiles.IsSupportedImageFileType("tif"))
        Assert.Throws(Of ArgumentException)(Sub() ImageFiles.GetFileExtension(RasterImageFormat.Png))
    End Sub

    <Fact>
    Public Sub PaperFormat_EstimatesTheDinFormatFromTheClosestEdge()
        ' Width and height are in millimetres. 420 by 297 is A3 lying on its side. 210 by 1000
        ' still gives A4, because its 210 mm edge is closest to A4.
        Assert.Equal(DinFormat.DinA4, PaperFormat.EstimateDinFormat(210, 297))
        Assert.Equal(DinFormat.DinA3, PaperFormat.EstimateDinFormat(420, 297))
        Assert.Equal(DinFormat.DinA4, PaperFormat.EstimateDinFormat(210, 1000))
    End Sub

    <Fact>
    Public Sub ZoomControl_DragAddsAFrameAndAClickSelectsIt()
        ' The drag from (32, 32) to (232, 182) spans 200 by 150 control pixels and must add a
        ' frame of about 5000 by 5000. The following click at (100, 100) falls inside that frame.
        ' Assert.Same requires the selected frame to be the very object that was added.
        Using zoom As New ZoomControl()
            zoom.Size = New Size(464, 364)
            Dim added As FrameEventArgs = Nothing
            Dim selected As FrameEventArgs = Nothing
            AddHandler zoom.FrameAdded, Sub(s, e) added = e
            AddHandler zoom.FrameSelected, Sub(s, e) selected = e

            Mouse(zoom, "OnMouseEnter")
            Mouse(zoom, "OnMouseDown", 32, 32)
            Mouse(zoom, "OnMouseMove", 232, 182)
            Mouse(zoom, "OnMouseUp", 232, 182)
            Mouse(zoom, "OnMouseDown", 100, 100)
            Mouse(zoom, "OnMouseUp", 100, 100)

            Assert.NotNull(added)
            Assert.InRange(added.Frame.Width, 4900, 5100)
            Assert.InRange(added.Frame.Height, 4900, 5100)
            Assert.Same(added.Frame, selected.Frame)
        End Using
    End Sub

    ''' <summary>
    ''' Same reflection helper as in ImageControlTests: the protected mouse handlers are invoked
    ''' directly, with a left-button click at x, y.
    ''' </summary>
    Private Shared Sub Mouse(control As Control, method As String, Optional x As Integer = 0, Optional y As Integer = 0)
        Dim args As EventArgs = If(method = "OnMouseEnter", EventArgs.Empty, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, New Object() {args})
    End Sub

End Class
