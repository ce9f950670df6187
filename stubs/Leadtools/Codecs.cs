// Stand-in for the Leadtools imaging SDK (namespace Leadtools.Codecs): file information, loading and
// saving. JPEG, PNG, BMP and GIF go through GDI+; TIFF through LibTiff.Net (libgdiplus writes neither
// several pages, 1-bit nor the resolution); PDF is written with PDFsharp from the page images. Reading
// a PDF or a vector/CAD file needs a renderer: PDFs load as blank pages of their page count and size,
// vector formats are reported as not supported.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using BitMiracle.LibTiff.Classic;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;

namespace Leadtools.Codecs
{
    /// <summary>
    /// Imitates the codec class by reading each file's first eight bytes (Detect) and grouping the
    /// format into TIFF, PDF, GDI+ or vector kinds (Kind). GetInformation, Load and Save each
    /// dispatch on that kind. Load gathers the requested pages through one callback into a single
    /// RasterImage and throws when no page was loaded. Save maps QualityFactor to a 0 to 100
    /// encoder quality, so the default 20 gives (255 − 20) × 100 / 253 = 92. Flatten blends
    /// transparency over white and reduces colour to grey or black and white before GDI+ and PDF
    /// writes. A saved JPEG's JFIF density is written over afterwards.
    /// </summary>
    public enum CodecsVectorViewMode { UseBest, CropPerspective }
    public enum CodecsLoadByteOrder { Rgb, Bgr }

    public class CodecsLoadImageEventArgs : EventArgs
    {
        public bool Cancel { get; set; }
        public int TotalPercent { get; set; }
    }

    public class CodecsVectorImageInfo
    {
        public bool IsVectorFile { get; internal set; }
        public double ParallelogramMinX { get; internal set; }
        public double ParallelogramMaxX { get; internal set; }
        public double ParallelogramMinY { get; internal set; }
        public double ParallelogramMaxY { get; internal set; }
    }

    public class CodecsImageInfo
    {
        public RasterImageFormat Format { get; internal set; }
        public int TotalPages { get; internal set; }
        public CodecsVectorImageInfo Vector { get; } = new CodecsVectorImageInfo();
    }

    public class CodecsVectorLoadOptions
    {
        public RasterColor BackgroundColor { get; set; }
        public bool ForceBackgroundColor { get; set; }
        public int BitsPerPixel { get; set; }
        public int ViewWidth { get; set; }
        public int ViewHeight { get; set; }
        public CodecsVectorViewMode ViewMode { get; set; }
    }
    public class CodecsVectorOptions { public CodecsVectorLoadOptions Load { get; } = new CodecsVectorLoadOptions(); }
    public class CodecsLoadOptions
    {
        public int XResolution { get; set; }
        public int YResolution { get; set; }
        public bool Compressed { get; set; }
    }
    public class CodecsRasterizeDocumentLoadOptions
    {
        public int XResolution { get; set; } = 150;
        public int YResolution { get; set; } = 150;
    }
    public class CodecsRasterizeDocumentOptions { public CodecsRasterizeDocumentLoadOptions Load { get; } = new CodecsRasterizeDocumentLoadOptions(); }
    public class CodecsJpegSaveOptions
    {
        /// <summary>2 is the best quality, 255 the smallest file.</summary>
        public int QualityFactor { get; set; } = 20;
    }
    public class CodecsJpegOptions { public CodecsJpegSaveOptions Save { get; } = new CodecsJpegSaveOptions(); }
    public class CodecsOptions
    {
        public CodecsVectorOptions Vector { get; } = new CodecsVectorOptions();
        public CodecsLoadOptions Load { get; } = new CodecsLoadOptions();
        public CodecsRasterizeDocumentOptions RasterizeDocument { get; } = new CodecsRasterizeDocumentOptions();
        public CodecsJpegOptions Jpeg { get; } = new CodecsJpegOptions();
    }

    public class RasterCodecs
    {
        public bool FastFileInfo { get; set; }
        public CodecsOptions Options { get; } = new CodecsOptions();

        public CodecsImageInfo GetInformation(string fileName, bool totalPages)
        {
            var info = new CodecsImageInfo { Format = Detect(fileName), TotalPages = 1 };
            switch (Kind(info.Format))
            {
                case 'T': using (var t = OpenTiff(fileName, "r")) { info.TotalPages = t.NumberOfDirectories(); info.Format = TiffFormat(t); } break;
                case 'P': using (var d = PdfReader.Open(fileName, PdfDocumentOpenMode.Import)) info.TotalPages = d.PageCount; break;
                case 'V': info.Vector.IsVectorFile = true; break;
            }
            return info;
        }

