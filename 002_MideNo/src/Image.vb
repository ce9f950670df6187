' Wraps one raster image file so a caller can load it, edit it with a set of image commands, read
' its metadata and barcodes, and save it. The path is given to the constructor, but nothing is
' read until Load, which fills _Image. Every editing, Info-dependent and barcode method works on
' that _Image, so Load must succeed first. Each command's progress callback is forwarded through
' the Progress event, and a subscriber can cancel the command by setting Cancel. All instances
' share one codecs object and one set of load and save options, so option values set during one
' load or save stay in effect for the next.
Imports System.Text.RegularExpressions
Imports Leadtools
Imports Leadtools.Codecs
Imports Leadtools.Drawing
Imports Leadtools.Forms
Imports Leadtools.ImageProcessing
Imports Leadtools.ImageProcessing.Color
Imports Leadtools.ImageProcessing.Core
Imports Leadtools.ImageProcessing.Effects


Public Class Image
  Implements IDisposable

#Region "Ereignisse"

  ' Change image
  Public Event Changed As EventHandler(Of EventArgs)

  ' Load
  Public Event Loaded As EventHandler(Of EventArgs)

  ' Add page
  Public Event PageAdded As EventHandler(Of EventArgs)

  ' Progress
  Public Event Progress As EventHandler(Of ProgressEventArgs)

#End Region

#Region "Variablen, Konstanten"

  ''' <summary>
  ''' The loaded page set. It stays Nothing until LoadImage succeeds and becomes Nothing again after
  ''' Dispose(True).
  ''' </summary>
  Private _Image As RasterImage
  ''' <summary>
  ''' Metadata record for the file. Path is set by the constructor, file-name parts and format are
  ''' set by LoadImage, and Outbound is set by Save.
  ''' </summary>
  Private _Info As ImageInfo
  Private Shared _LoadOptions As New ImageLoadOptions
  Private Shared _SaveOptions As New ImageSaveOptions
  Private _Status As ImageStatus
  Private _Disposed As Boolean
  ''' <summary>
  ''' Compression captured by StoreCompression before an operation. ReStoreCompression resets it to
  ''' None once the compression has been reapplied.
  ''' </summary>
  Private _PrevCompression As RasterCompression
  Private Shared _Log As New Log
  ''' <summary>
  ''' Shared by every instance, so options set on it in LoadImage and SaveImage apply to all later
  ''' loads and saves.
  ''' </summary>
  Private Shared _RasterCodecs As New RasterCodecs

#End Region

#Region "Konstruktoren"

  ''' <summary>
  ''' Records the path only; no file access happens until Load. Status moves from Undefined to
  ''' Pending here.
  ''' </summary>
  Public Sub New(path As String)
    _Image = Nothing
    _Status = ImageStatus.Undefined
    _Disposed = False
    _PrevCompression = RasterCompression.None

    _Info.Path = path
    _Info.IsLoaded = False
    _Status = ImageStatus.Pending
  End Sub

#End Region

#Region "Implementierungen"

  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
  ''' <summary>
  ''' Standard dispose pattern. The image is released only when called with disposing True, and once
  ''' _Disposed is set any later call does nothing.
  ''' </summary>
  Protected Overridable Sub Dispose(disposing As Boolean)
    If Not (_Disposed) Then
      If (disposing) Then
        If (_Image IsNot Nothing) Then
          _Image.Dispose()
          _Image = Nothing
        End If
      End If
    End If
    _Disposed = True
  End Sub

#End Region

