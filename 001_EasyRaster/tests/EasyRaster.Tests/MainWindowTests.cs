/*
 * Drives the main window end to end. Each test builds images in the folder dir with Page and
 * MakeFile and loads them. It then triggers commands by invoking ribbon item clicks through
 * reflection, by pressing keys through the shortcut collection or the form's key events, or by
 * dragging the mouse on the viewer. It checks private fields read by reflection, and uses Shown,
 * which saves the page and reads it back as a Bitmap. Dialogs that open are answered by handlers
 * queued in answers before the triggering action, in the order the dialogs appear. The texts in
 * messages are checked as well.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using EasyRaster.WF;
using Leadtools;
using Leadtools.Codecs;
using Leadtools.Drawing;
using Leadtools.WinForms;
using MideNo;
using Xunit;

namespace EasyRaster.Tests
{
    /// <summary>
    /// The jobs of the main window, each through the ribbon item, toolbar button or key the user
    /// takes, on images the tests make.
    /// </summary>
    public class MainWindowTests : WindowTestBase
    {
        public MainWindowTests()
        {
            // Mono's save dialog starts in the desktop folder and refuses to save while it is missing.
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory));
            // xUnit builds a new instance of the class for each test, so each test starts with a
            // fresh main window.
            OpenMainWindow();
        }

        #region Helpers

        /// <summary>Closes the main window (saving its data) and starts it again.</summary>
        private void Restart()
        {
            // Close runs first, then Dispose frees the old window before OpenMainWindow replaces
            // form.
            form.Close();
            form.Dispose();
            OpenMainWindow();
        }

        private T Get<T>(string field)
        {
            // A wrong field name makes GetField return null, so GetValue throws
            // NullReferenceException. A wrong T throws InvalidCastException.
            return (T)typeof(FrmEasyRaster).GetField(field, Any).GetValue(form);
        }

        /// <summary>
        /// The field is looked up on each access, so after Restart it follows the control of the
        /// new form.
        /// </summary>
        private ImageControl Image { get { return Get<ImageControl>("imageControl"); } }

        private ImageInfo Info { get { return form.ImageInfo; } }

        /// <summary>Clicks a ribbon item (as its button on screen does), waiting for dialogs it opens.</summary>
        private void Click(string item)
        {
            Click(Get<BaseItem>(item));
        }

        private static void Click(BaseItem item)
        {
            // RaiseClick is not public, so it is invoked by reflection. DoEvents then processes
            // the window messages the click posted before the test checks anything.
            typeof(BaseItem).GetMethod("RaiseClick", Any).Invoke(item, null);
            Application.DoEvents();
        }

        /// <summary>Presses a key as the user does: the shortcut keys, then the form's key events.</summary>
        private void Press(Keys key)
        {
            // Process is a static non-public method, hence the null target. It returns true when
            // the key matched a shortcut, and only otherwise are OnKeyDown and OnKeyUp raised, so
            // one press is handled one way only.
            bool shortcut = (bool)typeof(ShortcutsCollection).GetMethod("Process", Any).Invoke(null, new object[] { form, key });
            if (!shortcut)
            {
                Raise(form, "OnKeyDown", new KeyEventArgs(key));
                Raise(form, "OnKeyUp", new KeyEventArgs(key));
            }
            Application.DoEvents();
        }

        private static void Raise(Control control, string method, EventArgs e)
        {
            // Chooses the parameter type of the protected On… method: exactly KeyEventArgs, any
            // MouseEventArgs including subclasses, or else EventArgs. Passing the signature picks
            // the one overload with that parameter.
            typeof(Control).GetMethod(method, Any, null, new[] { e.GetType() == typeof(KeyEventArgs) ? typeof(KeyEventArgs) : e is MouseEventArgs ? typeof(MouseEventArgs) : typeof(EventArgs) }, null).Invoke(control, new object[] { e });
        }

        /// <summary>Drags with the left mouse button in the viewer, between two image points.</summary>
        private void Drag(Point from, Point to, MouseButtons button = MouseButtons.Left)
        {
            // Single throws if the image control holds no viewer or more than one.
            RasterImageViewer viewer = Image.Controls.OfType<RasterImageViewer>().Single();
            // The points are given in image pixels and are converted to viewer coordinates for the
            // mouse events.
            Point a = viewer.ImageToViewerPoint(from, false), b = viewer.ImageToViewerPoint(to, false);
            // Enter, then down at a, one move to b and up at b. When from equals to, this acts as
            // a click at that point, which the DIN crop and right-click tests use.
            Raise(viewer, "OnMouseEnter", EventArgs.Empty);
            Raise(viewer, "OnMouseDown", new MouseEventArgs(button, 1, a.X, a.Y, 0));
            Raise(viewer, "OnMouseMove", new MouseEventArgs(button, 0, b.X, b.Y, 0));
            Raise(viewer, "OnMouseUp", new MouseEventArgs(button, 1, b.X, b.Y, 0));
            Application.DoEvents();
        }

        /// <summary>Answers the next file dialog: types the name, picks the filter, confirms.</summary>
        private void AnswerFileDialog(string path, int filterIndex = 0)
        {
            // The handler runs when the dialog appears, and it finds controls by kind and caption
            // rather than by name.
            answers.Enqueue(f =>
            {
                List<Control> all = All(f).ToList();
                // Mono's dialog may hang on closing while it still lists the folder.
                Stopwatch watch = Stopwatch.StartNew();
                while (watch.ElapsedMilliseconds < 300) Application.DoEvents();
                // The editable combo box (DropDown style) is taken as the file name field.
                ComboBox name = all.OfType<ComboBox>().First(c => c.DropDownStyle == ComboBoxStyle.DropDown);
                // filterIndex is 1-based and 0 leaves the filter as it is. Only a plain ComboBox,
                // not a subclass, counts as the filter list. Example: Jpeg is formats[4] in the
                // save test, is passed as 5 and selects item 4.
                if (filterIndex > 0)
                    all.OfType<ComboBox>().First(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDownList).SelectedIndex = filterIndex - 1;
                name.Text = path;
                // The confirm button is found by English or German caption. "ffnen" is a substring
                // of Öffnen.
                all.OfType<Button>().First(b => b.Text.Contains("Open") || b.Text.Contains("Save") || b.Text.Contains("ffnen") || b.Text.Contains("Speichern")).PerformClick();
            });
        }

        private static T Field<T>(object o, string name)
        {
            // Uses the runtime type of o, so it finds fields declared on the concrete dialog
            // class.
            return (T)o.GetType().GetField(name, Any).GetValue(o);
        }

        /// <summary>Clicks a button of a dialog.</summary>
        private static void ClickIn(Form f, string button)
        {
            Field<Button>(f, button).PerformClick();
        }

        private static void Check(Form f, string box, bool check)
        {
            object control = f.GetType().GetField(box, Any).GetValue(f);
            // Checked is set through the control's own type, so any control with a public Checked
            // property works.
            control.GetType().GetProperty("Checked").SetValue(control, check);
        }

        private string Status(int n)
        {
            // The field name is built from n. For example, Status(2) reads statusLabelItem2.
            return Get<LabelItem>("statusLabelItem" + n).Text;
        }

        /// <summary>The shown page, saved as plain TIFF by the image control and read back.</summary>
        private Bitmap Shown()
        {
            // Each call writes to a fresh GUID name, so snapshots never overwrite one another.
            string file = Path.Combine(dir, Guid.NewGuid().ToString("N") + ".tif");
            Image.SaveImage(file, RasterImageFormat.Tif);
            // The copy is made before the using block disposes the Bitmap read from the file, so
            // the returned image stays usable after that one is released.
            using (Bitmap b = new Bitmap(file)) return new Bitmap(b);
        }

        /// <summary>
        /// Counts the items of the image control's single ListView, one per page as the open tests
        /// expect.
        /// </summary>
        private int Pages { get { return All(Image).OfType<ListView>().Single().Items.Count; } }

        /// <summary>A white page with a black block, at the given resolution.</summary>
        private static Bitmap Page(int width, int height, int dpi, Rectangle? block = null)
        {
            Bitmap b = new Bitmap(width, height);
            // The resolution set here is what the open test expects back in the DPI combo box, 150
            // for the pages made at 150.
            b.SetResolution(dpi, dpi);
            using (Graphics g = Graphics.FromImage(b))
            {
                g.Clear(Color.White);
                if (block.HasValue) g.FillRectangle(Brushes.Black, block.Value);
            }
            return b;
        }

        /// <summary>Writes the pages as one file of the given format and bits per pixel.</summary>
        private string MakeFile(string name, RasterImageFormat format, int bpp, params Bitmap[] pages)
        {
            string file = Path.Combine(dir, name);
            RasterImage image = null;
            foreach (Bitmap p in pages)
            {
                RasterImage raster = RasterImageConverter.ConvertFromImage(p, ConvertFromImageOptions.None);
                // The first page's RasterImage becomes the multi-page image, and each later page
                // is added to it and then its own RasterImage disposed. With no pages image stays
                // null, so every caller passes at least one.
                if (image == null) image = raster;
                else { image.AddPage(raster); raster.Dispose(); }
            }
            new RasterCodecs().Save(image, file, format, bpp);
            image.Dispose();
            return file;
        }

        private string Open(params Bitmap[] pages)
        {
            // Skips the open dialog by writing a randomly named TIFF and loading it with
            // FileLoadImage, and fails the test if that returns false.
            string file = MakeFile(Guid.NewGuid().ToString("N") + ".tif", RasterImageFormat.Tif, 0, pages);
            Assert.True(form.FileLoadImage(file));
            return file;
        }

        #endregion

        #region File

        [Fact]
        public void Open_CtrlO_ShowsAMultiPageTiffAndAJpegWithResolutionAndDinSizeInTheComboBoxes()
        {
            // 1240 x 1754 px at 150 dpi is 210 x 297 mm (1754 / 150 x 25.4), which is A4, the size
            // the DIN combo box must show.
            string tif = MakeFile("two.tif", RasterImageFormat.TifLzw, 0, Page(1240, 1754, 150), Page(1240, 1754, 150));
            AnswerFileDialog(tif);
            Press(Keys.Control | Keys.O);

            // The open filter begins with the all-files entry, followed by the list for the four
            // file types.
            Assert.Equal("Alle Dateien (*.*) | *.*|" + ImageFiles.GetFileFilter(new[] { ImageFileType.Jpg, ImageFileType.Tif, ImageFileType.Pdf, ImageFileType.Plt }), Get<OpenFileDialog>("openFileDialog").Filter);
            Assert.True(form.HasImage);
            Assert.Equal(tif, Info.Path);
            Assert.Equal(2, Pages);
            Assert.Equal(150, Get<ComboBoxItem>("comboBoxItemScaleImageDPI").SelectedItem);
            Assert.Equal(EnumHelper.DinFormatToString(DinFormat.DinA4), Get<ComboBoxItem>("comboBoxItemScaleImageDIN").SelectedItem);
            Assert.True(Get<ComboBoxItem>("comboBoxItemScaleImageFactor").Enabled);
            Assert.Equal("Zoom", Status(1));

            // 874 x 1240 px at 150 dpi is 148 x 210 mm, which is A5.
            string jpg = MakeFile("a5.jpg", RasterImageFormat.Jpeg, 24, Page(874, 1240, 150));
            AnswerFileDialog(jpg);
            Click("buttonItemFileOpen");
            Assert.Equal(jpg, Info.Path);
            Assert.Equal(1, Pages);
            Assert.Equal(RasterImageFormat.Jpeg, Info.ImageFormat);
            Assert.Equal(150, Get<ComboBoxItem>("comboBoxItemScaleImageDPI").SelectedItem);
            Assert.Equal(EnumHelper.DinFormatToString(DinFormat.DinA5), Get<ComboBoxItem>("comboBoxItemScaleImageDIN").SelectedItem);
            // Neither open showed a message.
            Assert.Empty(messages);
        }

        [Fact]
        public void Open_TheLoadOptionsChangeWhatTheNextOpenDoes()
        {
            string three = MakeFile("three.tif", RasterImageFormat.Tif, 0, Page(100, 100, 300), Page(100, 100, 300), Page(100, 100, 300));
            string pdf = MakeFile("doc.pdf", RasterImageFormat.RasPdf, 0, Page(300, 300, 300));
            answers.Enqueue(f =>
            {
                UI.FrmImageFileLoadOptions o = (UI.FrmImageFileLoadOptions)f;
                Assert.False(o.UseMaxPages);
                o.UseMaxPages = true;
                o.MaxPages = 2;
                o.RasterizeResolutionDocument = 150;
                // Setting DialogResult on a modal form closes it, as clicking OK would.
                f.DialogResult = DialogResult.OK;
            });
            Click("buttonItemFileLoadOptions");

            // Loaded without the dialog, so only the options changed above affect the result:
            // three pages in, two kept.
            Assert.True(form.FileLoadImage(three));
            Assert.Equal(2, Pages);
            Assert.True(form.FileLoadImage(pdf));
            // The PDF is read back at the 150 dpi set above.
            Assert.Equal(150, Info.ResolutionX);
        }

        [Fact]
        public void Open_AnUnsupportedFileAsksAndEndsInTheCodesMessage()
        {
            string note = Path.Combine(dir, "note.xyz");
            File.WriteAllText(note, "kein Bild");
            AnswerFileDialog(note);
            // The second answer is for a Yes/No question asked after the file dialog. Yes leads to
            // the one error message.
            answers.Enqueue(f => f.DialogResult = DialogResult.Yes);
            Press(Keys.Control | Keys.O);

            Assert.False(form.HasImage);
            Assert.StartsWith("Fehler beim Laden eines Bildes:\n", Assert.Single(messages));

            AnswerFileDialog(note);
            // Answering No ends without a message, so messages still holds one entry.
            answers.Enqueue(f => f.DialogResult = DialogResult.No);
            Press(Keys.Control | Keys.O);
            Assert.Single(messages);
        }

        [Fact]
        public void Save_EachOfThe13FormatsWritesThatFormatWithWatermarkAnd96DpiInTrialMode()
        {
            Open(Page(600, 400, 300, new Rectangle(0, 0, 50, 50)));
            RasterImageFormat[] formats = { RasterImageFormat.Tif, RasterImageFormat.CcittGroup4, RasterImageFormat.TifJpeg, RasterImageFormat.TifLzw, RasterImageFormat.Jpeg, RasterImageFormat.Jpeg411, RasterImageFormat.Jpeg422, RasterImageFormat.ExifJpeg411, RasterImageFormat.ExifJpeg, RasterImageFormat.RasPdf, RasterImageFormat.RasPdfG4, RasterImageFormat.RasPdfJpeg, RasterImageFormat.RasPdfLzw };
            for (int i = 0; i < formats.Length; i++)
            {
                // The loop relies on the save dialog's filters following this array's order,
                // passed 1-based as i + 1.
                string file = Path.Combine(dir, "saved" + i + FrmEasyRaster.GetFileExtension(formats[i]));
                AnswerFileDialog(file, i + 1);
                Press(Keys.Control | Keys.S);
                Assert.True(File.Exists(file), formats[i].ToString());
                // The check compares ImageFiles file types, not exact RasterImageFormat values.
                Assert.Equal(ImageFiles.GetImageFileType(formats[i]), ImageFiles.GetImageFileType(new RasterCodecs().GetInformation(file, true).Format));
            }
            Assert.Empty(messages);
            Assert.True(License.IsDemo);
            // The page was made at 300 dpi, yet after saving in demo mode both the image and the
            // file report 96.
            Assert.Equal(96, Info.ResolutionX);
            using (Bitmap saved = new Bitmap(Path.Combine(dir, "saved0.tif")))
            {
                Assert.Equal(96, (int)saved.HorizontalResolution);
                // A dark pixel on the middle row (y = 200) is looked for, where the page's own 50
                // x 50 block at the top left does not reach.
                Assert.Contains(Enumerable.Range(0, saved.Width), x => Dark(saved, x, saved.Height / 2));
            }
        }

        [Fact]
        public void Save_TheSaveOptionsSetTheQuality()
        {
            Bitmap noise = Page(300, 300, 96);
            Random random = new Random(1);
            for (int x = 0; x < 300; x++)
                for (int y = 0; y < 300; y++) noise.SetPixel(x, y, Color.FromArgb(random.Next(256), random.Next(256), random.Next(256)));
            Open(noise);
            long[] sizes = new long[2];
            // Each pass sets the quality through the options dialog, then saves q100.jpg or q5.jpg
            // with filter 5 (JPEG).
            foreach (int quality in new[] { 100, 5 })
            {
                answers.Enqueue(f =>
                {
                    ((UI.FrmImageFileSaveOptions)f).Quality = quality;
                    f.DialogResult = DialogResult.OK;
                });
                Click("buttonItemFileSaveOptions");
                string file = Path.Combine(dir, "q" + quality + ".jpg");
                AnswerFileDialog(file, 5);
                Click("buttonItemFileSave");
                sizes[quality == 100 ? 0 : 1] = new FileInfo(file).Length;
            }
            // Quality 5 must produce less than half the bytes of quality 100.
            Assert.True(sizes[1] < sizes[0] / 2, sizes[0] + " " + sizes[1]);
            // The last value set stays in the image control's save options.
            Assert.Equal(5, Image.ImageSaveOptions.Quality);
        }

        [Fact]
        public void Close_RemovesTheImageAndResetsTheComboBoxes()
        {
            Open(Page(300, 200, 300));
            Click("buttonItemFileClose");

            Assert.False(form.HasImage);
            Assert.False(Info.IsLoaded);
            foreach (string combo in new[] { "comboBoxItemScaleImageDPI", "comboBoxItemScaleImageDIN", "comboBoxItemScaleImageFactor" })
            {
                Assert.False(Get<ComboBoxItem>(combo).Enabled);
                Assert.Null(Get<ComboBoxItem>(combo).SelectedItem);
            }
            Assert.Equal("Bereit", Status(1));
            // With no image loaded, FileSaveImage returns false.
            Assert.False(form.FileSaveImage());
        }

        #endregion

        #region Edit

        [Fact]
        public void Deskew_ByTwoPickedPointsAndAutomatically()
        {
            Bitmap skewed = Page(600, 450, 300);
            using (Graphics g = Graphics.FromImage(skewed))
            using (Pen pen = new Pen(Color.Black, 3))
                for (int i = 0; i < 5; i++) g.DrawLine(pen, 50, 80 + i * 60, 550, 80 + i * 60 + 26);
            Open(skewed);
            Click("buttonItemDeskew");
            Assert.Equal(InteractiveMode.Rotate, Image.InteractiveMode);
            Assert.Equal("Ausrichten", Status(1));
            Drag(new Point(50, 80), new Point(550, 106));

            Bitmap b = Shown();
            Func<int, int> firstDark = x => Enumerable.Range(0, b.Height).First(y => Dark(b, x, y));
            // Before deskewing, the first dark pixels at x = 450 and x = 150 differ by 300 x 26 /
            // 500 = about 16 rows. Afterwards they must lie within 3.
            Assert.InRange(firstDark(450) - firstDark(150), -3, 3);
            Assert.Equal(InteractiveMode.Zoom, Image.InteractiveMode);

            Open(skewed);
            Click("buttonItemDeskewAuto");
            // firstDark captures the variable b, so it reads this new snapshot.
            b = Shown();
            Assert.InRange(firstDark(450) - firstDark(150), -3, 3);
        }

        [Fact]
        public void Crop_ByHandAutomaticallyAndWithADinFrameFromTheMenu()
        {
            Open(Page(300, 200, 300, new Rectangle(50, 40, 100, 60)));
            Click("buttonItemCrop");
            Assert.Equal("Beschneiden", Status(1));
            // A drag from (20,20) to (220,170) crops to 200 x 150.
            Drag(new Point(20, 20), new Point(220, 170));
            Assert.Equal(new Size(200, 150), new Size(Info.Width, Info.Height));
            Assert.Equal(InteractiveMode.Zoom, Image.InteractiveMode);

            Click("buttonItemCropAuto");
            // Automatic crop trims to the 100 x 60 black block.
            Assert.Equal(new Size(100, 60), new Size(Info.Width, Info.Height));

            // A click crops the page to the A5 frame (1748 x 2480 px at 300 dpi) drawn with its
            // bottom-right corner at the pointer, after Space with its top-left corner there; the
            // viewer maps the pointer to the image to within a few pixels.
            Open(Page(2480, 3508, 300, new Rectangle(1900, 2900, 100, 100)));
            ButtonItem a5 = Get<ButtonItem>("buttonItemCropDIN").SubItems.Cast<ButtonItem>().Single(i => i.Text == EnumHelper.DinFormatToString(DinFormat.DinA5));
            Click(a5);
            Assert.True(a5.Checked);
            Assert.Equal(InteractiveMode.CropFrame, Image.InteractiveMode);
            Assert.Equal("Beschneiden nach DIN", Status(1));
            Assert.True(Image.DirectCropFrameRightBottom);
            Drag(new Point(2000, 3000), new Point(2000, 3000));
            Bitmap b = Shown();
            Assert.Equal(new[] { 1, 1748, 2480 }, new[] { Pages, b.Width, b.Height });
            // The frame ends at the click point (2000,3000), so it spans x 252–2000 and y
            // 520–3000. The block at 1900–2000 and 2900–3000 lands at 1648–1748 and 2380–2480.
            // Pixels 5 px inside that edge are dark, and those 5 px outside it are light.
            Assert.True(Dark(b, 1742, 2474) && Dark(b, 1653, 2385) && !Dark(b, 1643, 2375));

            Open(Page(2480, 3508, 300, new Rectangle(100, 100, 50, 50)));
            // Clicking the parent item also enters frame mode, and the result below has the A5
            // size again.
            Click("buttonItemCropDIN");
            Assert.Equal(InteractiveMode.CropFrame, Image.InteractiveMode);
            Press(Keys.Space);
            Assert.False(Image.DirectCropFrameRightBottom);
            Drag(new Point(100, 100), new Point(100, 100));
            b = Shown();
            Assert.Equal(new[] { 1, 1748, 2480 }, new[] { Pages, b.Width, b.Height });
            // With the top-left corner at (100,100), the 50 x 50 block at 100–150 maps to 0–50.
            Assert.True(Dark(b, 5, 5) && Dark(b, 44, 44) && !Dark(b, 55, 55));
        }

        [Fact]
        public void RotateAndFlip()
        {
            Open(Page(300, 200, 300, new Rectangle(0, 0, 50, 30)));
            Click("buttonItemRotate90");
            Bitmap b = Shown();
            // The 50 x 30 block starts at the top left. Rotating by 90 moves it to the top right
            // of the now 200 x 300 page. 180 then moves it to the bottom left, and 270 (540
            // degrees in total) to the bottom right of the 300 x 200 page.
            Assert.Equal(new Size(200, 300), b.Size);
            Assert.True(Dark(b, 190, 10), "90");
            Click("buttonItemRotate180");
            Assert.True(Dark(Shown(), 10, 290), "180");
            Click("buttonItemRotate270");
            b = Shown();
            Assert.Equal(new Size(300, 200), b.Size);
            Assert.True(Dark(b, 290, 190), "270");
            // Horizontal flip moves the block from the bottom right to the bottom left, and the
            // vertical flip then moves it to the top left.
            Click("buttonItemFlipHorizontal");
            b = Shown();
            // The failure text adds the messages and the other three corners, to show where the
            // block went.
            Assert.True(Dark(b, 10, 190), "H " + string.Join("; ", messages) + Dark(b, 10, 10) + Dark(b, 290, 10) + Dark(b, 290, 190));
            Click("buttonItemFlipVertical");
            Assert.True(Dark(Shown(), 10, 10), "V");
        }

        [Fact]
        public void Rasterize_FromTheComboBoxesTypedValuesAndOutOfRangeInput()
        {
            Open(Page(600, 400, 300));
            ComboBoxItem dpi = Get<ComboBoxItem>("comboBoxItemScaleImageDPI"), din = Get<ComboBoxItem>("comboBoxItemScaleImageDIN"), factor = Get<ComboBoxItem>("comboBoxItemScaleImageFactor");
            dpi.SelectedItem = 150;
            // Halving the dpi halves the pixel width from 600 to 300, keeping the printed size.
            Assert.Equal(150, Info.ResolutionX);
            Assert.Equal(300, Info.Width);
            factor.SelectedItem = 2.0f;
            Assert.Equal(600, Info.Width);
            din.SelectedItem = EnumHelper.DinFormatToString(DinFormat.DinA5);
            // The page is landscape, so A5's long side of 210 mm becomes the width, at the current
            // 150 dpi.
            Assert.Equal(PaperFormat.PixelFromMillimeters(210, 150), Info.Width);

            dpi.Text = "200";
            // A typed value takes effect on Return in KeyUp or on losing focus. Both are raised
            // directly on the inner ComboBoxEx.
            Raise(dpi.ComboBoxEx, "OnKeyUp", new KeyEventArgs(Keys.Return));
            Assert.Equal(200, Info.ResolutionX);
            string[] line = All(Image).OfType<StatusStrip>().Single().Items.Cast<ToolStripItem>().Select(i => i.Text).ToArray();
            Assert.Equal(new[] { "mm: 210 x 148", "DPI: 200 / 200" }, new[] { line[1], line[3] }); // the info line under the image
            dpi.Text = "250";
            Raise(dpi.ComboBoxEx, "OnLostFocus", EventArgs.Empty);
            Assert.Equal(250, Info.ResolutionX);

            int width = Info.Width;
            // 0.5f.ToString() writes the current culture's decimal separator.
            factor.Text = 0.5f.ToString();
            Raise(factor.ComboBoxEx, "OnKeyUp", new KeyEventArgs(Keys.Return));
            // The halved width may be off by one from rounding.
            Assert.InRange(Info.Width, width / 2 - 1, width / 2 + 1);

            // 5000 is out of range: the error provider shows the text and the resolution stays at
            // 250.
            dpi.Text = "5000";
            Raise(dpi.ComboBoxEx, "OnKeyUp", new KeyEventArgs(Keys.Return));
            Assert.Contains("Die Auflösung (DPI) darf nur Werte zwischen", Get<ErrorProvider>("errorProviderScaleDPI").GetError(dpi.ComboBoxEx));
            Assert.Equal(250, Info.ResolutionX);
            factor.Text = "x";
            Raise(factor.ComboBoxEx, "OnLostFocus", EventArgs.Empty);
            Assert.Equal("Der Wert für den Skalierungsfaktor ist keine gültige Zahl!", Get<ErrorProvider>("errorProviderScaleFactor").GetError(factor.ComboBoxEx));
            Assert.Empty(messages);
        }

        [Fact]
        public void Despeckle_2x2_3x3_4x4_OnA1BitImage()
        {
            Bitmap page = Page(200, 200, 300);
            using (Graphics g = Graphics.FromImage(page))
            {
                g.FillRectangle(Brushes.Black, 10, 10, 2, 2);
                g.FillRectangle(Brushes.Black, 60, 10, 3, 3);
                g.FillRectangle(Brushes.Black, 110, 10, 4, 4);
                g.FillRectangle(Brushes.Black, 50, 100, 40, 40);
            }
            // Saved as a 1-bit Group 4 TIFF, with the bit depth confirmed before despeckling.
            Assert.True(form.FileLoadImage(MakeFile("bw.tif", RasterImageFormat.CcittGroup4, 1, page)));
            Assert.Equal(1, Info.BitsPerPixel);
            // Each size removes specks up to its own size and leaves the next larger one. The 40 x
            // 40 block survives all three.
            Click("buttonItemDespeckle2x2");
            Bitmap b = Shown();
            Assert.False(Dark(b, 10, 10));
            Assert.True(Dark(b, 61, 11));
            Click("buttonItemDespeckle3x3");
            b = Shown();
            Assert.False(Dark(b, 61, 11));
            Assert.True(Dark(b, 111, 11));
            Click("buttonItemDespeckle4x4");
            b = Shown();
            Assert.False(Dark(b, 111, 11));
            Assert.True(Dark(b, 70, 120));
        }

        [Fact]
        public void Zoom_ButtonsSliderAndRightClick()
        {
            Open(Page(300, 200, 300));
            SliderItem slider = Get<SliderItem>("sliderItemZoom");
            Click("buttonItemZoomMinus");
            // Each zoom button step changes the zoom by 10, from 100 to 90 and then to 110.
            Assert.Equal(90, Image.ZoomValue);
            Assert.Equal(90, slider.Value);
            Click("buttonItemZoomPlus");
            Click("buttonItemZoomPlus");
            Assert.Equal(110, Image.ZoomValue);
            Click("buttonItemZoomFull");
            Assert.Equal(100, Image.ZoomValue);
            slider.Value = 250;
            Assert.Equal(250, Image.ZoomValue);
            Assert.Equal("250 %", slider.Text);

            Click("buttonItemCrop");
            // A right click in crop mode sets the zoom back to 100 and returns to Zoom mode.
            Drag(new Point(50, 50), new Point(50, 50), MouseButtons.Right);
            Assert.Equal(100, Image.ZoomValue);
            Assert.Equal(InteractiveMode.Zoom, Image.InteractiveMode);
            Assert.Equal("Zoom", Status(1));
        }

        #endregion
        #region Toolbar

        [Fact]
        public void Toolbar_F1ToF12_EachRunsItsCommand()
        {
            Open(Page(300, 200, 300, new Rectangle(0, 0, 50, 30)));
            // F7, F5, F6 and F4 put the block where Rotate90, Rotate180, Rotate270 and the
            // horizontal flip do in RotateAndFlip.
            Press(Keys.F7);
            Assert.True(Dark(Shown(), 190, 10));
            Press(Keys.F5);
            Assert.True(Dark(Shown(), 10, 290));
            Press(Keys.F6);
            Assert.True(Dark(Shown(), 290, 190));
            Press(Keys.F4);
            Assert.True(Dark(Shown(), 10, 190));
            Press(Keys.F1);
            Assert.Equal(300, Info.Width);

            Press(Keys.F2);
            Assert.Equal(InteractiveMode.Rotate, Image.InteractiveMode);
            Assert.Equal("Ausrichten", Status(1));
            Press(Keys.F3);
            Assert.Equal(InteractiveMode.CropFree, Image.InteractiveMode);
            Assert.Equal("Beschneiden", Status(1));
            Image.ZoomValue = 200;
            Press(Keys.F12);
            Assert.Equal(100, Image.ZoomValue);

            Bitmap page = Page(200, 200, 300);
            using (Graphics g = Graphics.FromImage(page))
                for (int n = 1; n <= 4; n++) g.FillRectangle(Brushes.Black, n * 40, 10, n, n);
            Assert.True(form.FileLoadImage(MakeFile("bw.tif", RasterImageFormat.CcittGroup4, 1, page)));
            for (int n = 1; n <= 4; n++)
            {
                Assert.True(Dark(Shown(), n * 40, 10));
                // Keys.F7 + n gives F8 to F11, because the F-key values are consecutive. Each one
                // removes the n x n speck at (n x 40, 10).
                Press(Keys.F7 + n);
                Assert.False(Dark(Shown(), n * 40, 10));
            }
            Assert.Empty(messages);
        }

        [Fact]
        public void Toolbar_ThePropertiesDialogsChangeTheCommandsWhichAreKeptForTheNextStart()
        {
            Assert.True(form.FileLoadImage(MakeFile("bw.tif", RasterImageFormat.CcittGroup4, 1, Page(100, 100, 300))));
            answers.Enqueue(f =>
            {
                Check(f, "checkBoxUsePickPoints", false);
                Check(f, "checkBoxAutoDeskew", true);
                Check(f, "radioButtonEstimateAngle", true);
                ClickIn(f, "buttonOK");
            });
            Click("buttonItemCommandDeskewCfg");
            answers.Enqueue(f =>
            {
                Field<DevComponents.Editors.IntegerInput>(f, "integerInputMaxDotWidth").Value = 6;
                ClickIn(f, "buttonOK");
            });
            Click("buttonItemCommandDespeckle2Cfg");
            // Cancelled, so the crop command keeps UsePickPoints set.
            answers.Enqueue(f => ClickIn(f, "buttonCancel"));
            Click("buttonItemCommandCropCfg");
            Assert.Empty(messages);
            Assert.Equal(InteractiveMode.Zoom, Image.InteractiveMode);

            Restart();
            Assert.Contains("MaxDotWidth", File.ReadAllText(DataStorage.PathToolCommands));
            // Read after the restart, so these values come from what was kept.
            Dictionary<ButtonX, IWorkStep> commands = Get<Dictionary<ButtonX, IWorkStep>>("toolButtonToCommand");
            Deskew deskew = (Deskew)commands[Get<ButtonX>("buttonCommandDeskew")];
            Assert.False(deskew.UsePickPoints);
            Assert.True(deskew.AutoDeskew);
            Assert.True(deskew.EstimateAngle);
            Assert.Equal(6, ((Despeckle)commands[Get<ButtonX>("buttonCommandDespeckle2")]).MaxDotWidth);
            Assert.True(((Crop)commands[Get<ButtonX>("buttonCommandCrop")]).UsePickPoints);
        }

        #endregion

        #region Settings, help, status bar

        [Fact]
        public void Settings_GlobalZoomIsEditedAndKeptAcrossARestart()
        {
            Zoom all = GlobalZoom.Instance.GetActiveZoom(ZoomRegion.All);
            int width = all.Width;
            answers.Enqueue(f =>
            {
                // buttonZoomAll opens a nested zoom dialog, answered by the next handler, before
                // this handler goes on to click OK.
                ClickIn(f, "buttonZoomAll");
                ClickIn(f, "buttonOK");
            });
            answers.Enqueue(f =>
            {
                Control zoom = All(f).OfType<ZoomControl>().Single();
                // The fixed size gives the mouse coordinates below a known control area.
                zoom.Size = new Size(464, 364);
                Raise(zoom, "OnMouseEnter", EventArgs.Empty);
                Raise(zoom, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, 32, 32, 0));
                Raise(zoom, "OnMouseMove", new MouseEventArgs(MouseButtons.Left, 0, 232, 182, 0));
                Raise(zoom, "OnMouseUp", new MouseEventArgs(MouseButtons.Left, 1, 232, 182, 0));
                ClickIn(f, "buttonOK");
            });
            Click("buttonItemConfigGlobalZoom");
            Assert.Empty(messages);
            all = GlobalZoom.Instance.GetActiveZoom(ZoomRegion.All);
            Assert.NotEqual(width, all.Width);
            int changed = all.Width;

            form.Close();
            // InitDefault resets the in-memory zoom, so the width seen after reopening must come
            // from stored settings.
            GlobalZoom.Instance.InitDefault();
            OpenMainWindow();
            Assert.Equal(changed, GlobalZoom.Instance.GetActiveZoom(ZoomRegion.All).Width);
        }

        [Fact]
        public void Settings_APaperFormatIsAddedRenamedAndKeptAcrossARestart()
        {
            int count = form.PaperFormats.Count;
            answers.Enqueue(f =>
            {
                // buttonNew and buttonRename each open a text prompt, answered in turn by the next
                // two handlers.
                ClickIn(f, "buttonNew");
                DevComponents.Editors.DoubleInput width = Field<DevComponents.Editors.DoubleInput>(f, "doubleInputWidth");
                width.Value = 300;
                // OnValidated is raised directly so the width edit is applied.
                Raise(width, "OnValidated", EventArgs.Empty);
                ClickIn(f, "buttonRename");
                ClickIn(f, "buttonOK");
            });
            answers.Enqueue(f =>
            {
                ((UI.FrmTextInput)f).TheText = "Plan";
                ClickIn(f, "buttonOK");
            });
            answers.Enqueue(f =>
            {
                Assert.Equal("Plan", ((UI.FrmTextInput)f).TheText);
                ((UI.FrmTextInput)f).TheText = "Plan A";
                ClickIn(f, "buttonOK");
            });
            Click("buttonItemConfigPaperFormats");
            Assert.Empty(messages);

            Restart();
            Assert.Equal(count + 1, form.PaperFormats.Count);
            PaperFormat plan = form.PaperFormats.ToArray().Single(p => p.Name == "Plan A");
            Assert.Equal(300, plan.Width);
        }

        [Fact]
        public void Settings_ColourSchemeAndColourAreKeptAcrossARestart()
        {
            try
            {
                Get<ComboBoxItem>("comboBoxItemThemes").SelectedItem = eStyle.Office2007Black;
                Get<ColorPickerDropDown>("colorPickerDropDownColors").SelectedColor = Color.FromArgb(200, 30, 40);
                Assert.Equal(eStyle.Office2007Black, Get<StyleManager>("styleManager1").ManagerStyle);

                form.Close();
                // Reload replaces the in-memory values with the stored ones, so the reopened
                // window reads what was saved.
                Properties.Settings.Default.Reload();
                OpenMainWindow();
                Assert.Equal(eStyle.Office2007Black, Get<StyleManager>("styleManager1").ManagerStyle);
                Assert.Equal(Color.FromArgb(200, 30, 40).ToArgb(), Get<StyleManager>("styleManager1").ManagerColorTint.ToArgb());
                Assert.Equal(eStyle.Office2007Black, Get<ComboBoxItem>("comboBoxItemThemes").SelectedItem);
            }
            finally
            {
                // Reset restores the defaults so later tests start from them.
                Properties.Settings.Default.Reset();
            }
        }

        [Fact]
        public void Info_ShowsProductAndVersion_Help_EndsInTheCodesMessage()
        {
            string texts = null;
            answers.Enqueue(f =>
            {
                texts = string.Join("|", All(f).Select(c => c.Text));
                // Closing the modal form ends ShowDialog.
                f.Close();
            });
            Click("buttonItemInfo");
            Assert.Contains("easyRaster 1.0", texts);

            Click("buttonItemHelp");
            Assert.StartsWith("Fehler beim Öffnen des Handbuches:\n", Assert.Single(messages));
        }

        [Fact]
        public void StatusBar_ShowsModeWorkAndWorkflow_TheProgressBarMovesAndEscCancels()
        {
            Assert.Equal("Bereit", Status(1));
            Assert.Equal("Manuell", Status(2));
            Assert.Equal("", Status(3));
            Open(Page(1200, 800, 300));
            // The progress bar shows each progress the command reports.
            List<bool> shown = new List<bool>();
            // Each Progress event records whether the bar already shows the reported value.
            Image.Progress += (s, e) => shown.Add(Get<ProgressBarItem>("progressBarItem").Value == e.Progress);
            Click("buttonItemRotate90");
            Assert.NotEmpty(shown);
            Assert.DoesNotContain(false, shown);
            // Rotating the 1200 x 800 page by 90 makes it 800 wide.
            Assert.Equal(800, Info.Width);

            // Esc pressed while the command runs (the image control is busy) cancels it.
            bool escape = true;
            // The flag makes Esc be pressed on the first Busy event only, so the third rotation
            // runs through.
            Image.Busy += (s, e) => { if (escape) { escape = false; Press(Keys.Escape); } };
            Click("buttonItemRotate90");
            Assert.Equal(800, Info.Width);
            Assert.Equal("Aktion wurde abgebrochen", Assert.Single(messages));
            Click("buttonItemRotate90");
            // The third rotation completes and the width returns to 1200, after which the bar is
            // back at 0.
            Assert.Equal(1200, Info.Width);
            Assert.Equal(0, Get<ProgressBarItem>("progressBarItem").Value);
        }

        #endregion

    }
}