        public RasterImage Load(string fileName) { return Load(fileName, 0, CodecsLoadByteOrder.Rgb, 1, -1); }

        /// <summary>Loads pages firstPage..lastPage (1-based; -1 is the last page). bitsPerPixel 0 keeps the file's.</summary>
        public RasterImage Load(string fileName, int bitsPerPixel, CodecsLoadByteOrder order, int firstPage, int lastPage)
        {
            RasterImageFormat format = Detect(fileName);
            RasterImage image = null;
            Action<Bitmap, int, int, int> add = (b, bpp, xr, yr) =>
            {
                bpp = bitsPerPixel > 0 ? bitsPerPixel : bpp;
                if (image == null) image = new RasterImage(b, bpp, xr, yr); else image.AddPage(b, bpp, xr, yr);
            };
            switch (Kind(format))
            {
                case 'T':
                    using (var t = OpenTiff(fileName, "r"))
                    {
                        int last = lastPage < 1 ? t.NumberOfDirectories() : Math.Min(lastPage, t.NumberOfDirectories());
                        for (int p = firstPage; p <= last; p++)
                        {
                            t.SetDirectory((short)(p - 1));
                            int w = t.GetField(TiffTag.IMAGEWIDTH)[0].ToInt(), h = t.GetField(TiffTag.IMAGELENGTH)[0].ToInt();
                            var raster = new int[w * h];
                            t.ReadRGBAImageOriented(w, h, raster, Orientation.TOPLEFT);
                            for (int i = 0; i < raster.Length; i++)
                                raster[i] = Color.FromArgb(Tiff.GetA(raster[i]), Tiff.GetR(raster[i]), Tiff.GetG(raster[i]), Tiff.GetB(raster[i])).ToArgb();
                            int bps = Field(t, TiffTag.BITSPERSAMPLE, 1), spp = Field(t, TiffTag.SAMPLESPERPIXEL, 1);
                            float dpi = Field(t, TiffTag.RESOLUTIONUNIT, 2) == 3 ? 2.54f : 1f;
                            add(RasterImage.MakeBitmap(w, h, raster), bps * Math.Min(spp, 3),
                                (int)Math.Round(FieldF(t, TiffTag.XRESOLUTION) * dpi), (int)Math.Round(FieldF(t, TiffTag.YRESOLUTION) * dpi));
                        }
                    }
                    break;
                case 'P':
                    using (var d = PdfReader.Open(fileName, PdfDocumentOpenMode.Import))
                    {
                        int xr = Options.RasterizeDocument.Load.XResolution, yr = Options.RasterizeDocument.Load.YResolution;
                        int last = lastPage < 1 ? d.PageCount : Math.Min(lastPage, d.PageCount);
                        for (int p = firstPage; p <= last; p++)
                        {
                            PdfPage page = d.Pages[p - 1];
                            var b = new Bitmap((int)Math.Round(page.Width.Point / 72 * xr), (int)Math.Round(page.Height.Point / 72 * yr), PixelFormat.Format32bppArgb);
                            using (var g = Graphics.FromImage(b)) g.Clear(Color.White);
                            add(b, 24, xr, yr);
                        }
                    }
                    break;
                case 'G':
                    using (var src = System.Drawing.Image.FromFile(fileName))
                    {
                        int bpp = System.Drawing.Image.GetPixelFormatSize(src.PixelFormat);
                        int[] jfif = format == RasterImageFormat.Jpeg ? JfifDensity(fileName, null) : null;
                        add(RasterImage.Copy(src), bpp == 32 ? 24 : bpp, jfif?[0] ?? Dpi(src.HorizontalResolution), jfif?[1] ?? Dpi(src.VerticalResolution));
                    }
                    break;
                default:
                    throw new NotSupportedException("Format not supported: " + format);
            }
            if (image == null) throw new ArgumentOutOfRangeException("firstPage");
            image.OriginalFormat = format;
            return image;
        }