#Region "Eigenschaften"

  ''' <summary>
  ''' Needs a loaded image; reads and writes go straight to the raster image's active page.
  ''' </summary>
  Public Property Page As Integer
    Get
      Return _Image.Page
    End Get
    Set(ByVal value As Integer)
      _Image.Page = value
    End Set
  End Property
  Public ReadOnly Property PageCount As Integer
    Get
      Return _Image.PageCount
    End Get
  End Property
  Public ReadOnly Property RasterImage As RasterImage
    Get
      Return _Image
    End Get
  End Property
  Public ReadOnly Property Disposed As Boolean
    Get
      Return _Disposed
    End Get
  End Property

  ''' <summary>
  ''' Rebuilds the size fields from the current image on every read, so edits such as SetResolution
  ''' or Stretch show up at once. Millimetres come from pixels and DPI, and alignment and DIN
  ''' estimate come from those millimetres. CompressionToString cannot throw here because
  ''' GetCompression only returns None, Rle or Super. Without an image, every field except Path is
  ''' reset.
  ''' </summary>
  Public ReadOnly Property Info As ImageInfo
    Get
      If (_Image IsNot Nothing) Then
        'Koordinaten setzen
        _Info.Alignment = Alignment.Portrait
        _Info.DinFormat = DinFormat.Oversized
        _Info.BitsPerPixel = _Image.BitsPerPixel
        _Info.ResolutionX = _Image.XResolution
        _Info.ResolutionY = _Image.YResolution
        _Info.Width = _Image.Width
        _Info.Height = _Image.Height
        _Info.WidthMM = PaperFormat.MillimetersFromPixel(_Image.Width, _Image.XResolution)
        _Info.HeightMM = PaperFormat.MillimetersFromPixel(_Image.Height, _Image.YResolution)
        _Info.Alignment = PaperFormat.GetAlignment(_Info.WidthMM, _Info.HeightMM)
        _Info.DinFormat = PaperFormat.EstimateDinFormat(_Info.WidthMM, _Info.HeightMM)
        _Info.Compression = CompressionToString(GetCompression(_Image))
      Else
        _Info.Alignment = Alignment.Portrait
        _Info.DinFormat = DinFormat.Oversized
        _Info.BitsPerPixel = 0
        _Info.Compression = String.Empty
        _Info.Directory = String.Empty
        _Info.Extension = String.Empty
        _Info.FormatDescription = String.Empty
        _Info.Height = 0
        _Info.HeightMM = 0
        _Info.ImageFormat = RasterImageFormat.Unknown
        _Info.IsLoaded = False
        _Info.NameWithoutExtension = String.Empty
        _Info.NameWithExtension = String.Empty
        _Info.Outbound = String.Empty
        _Info.PixelFormat = String.Empty
        _Info.ResolutionX = 0
        _Info.ResolutionY = 0
        _Info.Width = 0
        _Info.WidthMM = 0
      End If

      Return _Info
    End Get
  End Property
  ''' <summary>
  ''' Returns a fresh all-empty record, including an empty Path, without needing an instance.
  ''' </summary>
  Public Shared ReadOnly Property EmptyInfo As ImageInfo
    Get
      Dim result As New ImageInfo
      With result
        .Alignment = Alignment.Portrait
        .DinFormat = DinFormat.Oversized
        .BitsPerPixel = 0
        .Compression = String.Empty
        .Directory = String.Empty
        .Extension = String.Empty
        .FormatDescription = String.Empty
        .Height = 0
        .HeightMM = 0
        .ImageFormat = RasterImageFormat.Unknown
        .IsLoaded = False
        .NameWithoutExtension = String.Empty
        .NameWithExtension = String.Empty
        .Outbound = String.Empty
        .PixelFormat = String.Empty
        .Path = String.Empty
        .ResolutionX = 0
        .ResolutionY = 0
        .Width = 0
        .WidthMM = 0
      End With
      Return result
    End Get
  End Property
  ''' <summary>
  ''' Shared across instances; LoadImage reads the raster resolutions, UseMaxPages and MaxPages from
  ''' it.
  ''' </summary>
  Public Shared ReadOnly Property LoadOptions As ImageLoadOptions
    Get
      Return _LoadOptions
    End Get
  End Property
  Public Shared ReadOnly Property SaveOptions As ImageSaveOptions
    Get
      Return _SaveOptions
    End Get
  End Property

  Public ReadOnly Property Status As ImageStatus
    Get
      Return _Status
    End Get
  End Property

#End Region

#Region "Methoden: Ereignisse"

  Private Sub Image_Changed(sender As Object, e As RasterImageChangedEventArgs)
    RaiseEvent Changed(Me, New EventArgs)
  End Sub

  ''' <summary>
  ''' Forwards a command's percentage, then copies the subscriber's Cancel back to the command so a
  ''' handler can stop the running command.
  ''' </summary>
  Private Sub Command_Progress(sender As Object, e As RasterCommandProgressEventArgs)
    Dim args As New ProgressEventArgs(e.Cancel, e.Percent)
    RaiseEvent Progress(Me, args)
    e.Cancel = args.Cancel
  End Sub
  Private Sub Codecs_LoadImage(sender As Object, e As Leadtools.Codecs.CodecsLoadImageEventArgs)
    Dim args As New ProgressEventArgs(e.Cancel, e.TotalPercent)
    RaiseEvent Progress(Me, args)
    e.Cancel = args.Cancel
  End Sub

#End Region

#Region "Methoden: Bildbearbeitung"

  ''' <summary>
  ''' Adds a copy of the given region of the current image as a new page at the end of the same
  ''' image and raises PageAdded.
  ''' </summary>
  Public Sub Clip(ByVal frame As MRectangle)
    AddPage(_Image, frame)
  End Sub
  ''' <summary>
  ''' Crops _Image in place. The frame is in top-left view coordinates and is converted with
  ''' RectangleToImage, because the stored data may use a different view perspective.
  ''' </summary>
  Public Sub Crop(ByVal frame As MRectangle)
    If (frame Is Nothing) Then
      Throw (New ArgumentNullException("frame"))
    End If

    Dim crop As New CropCommand
    With crop
      .Rectangle = _Image.RectangleToImage(RasterViewPerspective.TopLeft, New LeadRect(frame.X, frame.Y, frame.Width, frame.Height))
    End With

    AddHandler crop.Progress, AddressOf Command_Progress
    crop.Run(_Image)
  End Sub
  ''' <summary>
  ''' Cuts frame out of a full clone, resizes the original to the dinFrame size, fills it white and
  ''' pastes the cut region back at frame's offset relative to dinFrame. For example, frame at
  ''' (100,150) with dinFrame at (50,50) lands at (50,100). The clone is disposed in Finally even if
  ''' a command throws.
  ''' </summary>
  Public Sub Crop(ByVal frame As MRectangle, ByVal dinFrame As MRectangle)
    If (frame Is Nothing) Then
      Throw (New ArgumentNullException("frame"))
    End If
    If (dinFrame Is Nothing) Then
      Throw New ArgumentNullException("dinFrame")
    End If

    Dim kopie1 As RasterImage = _Image.CloneAll
    Try
    Dim crop As New CropCommand
    With crop
      .Rectangle = _Image.RectangleToImage(RasterViewPerspective.TopLeft, New LeadRect(frame.X, frame.Y, frame.Width, frame.Height))
    End With
    AddHandler crop.Progress, AddressOf Command_Progress
    crop.Run(kopie1)

    Dim size As New SizeCommand
    With size
      .Width = dinFrame.Width
      .Height = dinFrame.Height
    End With
    AddHandler size.Progress, AddressOf Command_Progress
    ' The size and white fill are applied to _Image only after the crop has been taken from the
    ' clone, so the source pixels are still intact when they are copied.
    size.Run(_Image)

    Dim fill As New FillCommand
    With fill
      .Color = RasterColor.White
    End With
    AddHandler fill.Progress, AddressOf Command_Progress
    fill.Run(_Image)

    Dim combine As New CombineFastCommand
    With combine
      .DestinationRectangle = New LeadRect(frame.X - dinFrame.X, frame.Y - dinFrame.Y, frame.Width, frame.Height)
      .SourcePoint = LeadPoint.Empty
      .DestinationImage = _Image
      .Flags = CombineFastCommandFlags.OperationAdd Or CombineFastCommandFlags.DestinationBlack
    End With
    AddHandler combine.Progress, AddressOf Command_Progress
    combine.Run(kopie1)

    Finally
      kopie1.Dispose()
    End Try
  End Sub
  Public Sub CropAuto()
    Dim crop As New AutoCropCommand
    AddHandler crop.Progress, AddressOf Command_Progress
    crop.Run(_Image)
  End Sub
  ''' <summary>
  ''' The flags value is passed as one raw combined number instead of named enum members.
  ''' </summary>
  Public Sub Deskew()
    Dim deskew As New DeskewCommand
    deskew.Flags = CType(&H10100010, DeskewCommandFlags)
    AddHandler deskew.Progress, AddressOf Command_Progress
    deskew.Run(_Image)
  End Sub
  Public Sub Despeckle()
    Dim despeckle As New DespeckleCommand
    AddHandler despeckle.Progress, AddressOf Command_Progress
    despeckle.Run(_Image)
  End Sub
  ''' <summary>
  ''' UseSize makes the command honour the minimum and maximum dot sizes. The call is bracketed by
  ''' StoreCompression and ReStoreCompression so the image ends up with its earlier RLE or Super
  ''' compression.
  ''' </summary>
  Public Sub DotRemove(ByVal minDotWidth As Integer, ByVal minDotHeight As Integer, ByVal maxDotWidth As Integer, ByVal maxDotHeight As Integer)
    StoreCompression()

    Dim dotRemove As New DotRemoveCommand
    With dotRemove
      .Flags = DotRemoveCommandFlags.UseSize
      .MinimumDotWidth = minDotWidth
      .MinimumDotHeight = minDotHeight
      .MaximumDotWidth = maxDotWidth
      .MaximumDotHeight = maxDotHeight
    End With
    AddHandler dotRemove.Progress, AddressOf Command_Progress
    dotRemove.Run(_Image)

    ' Komprimierung zurücksetzen
    ReStoreCompression()
  End Sub
  ''' <summary>
  ''' Horizontal True mirrors left to right; FlipVertical passes False to mirror top to bottom.
  ''' </summary>
  Public Sub FlipHorizontal()
    Dim flip As New FlipCommand
    With flip
      .Horizontal = True
    End With
    AddHandler flip.Progress, AddressOf Command_Progress
    flip.Run(_Image)
  End Sub
  Public Sub FlipVertical()
    Dim flip As New FlipCommand
    With flip
      .Horizontal = False
    End With
    AddHandler flip.Progress, AddressOf Command_Progress
    flip.Run(_Image)
  End Sub
  Public Sub Invert()
    Dim invert As New InvertCommand
    AddHandler invert.Progress, AddressOf Command_Progress
    invert.Run(_Image)
  End Sub
  Public Sub Load()
    LoadImage()
  End Sub
  ''' <summary>
  ''' The angle is given in hundredths of a degree, so 90 becomes 9000. Compression is saved and
  ''' reapplied around the rotation.
  ''' </summary>
  Public Sub Rotate90()
    StoreCompression()
    Dim rotate As New RotateCommand
    With rotate
      .Angle = 90 * 100
    End With
    AddHandler rotate.Progress, AddressOf Command_Progress
    rotate.Run(_Image)

    ' Komprimierung zurücksetzen
    ReStoreCompression()
  End Sub
  Public Sub Rotate180()
    Dim rotate As New RotateCommand
    With rotate
      .Angle = 180 * 100
    End With
    AddHandler rotate.Progress, AddressOf Command_Progress
    rotate.Run(_Image)
  End Sub
  Public Sub Rotate270()
    StoreCompression()

    Dim rotate As New RotateCommand
    With rotate
      .Angle = 270 * 100
    End With
    AddHandler rotate.Progress, AddressOf Command_Progress
    rotate.Run(_Image)

    ' Komprimierung zurücksetzen
    ReStoreCompression()
  End Sub
  ''' <summary>
  ''' Converts degrees to hundredths with rounding, so 1.5 becomes 150. White fills the corners that
  ''' a non-right angle exposes.
  ''' </summary>
  Public Sub Rotate(angle As Single)
    Dim rotate As New RotateCommand
    With rotate
      .Angle = CInt(angle * 100)
      .FillColor = RasterColor.White
    End With
    AddHandler rotate.Progress, AddressOf Command_Progress
    rotate.Run(_Image)
  End Sub
  ''' <summary>
  ''' Outbound is recorded before saving, so it holds the target path even if the save throws.
  ''' </summary>
  Public Sub Save(path As String)
    _Info.Outbound = path
    SaveImage(path)
  End Sub
  Public Sub Save(path As String, imageFormat As RasterImageFormat)
    _Info.Outbound = path
    SaveImage(path, imageFormat)
  End Sub
  ''' <summary>
  ''' Takes the DIN size in millimetres for the image's current alignment, converts it to pixels at
  ''' the current DPI, and resizes to exactly that. The content is stretched to fit, not cropped.
  ''' </summary>
  Public Sub SetSize(dinFormat As DinFormat)
    Dim info As ImageInfo = Me.Info
    Dim alignment As Alignment = info.Alignment
    Dim width As Single = PaperFormat.GetDinWidth(dinFormat, alignment)
    Dim height As Single = PaperFormat.GetDinHeight(dinFormat, alignment)
    Dim resX As Single = info.ResolutionX
    Dim resY As Single = info.ResolutionY
    Dim x As Integer = PaperFormat.PixelFromMillimeters(width, resX)
    Dim y As Integer = PaperFormat.PixelFromMillimeters(height, resY)

    Dim size As New SizeCommand
    With size
      .Width = x
      .Height = y
    End With
    AddHandler size.Progress, AddressOf Command_Progress
    size.Run(_Image)
  End Sub
  ''' <summary>
  ''' Resamples so the physical size stays the same, then stamps the new DPI. For example, 2480 px
  ''' at 300 dpi is 8.267 in, which gives 1653 px at 200 dpi. An old resolution of 0 gives infinity
  ''' and CInt throws OverflowException.
  ''' </summary>
  Public Sub SetResolution(dpiX As Integer, dpiY As Integer)
    Dim resX_old As Double = _Image.XResolution
    Dim resY_old As Double = _Image.YResolution
    Dim widthOld As Double = _Image.Width
    Dim heightOld As Double = _Image.Height
    Dim sizeFactorX As Double = widthOld / resX_old
    Dim sizeFactorY As Double = heightOld / resY_old
    Dim width As Integer = CInt(sizeFactorX * dpiX)
    Dim height As Integer = CInt(sizeFactorY * dpiY)

    Dim size As New SizeCommand
    With size
      .Width = width
      .Height = height
    End With
    AddHandler size.Progress, AddressOf Command_Progress
    size.Run(_Image)

    _Image.XResolution = dpiX
    _Image.YResolution = dpiY
  End Sub
  ''' <summary>
  ''' Scales both axes by the same factor, for example 1000x800 by 1.5 gives 1500x1200. CInt rounds
  ''' halves to even.
  ''' </summary>
  Public Sub Stretch(ByVal factor As Single)
    Dim width As Integer = _Image.Width
    Dim height As Integer = _Image.Height
    width = CInt(width * factor)
    height = CInt(height * factor)

    Dim size As New SizeCommand
    With size
      .Width = width
      .Height = height
    End With
    AddHandler size.Progress, AddressOf Command_Progress
    size.Run(_Image)
  End Sub
  ''' <summary>
  ''' Blends a picture over the middle of the image at half opacity (128 of 255). The picture is
  ''' first resampled so its longer side is half of the image's longer side. Example: image
  ''' 3000x2000 and picture 600x400 give a factor of 5/2 = 2.5, so 1500x1000 placed at (750,500).
  ''' Any exception yields False, and the converted picture is always disposed.
  ''' </summary>
  Public Function SetWatermark(image As System.Drawing.Image) As Boolean
    Dim result As Boolean = True
    Dim wmImage As RasterImage = Nothing
    Try
      Dim enableUnderlay As Boolean = False
      wmImage = RasterImageConverter.ConvertFromImage(image, ConvertFromImageOptions.None)
      If (enableUnderlay) Then
        _Image.Underlay(wmImage, RasterImageUnderlayFlags.None)
      Else
        Dim resFactor As Single
        Dim imageSize As Single
        Dim wmSize As Single
        imageSize = Math.Max(_Image.Width, _Image.Height)
        wmSize = Math.Max(wmImage.Width, wmImage.Height)
        resFactor = imageSize / wmSize
        resFactor /= 2

        'resizing wmImage
        Dim sizeCmd As New SizeCommand
        With sizeCmd
          .Width = CInt(wmImage.Width * resFactor)
          .Height = CInt(wmImage.Height * resFactor)
          .Flags = RasterSizeFlags.Resample
        End With
        sizeCmd.Run(wmImage)

        'setWatermark
        Dim center As Boolean = True
        Dim bwCommand As New AlphaBlendCommand
        With bwCommand
          If (center) Then
            .DestinationRectangle = New LeadRect((_Image.Width - wmImage.Width) \ 2, (_Image.Height - wmImage.Height) \ 2, wmImage.Width, wmImage.Height)
          Else
            .DestinationRectangle = New LeadRect(_Image.Width - wmImage.Width, _Image.Height - wmImage.Height, wmImage.Width, wmImage.Height)
          End If
          .SourcePoint = LeadPoint.Empty
          .SourceImage = wmImage
          .Opacity = 128
        End With

        bwCommand.Run(_Image)
      End If
    Catch
      result = False
    Finally
      If (wmImage IsNot Nothing) Then
        wmImage.Dispose()
      End If
    End Try
    Return result
  End Function

#End Region

#Region "Methoden"

  ''' <summary>
  ''' Clips from sourceImage and appends the result to _Image, which is the same object when called
  ''' from Clip.
  ''' </summary>
  Private Sub AddPage(sourceImage As RasterImage, clipFrame As MRectangle)
    Dim targetImage As RasterImage = CreateClipImage(sourceImage, clipFrame)

    _Image.AddPage(targetImage)
    RaiseEvent PageAdded(Me, New EventArgs)
  End Sub
  ''' <summary>
  ''' Converts the top-left view rectangle to image coordinates before cloning, so the copied region
  ''' matches what a viewer displayed.
  ''' </summary>
  Private Shared Function CreateClipImage(sourceImage As RasterImage, clipFrame As MRectangle) As RasterImage
    Dim rectClip As New LeadRect(clipFrame.X, clipFrame.Y, clipFrame.Width, clipFrame.Height)
    Dim rectImage As LeadRect = sourceImage.RectangleToImage(RasterViewPerspective.TopLeft, rectClip)

    Return sourceImage.Clone(rectImage)
  End Function
  ''' <summary>
  ''' Reads file information first so vector drawings can be sized before rasterizing. It then
  ''' loads, normalises 1-bpp images to RLE, fills _Info, swaps in the new image and raises Loaded.
  ''' If Load returns Nothing, Status stays Loading and nothing else changes.
  ''' </summary>
  Private Sub LoadImage()
    With _RasterCodecs
      Try
        _Status = ImageStatus.Loading

        .FastFileInfo = True
        Dim info As CodecsImageInfo
        info = .GetInformation(_Info.Path, True)

        ' Only vector files in the Dwf or Dwfx formats get a computed view size; any other file
        ' loads with whatever vector options are already set on the shared codecs.
        If (info.Vector.IsVectorFile) And ((info.Format = RasterImageFormat.Dwf Or info.Format = RasterImageFormat.Dwfx)) Then
          ' Vektorisierung mit Setup-Parametern
          Dim result As Boolean = True
          If (result) Then
            .Options.Vector.Load.BackgroundColor = RasterColor.White
            .Options.Vector.Load.ForceBackgroundColor = False
            .Options.Vector.Load.BitsPerPixel = 8

            ' Treats the drawing's extents as pixels at a 300 dpi base and scales them to the
            ' configured raster resolution. For example, 2480 units at 600 dpi gives a factor of
            ' 2, so 4960 px.
            Dim widthRaster As Double = Math.Abs(info.Vector.ParallelogramMaxX - info.Vector.ParallelogramMinX)
            Dim heightRaster As Double = Math.Abs(info.Vector.ParallelogramMaxY - info.Vector.ParallelogramMinY)
            Dim dpiVectorX As Double = 300
            Dim dpiVectorY As Double = 300


            Dim resX As Double = _LoadOptions.RasterizeResolutionVector
            Dim resY As Double = _LoadOptions.RasterizeResolutionVector
            Dim factorX As Double = resX / dpiVectorX
            Dim factorY As Double = resY / dpiVectorY
            Dim widthPixels As Double = widthRaster * factorX
            Dim heightPixels As Double = heightRaster * factorY
            widthPixels = Math.Round(widthPixels)
            heightPixels = Math.Round(heightPixels)
            Dim widthMM As Double = PaperFormat.MillimetersFromPixel(CInt(widthPixels), CSng(resX))
            Dim heightMM As Double = PaperFormat.MillimetersFromPixel(CInt(heightPixels), CSng(resY))
            Dim dinFormat As DinFormat = PaperFormat.EstimateDinFormat(CSng(widthMM), CSng(heightMM))
            Dim width As Integer = CInt(widthPixels)
            Dim height As Integer = CInt(heightPixels)

            ' When the size is close to a DIN format, the view is snapped to that format's exact
            ' pixel size. Each axis must be within 5 percent, measured as smaller over larger
            ' above 0.95: 4800 against 4961 gives 0.968 and snaps, while 4500 gives 0.907 and
            ' keeps the computed size.
            If (dinFormat <> DinFormat.Oversized) Then
              'Falls schon exakte Größe vorhanden: Setzen

              'DIN-Format setzen
              Dim alignment As Alignment = PaperFormat.GetAlignment(CSng(widthMM), CSng(heightMM))
              Dim widthDin As Double = PaperFormat.GetDinWidth(dinFormat, alignment)
              Dim heightDin As Double = PaperFormat.GetDinHeight(dinFormat, alignment)
              Dim dinX As Double = PaperFormat.PixelFromMillimeters(CSng(widthDin), CSng(resX))
              Dim dinY As Double = PaperFormat.PixelFromMillimeters(CSng(heightDin), CSng(resY))

              Dim setCropPerspective As Boolean = True
              If (dinX <= widthPixels) Then
                setCropPerspective = dinX / widthPixels > 0.95
              Else
                setCropPerspective = widthPixels / dinX > 0.95
              End If


              If (setCropPerspective) Then
                'Aufnahmefehler von 5%
                If (dinY <= heightPixels) Then
                  setCropPerspective = dinY / heightPixels > 0.95
                Else
                  setCropPerspective = heightPixels / dinY > 0.95
                End If
              End If

              If (setCropPerspective) Then
                width = CInt(dinX)
                height = CInt(dinY)
              End If
            End If

            .Options.Load.XResolution = _LoadOptions.RasterizeResolutionVector
            .Options.Load.YResolution = _LoadOptions.RasterizeResolutionVector
            .Options.Vector.Load.ViewWidth = width
            .Options.Vector.Load.ViewHeight = height
            .Options.Vector.Load.ViewMode = CodecsVectorViewMode.CropPerspective
          End If
        End If

        ' Requests compressed loading; this option is set on every load, not only for vector
        ' files.
        .Options.Load.Compressed = True

        .Options.RasterizeDocument.Load.XResolution = _LoadOptions.RasterizeResolutionDocument
        .Options.RasterizeDocument.Load.YResolution = _LoadOptions.RasterizeResolutionDocument

        Dim image As RasterImage = Nothing
        ' A failed codec load goes to the outer handler, which resets Status to Undefined and
        ' rethrows. _Image keeps its previous value, and Loaded is not raised.
        If (_LoadOptions.UseMaxPages) Then
          ' Loads pages 1 through the smaller of the file's page count and MaxPages, so 10 pages
          ' with MaxPages 3 loads pages 1 to 3.
          Dim maxPages As Integer = Math.Min(info.TotalPages, _LoadOptions.MaxPages)
          image = .Load(_Info.Path, 0, Leadtools.Codecs.CodecsLoadByteOrder.Rgb, 1, maxPages)
        Else
          image = .Load(_Info.Path)
        End If
        If (image IsNot Nothing) Then
          ' Uncompressed 1-bpp images are converted to RLE so bitonal pages are held compressed in
          ' memory.
          If (image.BitsPerPixel = 1) And (Not image.IsCompressed) Then
            image.ChangeCompression(RasterCompression.Rle)
          End If

          ' Stored on the image so SaveImage can tell whether a target extension matches the
          ' format the file came from.
          image.OriginalFormat = info.Format

          _Info.Directory = IO.Path.GetDirectoryName(_Info.Path)
          _Info.Extension = IO.Path.GetExtension(_Info.Path)
          _Info.NameWithExtension = IO.Path.GetFileName(_Info.Path)
          _Info.NameWithoutExtension = IO.Path.GetFileNameWithoutExtension(_Info.Path)
          _Info.Outbound = _Info.Path
          _Info.ImageFormat = image.OriginalFormat
          _Info.FormatDescription = image.OriginalFormat.ToString
          _Info.PixelFormat = image.OriginalFormat.ToString
          _Info.IsLoaded = True
          ' The old image's Changed handler is removed before disposal, so only the new image
          ' raises Changed through this instance.
          If (_Image IsNot Nothing) Then
            RemoveHandler _Image.Changed, AddressOf Image_Changed
            _Image.Dispose()
          End If
          _Image = image
          AddHandler _Image.Changed, AddressOf Image_Changed
          _Status = ImageStatus.Ready
          RaiseEvent Loaded(Me, New EventArgs)
        End If
      Catch ex As Exception
        ' On any failure, Status returns to Undefined and the exception is rethrown; _Image and
        ' Loaded are untouched.
        _Status = ImageStatus.Undefined
        Throw
      Finally
      End Try
    End With
  End Sub
  ''' <summary>
  ''' If the extension fits the original format, the file is saved in that format with bits per
  ''' pixel 0. Otherwise the format is the default for the extension, and for JPEG-compressed
  ''' formats the bit depth is moved to the closest one that format can write. The JPEG quality is
  ''' set in both branches.
  ''' </summary>
  Private Sub SaveImage(path As String)
    With _RasterCodecs
      Try
        Dim fileExtension As String = IO.Path.GetExtension(path)
        If (FileExtensionMatchesImageFormat(fileExtension, _Image.OriginalFormat)) Then
          .Options.Jpeg.Save.QualityFactor = _SaveOptions.QualityFactor


          .Save(_Image, path, _Image.OriginalFormat, 0)

        Else
          Dim imageFormat As RasterImageFormat
          imageFormat = GetImageFormatDefault(fileExtension)
          .Options.Jpeg.Save.QualityFactor = _SaveOptions.QualityFactor

          Dim bitsPerPixel As Integer = 0
          If (ImageFiles.UsesJPegCompression(imageFormat)) Then
            bitsPerPixel = ImageFiles.GetClosestWriteSupportedBitsPerPixel(imageFormat, _Image.BitsPerPixel)
          End If
          .Save(_Image, path, imageFormat, bitsPerPixel)
        End If

      Catch
        Throw
      Finally
      End Try
    End With
  End Sub
  ''' <summary>
  ''' Public overload with an explicit format. Unknown is rejected, and an extension that does not
  ''' fit the format throws ArgumentException instead of choosing another format.
  ''' </summary>
  Public Sub SaveImage(path As String, imageFormat As RasterImageFormat)
    If (imageFormat = RasterImageFormat.Unknown) Then
      Throw New ArgumentException("Ungültiges Bild-Format: " & imageFormat.ToString, "imageFormat")
    End If
    With _RasterCodecs
      Try
        Dim fileExtension As String = IO.Path.GetExtension(path)
        If (FileExtensionMatchesImageFormat(fileExtension, imageFormat)) Then
          .Options.Jpeg.Save.QualityFactor = _SaveOptions.QualityFactor
          Dim bitsPerPixel As Integer = 0
          If (ImageFiles.UsesJPegCompression(imageFormat)) Then
            bitsPerPixel = ImageFiles.GetClosestWriteSupportedBitsPerPixel(imageFormat, _Image.BitsPerPixel)
          End If

          .Save(_Image, path, imageFormat, bitsPerPixel)
        Else
          Throw New ArgumentException("Dateiendung und Bild-Format stimmen nicht überein: " & fileExtension & "<>" & imageFormat.ToString, "imageFormat")
        End If

      Catch
        Throw
      Finally
      End Try
    End With
  End Sub
  Private Shared Function FileExtensionMatchesImageFormat(fileExtension As String, imageFormat As RasterImageFormat) As Boolean
    Return ImageFiles.FileExtensionMatchesImageFormat(fileExtension, imageFormat)
  End Function
  Private Shared Function GetImageFormatDefault(fileExtension As String) As RasterImageFormat
    Return ImageFiles.GetImageFormatDefault(ImageFiles.GetImageFileType(fileExtension))
  End Function
  ''' <summary>
  ''' Maps the three compression kinds to display text and throws ArgumentException for any other
  ''' value.
  ''' </summary>
  Private Shared Function CompressionToString(compression As RasterCompression) As String
    Dim result As String = String.Empty
    Select Case compression
      Case Leadtools.RasterCompression.None
        result = "Keine"
      Case Leadtools.RasterCompression.Rle
        result = "RLE"
      Case Leadtools.RasterCompression.Super
        result = "Super"
      Case Else
        Throw New ArgumentException("Für diesen Komprimierungs-Typ ist keine Zeichenkette verfügbar: " & compression.ToString, "compression")
    End Select
    Return result
  End Function
  ''' <summary>
  ''' Super compression takes precedence, because the Super check runs after the plain compressed
  ''' check.
  ''' </summary>
  Private Shared Function GetCompression(ByRef image As RasterImage) As RasterCompression
    Dim compression As RasterCompression = RasterCompression.None
    If (image.IsCompressed) Then
      compression = RasterCompression.Rle
    End If
    If (image.IsSuperCompressed) Then
      compression = RasterCompression.Super
    End If
    Return compression
  End Function
  ''' <summary>
  ''' Uses the same precedence as GetCompression: None, then Rle if compressed, then Super if
  ''' super-compressed.
  ''' </summary>
  Private Sub StoreCompression()
    _PrevCompression = RasterCompression.None
    If (_Image.IsCompressed) Then
      _PrevCompression = RasterCompression.Rle
    End If
    If (_Image.IsSuperCompressed) Then
      _PrevCompression = RasterCompression.Super
    End If
  End Sub
  ''' <summary>
  ''' Does nothing when the stored value is None, so an uncompressed image is never recompressed.
  ''' The compression is changed only if the operation altered it, and the stored value is then
  ''' cleared so a repeated call is a no-op.
  ''' </summary>
  Private Sub ReStoreCompression()
    If (_PrevCompression <> RasterCompression.None) Then
      If (_PrevCompression <> GetCompression(_Image)) Then
        _Image.ChangeCompression(_PrevCompression)
      End If
      _PrevCompression = RasterCompression.None
    End If
  End Sub
  ''' <summary>
  ''' Converts the pixel size and DPI of the current image to millimetres and asks PaperFormat for
  ''' the nearest DIN size.
  ''' </summary>
  Public Function EstimateDinFormat() As DinFormat
    Dim widthMM As Single = PaperFormat.MillimetersFromPixel(_Image.Width, _Image.XResolution)
    Dim heightMM As Single = PaperFormat.MillimetersFromPixel(_Image.Height, _Image.YResolution)
    Return PaperFormat.EstimateDinFormat(widthMM, heightMM)
  End Function
  ''' <summary>
  ''' Same millimetre conversion as EstimateDinFormat, but the match is picked from the caller's
  ''' list of formats.
  ''' </summary>
  Public Function EstimatePaperFormat(paperFormats As PaperFormat()) As PaperFormat
    Dim widthMM As Single = PaperFormat.MillimetersFromPixel(_Image.Width, _Image.XResolution)
    Dim heightMM As Single = PaperFormat.MillimetersFromPixel(_Image.Height, _Image.YResolution)
    Return PaperFormat.EstimatePaperFormat(widthMM, heightMM, paperFormats)
  End Function