        /// <summary>Writes all pages (TIFF, PDF) or the current page. bitsPerPixel 0 keeps the image's; CCITT formats are 1-bit.</summary>
        public void Save(RasterImage image, string fileName, RasterImageFormat format, int bitsPerPixel)
        {
            int quality = Math.Max(0, Math.Min(100, (255 - Options.Jpeg.Save.QualityFactor) * 100 / 253));
            switch (Kind(format))
            {
                case 'T': SaveTiff(image, fileName, format, bitsPerPixel, quality); break;
                case 'P': SavePdf(image, fileName, format, quality); break;
                case 'G':
                    using (var b = Flatten(image.Bitmap, bitsPerPixel > 0 ? bitsPerPixel : image.BitsPerPixel))
                    {
                        b.SetResolution(image.XResolution, image.YResolution);
                        if (format == RasterImageFormat.Png) b.Save(fileName, ImageFormat.Png);
                        else if (format == RasterImageFormat.Bmp) b.Save(fileName, ImageFormat.Bmp);
                        else if (format == RasterImageFormat.Gif) b.Save(fileName, ImageFormat.Gif);
                        else { SaveJpeg(b, fileName, quality); JfifDensity(fileName, new[] { image.XResolution, image.YResolution }); }
                    }
                    break;
                default:
                    throw new NotSupportedException("Format not supported for saving: " + format);
            }
        }

        static void SaveJpeg(Bitmap b, Stream stream, int quality)
        {
            var p = new EncoderParameters(1);
            p.Param[0] = new EncoderParameter(Encoder.Quality, (long)quality);
            b.Save(stream, ImageCodecInfo.GetImageEncoders().First(c => c.FormatID == ImageFormat.Jpeg.Guid), p);
        }
        static void SaveJpeg(Bitmap b, string fileName, int quality) { using (var s = File.Create(fileName)) SaveJpeg(b, s, quality); }

        /// <summary>A 24-bit copy, reduced to black and white for 1 bit and to grey for 8 bits.</summary>
        static Bitmap Flatten(Bitmap source, int bpp)
        {
            int[] px = RasterImage.Pixels(source);
            for (int i = 0; i < px.Length; i++)
            {
                int c = px[i], a = (c >> 24) & 255, l;
                if (a < 255) c = Color.FromArgb(Blend(c >> 16, a), Blend(c >> 8, a), Blend(c, a)).ToArgb();
                if (bpp == 1) c = RasterImage.Luminance(c) < 128 ? Color.Black.ToArgb() : -1;
                else if (bpp == 8) { l = RasterImage.Luminance(c); c = Color.FromArgb(l, l, l).ToArgb(); }
                px[i] = c | unchecked((int)0xFF000000);
            }
            using (var b32 = RasterImage.MakeBitmap(source.Width, source.Height, px))
                return b32.Clone(new Rectangle(0, 0, source.Width, source.Height), PixelFormat.Format24bppRgb);
        }
        static int Blend(int channel, int alpha) { return ((channel & 255) * alpha + 255 * (255 - alpha)) / 255; }