#End Region

#Region "Methoden: Barcodes"

  ''' <summary>
  ''' Reads barcodes of the given symbologies within range. A non-empty pattern keeps only values
  ''' that Regex.IsMatch finds anywhere in the value, unless the pattern is anchored. Any exception,
  ''' including a Nothing pattern, clears the partial results and returns an empty array.
  ''' </summary>
  Public Function ReadBarcodes(range As LogicalRectangle, symbologies As Leadtools.Barcode.BarcodeSymbology(), Optional barcodePattern As String = "") As String()
    Dim result As New List(Of String)
    Try
      Dim barcodes As Leadtools.Barcode.BarcodeData()
      barcodes = LeadBarcode.BarcodeEngine.Reader.ReadBarcodes(_Image, range, 0, symbologies)
      For Each barcodeData As Leadtools.Barcode.BarcodeData In barcodes
        'Nur Barcodes aufnehmen die Suchmuster enhalten, falls vorhanden
        If (barcodePattern.Length > 0) Then
          If (Regex.IsMatch(barcodeData.Value, barcodePattern)) Then
            result.Add(barcodeData.Value)
          End If
        Else
          result.Add(barcodeData.Value)
        End If

      Next barcodeData
    Catch ex As Exception
      result.Clear()
    End Try
    Return result.ToArray
  End Function

#End Region

End Class