        void SaveTiff(RasterImage image, string fileName, RasterImageFormat format, int bitsPerPixel, int quality)
        {
            Compression compression;
            switch (format)
            {
                case RasterImageFormat.TifLzw: compression = Compression.LZW; break;
                case RasterImageFormat.TifZip: compression = Compression.ADOBE_DEFLATE; break;
                case RasterImageFormat.TifJpeg: case RasterImageFormat.TifJpeg411: case RasterImageFormat.TifJpeg422: compression = Compression.JPEG; break;
                case RasterImageFormat.Ccitt: compression = Compression.CCITTRLE; break;
                case RasterImageFormat.CcittGroup31Dim: case RasterImageFormat.CcittGroup32Dim: compression = Compression.CCITTFAX3; break;
                case RasterImageFormat.CcittGroup4: compression = Compression.CCITTFAX4; break;
                default: compression = Compression.NONE; break;
            }
            bool ccitt = format >= RasterImageFormat.Ccitt && format <= RasterImageFormat.CcittGroup4;
            using (var t = OpenTiff(fileName, "w"))
            {
                int p = 0;
                foreach (RasterImage.Pg pg in image.Pages)
                {
                    int bpp = ccitt ? 1 : bitsPerPixel > 0 ? bitsPerPixel : pg.Bpp;
                    bpp = compression == Compression.JPEG ? (bpp <= 8 ? 8 : 24) : bpp <= 1 ? 1 : bpp <= 8 ? 8 : 24;
                    int w = pg.B.Width, h = pg.B.Height, spp = bpp == 24 ? 3 : 1;
                    t.SetField(TiffTag.IMAGEWIDTH, w);
                    t.SetField(TiffTag.IMAGELENGTH, h);
                    t.SetField(TiffTag.BITSPERSAMPLE, bpp == 1 ? 1 : 8);
                    t.SetField(TiffTag.SAMPLESPERPIXEL, spp);
                    t.SetField(TiffTag.PHOTOMETRIC, bpp == 24 ? Photometric.RGB : bpp == 1 ? Photometric.MINISWHITE : Photometric.MINISBLACK);
                    t.SetField(TiffTag.PLANARCONFIG, PlanarConfig.CONTIG);
                    t.SetField(TiffTag.COMPRESSION, bpp > 1 && ccitt ? Compression.NONE : compression);
                    if (compression == Compression.JPEG) t.SetField(TiffTag.JPEGQUALITY, quality);
                    if (format == RasterImageFormat.CcittGroup32Dim) t.SetField(TiffTag.GROUP3OPTIONS, Group3Opt.ENCODING2D);
                    t.SetField(TiffTag.ROWSPERSTRIP, compression == Compression.JPEG ? 16 : h);
                    t.SetField(TiffTag.XRESOLUTION, (float)pg.XRes);
                    t.SetField(TiffTag.YRESOLUTION, (float)pg.YRes);
                    t.SetField(TiffTag.RESOLUTIONUNIT, ResUnit.INCH);
                    t.SetField(TiffTag.SUBFILETYPE, image.PageCount > 1 ? FileType.PAGE : 0);
                    t.SetField(TiffTag.PAGENUMBER, p++, image.PageCount);
                    int[] px = RasterImage.Pixels(pg.B);
                    var row = new byte[bpp == 1 ? (w + 7) / 8 : w * spp];
                    for (int y = 0; y < h; y++)
                    {
                        Array.Clear(row, 0, row.Length);
                        for (int x = 0; x < w; x++)
                        {
                            int c = px[y * w + x];
                            if (bpp == 1) { if (RasterImage.Luminance(c) < 128) row[x >> 3] |= (byte)(0x80 >> (x & 7)); }
                            else if (bpp == 8) row[x] = (byte)RasterImage.Luminance(c);
                            else { row[3 * x] = (byte)(c >> 16); row[3 * x + 1] = (byte)(c >> 8); row[3 * x + 2] = (byte)c; }
                        }
                        t.WriteScanline(row, y);
                    }
                    t.WriteDirectory();
                }
            }
        }

        void SavePdf(RasterImage image, string fileName, RasterImageFormat format, int quality)
        {
            bool jpeg = format >= RasterImageFormat.RasPdfJpeg && format <= RasterImageFormat.RasPdfJpeg411;
            bool bitonal = format >= RasterImageFormat.RasPdfG31Dim && format <= RasterImageFormat.RasPdfG4;
            using (var doc = new PdfDocument())
            {
                foreach (RasterImage.Pg pg in image.Pages)
                {
                    var stream = new MemoryStream();
                    using (var b = Flatten(pg.B, bitonal ? 1 : pg.Bpp))
                        if (jpeg) SaveJpeg(b, stream, quality); else b.Save(stream, ImageFormat.Png);
                    stream.Position = 0;
                    PdfPage page = doc.AddPage();
                    page.Width = XUnit.FromPoint(pg.B.Width * 72.0 / pg.XRes);
                    page.Height = XUnit.FromPoint(pg.B.Height * 72.0 / pg.YRes);
                    using (var g = XGraphics.FromPdfPage(page))
                    using (var x = XImage.FromStream(stream))
                        g.DrawImage(x, 0, 0, page.Width.Point, page.Height.Point);
                }
                doc.Save(fileName);
            }
        }

        /// <summary>T = TIFF, P = PDF, G = through GDI+, V = vector/CAD.</summary>
        static char Kind(RasterImageFormat f)
        {
            if (f == RasterImageFormat.Tif || f == RasterImageFormat.TifJpeg || f == RasterImageFormat.TifLzw || f == RasterImageFormat.TifZip
                || f == RasterImageFormat.TifJpeg411 || f == RasterImageFormat.TifJpeg422 || (f >= RasterImageFormat.Ccitt && f <= RasterImageFormat.CcittGroup4)) return 'T';
            if ((f >= RasterImageFormat.RasPdf && f <= RasterImageFormat.RasPdfJpeg411) || f == RasterImageFormat.RasPdfLzw) return 'P';
            if (f == RasterImageFormat.Plt || f == RasterImageFormat.Dwf || f == RasterImageFormat.Dwfx) return 'V';
            return f == RasterImageFormat.Unknown ? '?' : 'G';
        }

        /// <summary>The format from the file's first bytes (PLT, a plain HPGL text, by its extension).</summary>
        static RasterImageFormat Detect(string fileName)
        {
            var head = new byte[8];
            using (var s = File.OpenRead(fileName)) s.Read(head, 0, head.Length);
            string text = System.Text.Encoding.ASCII.GetString(head), ext = Path.GetExtension(fileName).ToLowerInvariant();
            if (text.StartsWith("II*\0") || text.StartsWith("MM\0*")) return RasterImageFormat.Tif;
            if (head[0] == 0xFF && head[1] == 0xD8) return RasterImageFormat.Jpeg;
            if (head[0] == 0x89 && text.Substring(1, 3) == "PNG") return RasterImageFormat.Png;
            if (text.StartsWith("BM")) return RasterImageFormat.Bmp;
            if (text.StartsWith("GIF8")) return RasterImageFormat.Gif;
            if (text.StartsWith("%PDF")) return RasterImageFormat.RasPdf;
            if (text.StartsWith("(DWF V")) return RasterImageFormat.Dwf;
            if (text.StartsWith("PK") && ext == ".dwfx") return RasterImageFormat.Dwfx;
            if (ext == ".plt") return RasterImageFormat.Plt;
            throw new InvalidDataException("Unknown or unsupported file format: " + fileName);
        }

        static RasterImageFormat TiffFormat(Tiff t)
        {
            switch ((Compression)Field(t, TiffTag.COMPRESSION, 1))
            {
                case Compression.LZW: return RasterImageFormat.TifLzw;
                case Compression.ADOBE_DEFLATE: case Compression.DEFLATE: return RasterImageFormat.TifZip;
                case Compression.JPEG: case Compression.OJPEG: return RasterImageFormat.TifJpeg;
                case Compression.CCITTRLE: return RasterImageFormat.Ccitt;
                case Compression.CCITTFAX3: return (Field(t, TiffTag.GROUP3OPTIONS, 0) & 1) != 0 ? RasterImageFormat.CcittGroup32Dim : RasterImageFormat.CcittGroup31Dim;
                case Compression.CCITTFAX4: return RasterImageFormat.CcittGroup4;
                default: return RasterImageFormat.Tif;
            }
        }

        static Tiff OpenTiff(string fileName, string mode)
        {
            Tiff.SetErrorHandler(new TiffErrors());
            Tiff t = Tiff.Open(fileName, mode);
            if (t == null) throw new InvalidDataException("Cannot open TIFF file: " + fileName);
            return t;
        }
        sealed class TiffErrors : TiffErrorHandler
        {
            public override void ErrorHandler(Tiff tif, string method, string format, params object[] args) { throw new InvalidDataException(method + ": " + string.Format(format, args)); }
            public override void WarningHandler(Tiff tif, string method, string format, params object[] args) { }
        }
        static int Field(Tiff t, TiffTag tag, int fallback) { FieldValue[] v = t.GetField(tag); return v == null ? fallback : v[0].ToInt(); }
        static float FieldF(Tiff t, TiffTag tag) { FieldValue[] v = t.GetField(tag); return v == null ? 96 : v[0].ToFloat(); }
        /// <summary>Reads (density null) or writes the dpi in a JPEG's JFIF header, which libgdiplus neither reads nor writes.</summary>
        static int[] JfifDensity(string fileName, int[] density)
        {
            var b = new byte[18];
            using (var s = new FileStream(fileName, FileMode.Open, density == null ? FileAccess.Read : FileAccess.ReadWrite))
            {
                if (s.Read(b, 0, b.Length) < b.Length || b[2] != 0xFF || b[3] != 0xE0 || System.Text.Encoding.ASCII.GetString(b, 6, 5) != "JFIF\0") return null;
                if (density == null)
                {
                    double f = b[13] == 1 ? 1 : b[13] == 2 ? 2.54 : 0;
                    return f == 0 ? null : new[] { (int)Math.Round((b[14] << 8 | b[15]) * f), (int)Math.Round((b[16] << 8 | b[17]) * f) };
                }
                // Only the units and the two densities (bytes 13 to 17) are written over.
                s.Position = 13;
                s.Write(new byte[] { 1, (byte)(density[0] >> 8), (byte)density[0], (byte)(density[1] >> 8), (byte)density[1] }, 0, 5);
            }
            return density;
        }
        static int Dpi(float resolution) { return resolution > 0 ? (int)Math.Round(resolution) : 96; }
    }
}
