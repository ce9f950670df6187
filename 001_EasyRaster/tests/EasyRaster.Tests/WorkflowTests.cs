/*
 * Drives workflows through the main window and its dialogs by reflection. Private fields are
 * reached by name, ribbon clicks are raised through BaseItem's RaiseClick, and mouse drags are fed
 * to the viewer's protected OnMouse methods. Most tests make their own images and a Workflow in
 * the temp folder, store it and load it through the manager. Before a click that opens modal
 * dialogs, the answers for them are queued, because the base timer hands them out in queue order.
 * Until pumps the message loop while a run goes on, RunToEnd plays the user for each waiting step,
 * and unanswered dialog texts are compared at the end.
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
using EasyRaster.UI;
using EasyRaster.WF;
using Leadtools;
using Leadtools.Codecs;
using Leadtools.Drawing;
using Leadtools.WinForms;
using DevComponents.DotNetBar.Controls;
using MideNo;
using Xunit;

namespace EasyRaster.Tests
{
    /// <summary>
    /// Workflows as the user builds and runs them: the workflow manager and configurator, the
    /// step dialogs, and runs in the main window on images the tests make.
    /// </summary>
    public class WorkflowTests : WindowTestBase
    {
        public WorkflowTests()
        {
            // The base constructor has already moved the data folder aside, so each test here
            // starts with a main window on an empty data folder.
            OpenMainWindow();
        }

        public override void Dispose()
        {
            // A run that is still started or paused is stopped through the window's controller
            // first. After that, the base Dispose closes a window whose run has ended.
            if (form != null && !form.IsDisposed && form.Workflow != null && (form.Workflow.WorkflowStatus == WorkflowStatus.Started || form.Workflow.WorkflowStatus == WorkflowStatus.Paused))
                Call(Get<WorkflowController>(form, "workflowController"), "WorkflowStop");
            base.Dispose();
        }

        #region Helpers

        private static T Get<T>(object o, string field)
        {
            // The field is looked up with the base class's Any flags, so private and static fields
            // are found too. A wrong name or type ends in an exception, so a renamed field fails
            // the test at once.
            return (T)o.GetType().GetField(field, Any).GetValue(o);
        }

        private static void Call(object o, string method, params object[] args)
        {
            // Reaches public and private methods alike. GetMethod throws if the name is
            // overloaded, so this helper suits only methods with a single overload.
            o.GetType().GetMethod(method, Any).Invoke(o, args);
        }

        /// <summary>
        /// Read from the window's private field on each use rather than kept.
        /// </summary>
        private ImageControl Image { get { return Get<ImageControl>(form, "imageControl"); } }

        /// <summary>Clicks a ribbon item of the main window.</summary>
        private void Click(string item)
        {
            // RaiseClick is not public, so it is reached on BaseItem by reflection and fires the
            // item's click handlers as a user click would. DoEvents then runs what the handlers
            // posted.
            typeof(BaseItem).GetMethod("RaiseClick", Any).Invoke(Get<BaseItem>(form, item), null);
            Application.DoEvents();
        }

        /// <summary>Clicks a button of a dialog, as the user does.</summary>
        private static void Press(Form f, string button)
        {
            Get<Button>(f, button).PerformClick();
        }

        /// <summary>Pumps messages until the condition holds (or fails after 20 s).</summary>
        private static void Until(Func<bool> done)
        {
            // The limit is checked before each pump, so a condition that never holds fails with
            // "timeout" instead of hanging the test.
            Stopwatch watch = Stopwatch.StartNew();
            while (!done())
            {
                Assert.True(watch.ElapsedMilliseconds < 20000, "timeout");
                Application.DoEvents();
                // The short sleep keeps the loop from spinning at full speed while the program
                // works between pumps.
                System.Threading.Thread.Sleep(5);
            }
        }

        /// <summary>Answers the next file dialog with the given paths. (Its folder should hold no
        /// images: Mono's dialog may hang on closing while it still makes their thumbnails.)</summary>
        private void AnswerFileDialog(params string[] paths)
        {
            answers.Enqueue(f =>
            {
                // The answer runs inside the dialog the timer found. Its controls are collected
                // once, then messages are pumped for 300 ms before the name is typed.
                List<Control> all = All(f).ToList();
                Stopwatch watch = Stopwatch.StartNew();
                while (watch.ElapsedMilliseconds < 300) Application.DoEvents();
                // The editable combo box is the file name field. One file is typed as its bare
                // path, several as quoted paths separated by spaces, e.g. "…/a.tif" "…/b.tif".
                all.OfType<ComboBox>().First(c => c.DropDownStyle == ComboBoxStyle.DropDown).Text =
                    paths.Length == 1 ? paths[0] : String.Join(" ", paths.Select(p => "\"" + p + "\""));
                // The accept button is matched by English or German text, for both the open and
                // the save dialog.
                all.OfType<Button>().First(b => b.Text.Contains("Open") || b.Text.Contains("Save") || b.Text.Contains("ffnen") || b.Text.Contains("Speichern")).PerformClick();
            });
        }

        /// <summary>Drags with the left mouse button in the viewer between two image points
        /// (the second is placed after the press, which may zoom to the second pick point).</summary>
        private void Drag(Point from, Point to)
        {
            RasterImageViewer viewer = Image.Controls.OfType<RasterImageViewer>().Single();
            // Points are converted from image coordinates to viewer coordinates, so the drag lands
            // on the same image spot at any zoom.
            Point a = viewer.ImageToViewerPoint(from, false);
            // The pointer enters the viewer before the press, as with a real mouse.
            Raise(viewer, "OnMouseEnter", EventArgs.Empty);
            Raise(viewer, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, a.X, a.Y, 0));
            Point b = viewer.ImageToViewerPoint(to, false);
            Raise(viewer, "OnMouseMove", new MouseEventArgs(MouseButtons.Left, 0, b.X, b.Y, 0));
            Raise(viewer, "OnMouseUp", new MouseEventArgs(MouseButtons.Left, 1, b.X, b.Y, 0));
            Application.DoEvents();
        }

        private static void Raise(Control control, string method, EventArgs e)
        {
            // The overload is picked by the argument's type, MouseEventArgs for the button and
            // move methods and EventArgs for OnMouseEnter. These methods are protected and are
            // reached through the NonPublic flag in Any.
            typeof(Control).GetMethod(method, Any, null, new[] { e is MouseEventArgs ? typeof(MouseEventArgs) : typeof(EventArgs) }, null).Invoke(control, new object[] { e });
        }

        /// <summary>A white bilevel page with a black block and a few specks, as a G4 TIFF.</summary>
        private string MakeImage(string folder, string name, int width = 300, int height = 200)
        {
            // CreateDirectory leaves an existing folder as it is, so several images can be made
            // into one folder.
            Directory.CreateDirectory(folder);
            string file = Path.Combine(folder, name);
            using (Bitmap b = new Bitmap(width, height))
            {
                b.SetResolution(100, 100);
                using (Graphics g = Graphics.FromImage(b))
                {
                    g.Clear(Color.White);
                    // The block covers the middle half in each direction. For 300 x 200 it runs
                    // from (75, 50) to (225, 150).
                    g.FillRectangle(Brushes.Black, width / 4, height / 4, width / 2, height / 2);
                    // A single black pixel at (5, 5), away from the block.
                    g.FillRectangle(Brushes.Black, 5, 5, 1, 1);
                }
                // The bitmap becomes a raster image saved as one bit per pixel in CCITT Group 4.
                // The file holds one page and overwrites any file of that name.
                using (RasterImage image = RasterImageConverter.ConvertFromImage(b, ConvertFromImageOptions.None))
                    new RasterCodecs().Save(image, file, RasterImageFormat.CcittGroup4, 1);
            }
            return file;
        }

        /// <summary>A workflow with a file selection step, as the configurator makes it.</summary>
        private static Workflow NewWorkflow(string name, FileSelection files, params IWorkStep[] steps)
        {
            Workflow wf = new Workflow { Name = name };
            foreach (IWorkStep step in new IWorkStep[] { files }.Concat(steps))
            {
                // Positions count from 1 in the order of adding, with the file selection always
                // first. Two further steps therefore get 2 and 3.
                step.Position = wf.CountWorkSteps + 1;
                wf.Add(step);
            }
            return wf;
        }

        /// <summary>Stores the workflow and loads it into the main window through the manager.</summary>
        private void Load(Workflow wf)
        {
            // The manager lists what the store holds, so the workflow is saved before the manager
            // opens.
            new WorkflowXmlStore().Save(wf);
            // The manager is modal and the click returns only after it closes, so its answer is
            // queued before the click.
            answers.Enqueue(f =>
            {
                ListBox list = Get<ListBox>(f, "listboxWorkflows");
                list.SelectedItem = list.Items.Cast<Workflow>().Single(w => w.Name == wf.Name);
                Press(f, "buttonLoad");
            });
            Click("buttonItemWorkflowManager");
            // The window may take over the loaded workflow after the dialog has closed, so the
            // test waits until Workflow is set.
            Until(() => form.Workflow != null);
        }

        /// <summary>The step the running workflow waits on (after it, the next one runs).</summary>
        private IWorkStep Waiting { get { return form.Workflow.PrevWorkStep; } }

        /// <summary>Does what the user does while the workflow waits, until it has stopped:
        /// picks the points, places the frame, fills in the data entry.</summary>
        private void RunToEnd(params string[] data)
        {
            // entry counts the values used, so each data entry window that appears gets the next
            // value of data. More windows than values throw inside Until.
            int entry = 0;
            Until(() =>
            {
                FrmDataEntry dataEntry = Get<FrmDataEntry>(form, "frmDataEntry");
                if (dataEntry != null && dataEntry.Visible)
                {
                    // Only the first required field is filled, found through the window's map from
                    // text box to field.
                    Get<Dictionary<TextBoxX, DataField>>(dataEntry, "textBoxToDataField").First(p => p.Value.Required).Key.Text = data[entry++];
                    Press(dataEntry, "buttonOK");
                }
                // Picks are placed relative to the current image size, so they stay inside images
                // of any size or orientation.
                int w = form.ImageInfo.Width, h = form.ImageInfo.Height;
                switch (Image.InteractiveMode)
                {
                    // A free crop is a drag from 10 % to 90 % of the image in each direction. For
                    // 300 x 200 that is (30, 20) to (270, 180).
                    case InteractiveMode.CropFree: Drag(new Point(w / 10, h / 10), new Point(w * 9 / 10, h * 9 / 10)); break;
                    // For rotation the two points lie 80 % of the width apart and differ by 5
                    // pixels in height, e.g. (30, 20) to (270, 25) on 300 x 200.
                    case InteractiveMode.Rotate: Drag(new Point(w / 10, h / 10), new Point(w * 9 / 10, h / 10 + 5)); break;
                    case InteractiveMode.CropFrame: Drag(new Point(w / 2, h / 2), new Point(w / 2, h / 2)); break; // a click places the frame
                }
                // The loop ends only once the run has stopped. A run that keeps waiting for
                // something the loop does not do ends in the 20 s timeout.
                return form.Workflow.WorkflowStatus == WorkflowStatus.Stopped;
            });
        }

        #endregion

        [Fact]
        public void AWorkflowWithEveryStepRunsThroughTwoImagesAndLeavesItsResultsOnDisk()
        {
            string source = Path.Combine(dir, "in"), target = Path.Combine(dir, "out"), target2 = Path.Combine(dir, "out2"), moved = Path.Combine(dir, "done"), data = Path.Combine(dir, "data");
            // MakeImage creates the source folder. The other folders are made here so the run can
            // write into them.
            foreach (string d in new[] { target, target2, moved, data }) Directory.CreateDirectory(d);
            MakeImage(source, "a.tif");
            MakeImage(source, "b.tif", 200, 300);
            // Each image is saved twice, as LZW TIFF into target and as JPEG with quality 80 into
            // target2, and the source file is moved into moved.
            FileSelection files = new FileSelection { SourceDirectory = dir, TargetDirectory = target, Format = (int)RasterImageFormat.TifLzw, MultipleTargetDirectories = true, TargetDirectory2 = target2, Format2 = (int)RasterImageFormat.Jpeg, Quality2 = 80, MoveToDirectory = moved };
            DataEntry entry = new DataEntry { DataDirectory = data, SeparateDataFiles = true, Prefix = "P" };
            // Nummer is typed and required. Datei is filled by the program, and index.csv below
            // shows it as the source file name. Both go into the file name.
            entry.DataFields.Add(new DataField(entry.Id) { Name = "Nummer", FieldNo = 1, MaxLength = 20, Required = true, UseToGenerateFileName = true });
            entry.DataFields.Add(new DataField(entry.Id) { Name = "Datei", FieldNo = 2, MaxLength = 20, SystemVariable = 4, UseToGenerateFileName = true });
            Workflow wf = NewWorkflow("Alles", files, new Rasterize { ChangeResolution = true, Resolution = 200 }, new Rotate { RotateTypeAuto = RotateType.Rotate90 },
                new Deskew { UsePickPoints = true }, new Despeckle(), new Flip(), new PreCrop(), new Crop { UseAutoFrame = true }, entry, new Confirm());
            Load(wf);

            // Both images are chosen in one file dialog. The two buttonContinue answers after it
            // go to the two Confirm dialogs, one per image.
            AnswerFileDialog(Path.Combine(source, "a.tif"), Path.Combine(source, "b.tif"));
            for (int i = 0; i < 2; i++) answers.Enqueue(f => Press(f, "buttonContinue"));
            Click("buttonItemWorkflowStart");
            // RunToEnd types 11 for the first image and 22 for the second.
            RunToEnd("11", "22");

            // The end message is the only dialog left without an answer.
            Assert.Equal(new[] { "Workflow wurde beendet" }, messages);
            // Names are built as prefix, typed number and source name joined by hyphens:
            // P-11-a.tif for the first image.
            Assert.Equal(new[] { "P-11-a.tif", "P-22-b.tif" }, Directory.GetFiles(target).Select(Path.GetFileName).OrderBy(n => n));
            Assert.Equal(new[] { "P-11-a.jpg", "P-22-b.jpg" }, Directory.GetFiles(target2).Select(Path.GetFileName).OrderBy(n => n));
            Assert.Equal(new[] { "a.tif", "b.tif" }, Directory.GetFiles(moved).Select(Path.GetFileName).OrderBy(n => n));
            Assert.Empty(Directory.GetFiles(source));
            // index.csv has a header of field names and one semicolon-separated line per image.
            // The backup copy must match it, and with separate data files each image also gets a
            // .txt named like the image.
            Assert.Equal(new[] { "Nummer;Datei", "11;a.tif", "22;b.tif" }, File.ReadAllLines(Path.Combine(data, "index.csv")));
            Assert.Equal(File.ReadAllText(Path.Combine(data, "index.csv")), File.ReadAllText(Path.Combine(data, "~index.bak")));
            Assert.Equal("22;b.tif", File.ReadAllText(Path.Combine(data, "P-22-b.txt")));
            using (RasterImage saved = new RasterCodecs().Load(Path.Combine(target, "P-22-b.tif")))
                Assert.Equal(96, saved.XResolution); // Testversion: gespeichert mit 96 dpi und Wasserzeichen
        }

        /// <summary>
        /// Files sets toOpen and Start reads it, so Files must run before Start.
        /// </summary>
        private string[] toOpen;

        /// <summary>Starts the loaded workflow, choosing the images of Files in the file dialog.</summary>
        private void Start()
        {
            AnswerFileDialog(toOpen);
            Click("buttonItemWorkflowStart");
        }

        private bool Enabled(string item) { return Get<BaseItem>(form, item).Enabled; }

        /// <summary>A Directory-mode file selection of the given images (saved to "out") and the steps.</summary>
        private FileSelection Files(params string[] names)
        {
            // The images are made in dir/in while SourceDirectory is dir itself. The run gets them
            // from the file dialog answer built from toOpen.
            string source = Path.Combine(dir, "in");
            foreach (string n in names) MakeImage(source, n);
            toOpen = names.Select(n => Path.Combine(source, n)).ToArray();
            // CreateDirectory returns the folder's info, so out is made and its full path taken in
            // one step.
            return new FileSelection { SourceDirectory = dir, TargetDirectory = Directory.CreateDirectory(Path.Combine(dir, "out")).FullName };
        }

        [Fact]
        public void TheRunButtonsStartPauseContinueNextRepeatSkipStopAndUnload()
        {
            // Three images let next, skip and stop each act on a different image.
            Load(NewWorkflow("Lauf", Files("a.tif", "b.tif", "c.tif"), new PreCrop(), new Flip()));
            FileSelection files = (FileSelection)form.Workflow[0];
            Assert.Equal("Lauf", Get<RibbonBar>(form, "ribbonBarWorkflow").Text);
            // Each step is an item container whose first sub item is the step's button, carrying
            // the step name as tooltip.
            List<ItemContainer> steps = Get<ItemContainer>(form, "itemContainerWorkSteps").SubItems.Cast<ItemContainer>().ToList();
            Assert.Equal(new[] { "Dateien auswählen", "Zeichnungen vorschneiden", "Spiegeln" }, steps.Select(c => ((ButtonItem)c.SubItems[0]).Tooltip));
            Assert.All(steps, c => Assert.NotNull(((ButtonItem)c.SubItems[0]).Image));
            Assert.True(Enabled("buttonItemWorkflowStart") && Enabled("buttonItemWorkflowClose") && !Enabled("buttonItemWorkflowPause") && !Enabled("buttonItemWorkflowStop"));

            Start();
            // CropFree means the run has reached PreCrop on the first image.
            Until(() => Image.InteractiveMode == InteractiveMode.CropFree);
            Assert.True(!Enabled("buttonItemWorkflowStart") && !Enabled("buttonItemWorkflowClose") && Enabled("buttonItemWorkflowNext") && Enabled("buttonItemWorkflowRepeat") && Enabled("buttonItemWorkflowSkip"));
            Click("buttonItemWorkflowPause");
            // Pausing takes effect within the click: status and button caption are already changed
            // when Click returns.
            Assert.Equal(WorkflowStatus.Paused, form.Workflow.WorkflowStatus);
            Assert.Equal("Weiter", Get<ButtonItem>(form, "buttonItemWorkflowPause").Text);
            Assert.Equal(InteractiveMode.Zoom, Image.InteractiveMode);
            Click("buttonItemWorkflowPause");
            Until(() => Image.InteractiveMode == InteractiveMode.CropFree); // the waiting step runs again

            Click("buttonItemWorkflowNext"); // without cropping: flip, save a, load b
            // ImageFileName names the image the run is on, so it tells when b.tif has been loaded.
            Until(() => files.ImageFileName == "b.tif" && Image.InteractiveMode == InteractiveMode.CropFree);
            Assert.True(File.Exists(Path.Combine(dir, "out", "a.tif")));
            Click("buttonItemWorkflowRepeat");
            Until(() => Image.InteractiveMode == InteractiveMode.CropFree);
            Assert.Equal("b.tif", files.ImageFileName);
            Click("buttonItemWorkflowSkip"); // b is not saved
            Until(() => files.ImageFileName == "c.tif" && Image.InteractiveMode == InteractiveMode.CropFree);
            // Skipped b.tif leaves no file, while a.tif, saved after Next, stays.
            Assert.False(File.Exists(Path.Combine(dir, "out", "b.tif")));

            Click("buttonItemWorkflowStop");
            // With no answer queued, the end message is closed by the timer and kept as the one
            // message.
            Until(() => messages.Count == 1);
            Assert.Equal("Workflow wurde beendet", messages[0]);
            Assert.False(form.HasImage);
            Assert.True(Enabled("buttonItemWorkflowStart"));
            // Close is enabled again after the stop. Unloading empties Workflow and gives the bar
            // back its plain title.
            Click("buttonItemWorkflowClose");
            Assert.Null(form.Workflow);
            Assert.Equal("Workflow", Get<RibbonBar>(form, "ribbonBarWorkflow").Text);
        }

        [Fact]
        public void InSingleModeTheImageAfterASkippedOneIsSaved()
        {
            FileSelection files = Files("a.tif", "b.tif");
            // Single mode takes one image per start. The skip ends the first run with nothing
            // saved, and the second start saves only b.tif.
            files.ImageFileSelectMode = ImageFileSelectMode.Single;
            Load(NewWorkflow("Einzeln", files, new PreCrop()));
            // Only a.tif is offered to the first run, and b.tif to the second.
            AnswerFileDialog(toOpen[0]);
            Click("buttonItemWorkflowStart");
            Until(() => Image.InteractiveMode == InteractiveMode.CropFree);
            Click("buttonItemWorkflowSkip"); // a is not saved, and the run ends
            Until(() => form.Workflow.WorkflowStatus == WorkflowStatus.Stopped);
            AnswerFileDialog(toOpen[1]);
            Click("buttonItemWorkflowStart");
            RunToEnd();
            Assert.Equal(new[] { "b.tif" }, Directory.GetFiles(Path.Combine(dir, "out")).Select(Path.GetFileName));
        }

        [Fact]
        public void AFailingStepStopsTheWorkflowAndShowsLastErrorAndThePlaceholdersFail()
        {
            // The Print step fails on the first image. This gives two messages in order: the step
            // error, then the end message.
            Load(NewWorkflow("Druck", Files("a.tif"), new Print()));
            Start();
            Until(() => messages.Count == 2);
            Assert.StartsWith("Fehler beim Ausführen des Arbeitsschrittes [Daten drucken]", messages[0]);
            Assert.Equal("Workflow wurde beendet", messages[1]);
            Assert.Equal(WorkflowStatus.Stopped, form.Workflow.WorkflowStatus);
            // Recognize, run outside any workflow, must report Failed rather than throw.
            Assert.Equal(WorkStepResult.Failed, new Recognize().Execute());
        }

        private static ListBox List(Form f, string name) { return Get<ListBox>(f, name); }

        private static void Select(ListBox list, string text)
        {
            // The item is found by its shown text. SetSelected with true adds to the selection in
            // a multi-select list, so calls in a row select several items. A text not in the list
            // gives index -1, which throws.
            list.SetSelected(list.Items.Cast<object>().Select(list.GetItemText).ToList().IndexOf(text), true);
        }

        private static string[] Texts(ListBox list) { return list.Items.Cast<object>().Select(list.GetItemText).ToArray(); }

        [Fact]
        public void TheManagerMakesEditsDeletesExportsImportsAndLoadsWorkflowsKeptOverARestart()
        {
            // The manager is shown modeless, so the test presses its buttons directly, while the
            // dialogs it opens are answered from the queue.
            FrmWorkflowManager manager = new FrmWorkflowManager(new WorkflowXmlStore());
            manager.Show();
            // This answer drives the configurator that buttonNew opens. The file selection is
            // already in it and is not offered as available.
            answers.Enqueue(c =>
            {
                ListBox available = List(c, "lbxWorkStepsAvailable"), selected = List(c, "lbxWorkStepsSelected");
                Assert.Equal(new[] { "Dateien auswählen" }, Texts(selected));
                Assert.DoesNotContain("Dateien auswählen", Texts(available));
                foreach (string step in new[] { "Rasterisieren", "Spiegeln", "Bereinigen" }) Select(available, step);
                Press(c, "buttonAdd");
                string[] t = Texts(selected);
                // The added steps are compared after sorting, so the check holds whatever order
                // buttonAdd inserts them in.
                Assert.Equal(new[] { "Bereinigen", "Rasterisieren", "Spiegeln" }, t.Skip(1).OrderBy(n => n));
                // Moving the last step up swaps it with the one before, giving t0, t1, t3, t2.
                selected.SelectedIndex = 3; Press(c, "buttonUp");
                Assert.Equal(new[] { t[0], t[1], t[3], t[2] }, Texts(selected));
                selected.SelectedIndex = 1; Press(c, "buttonUp"); Press(c, "buttonDown"); // never above the file selection
                selected.SelectedIndex = 0; Press(c, "buttonRemove"); Press(c, "buttonDown"); // which stays first
                // Traced: Up on t1 is refused, Down moves it below t3, and Remove and Down on the
                // file selection change nothing, which leaves t0, t3, t1, t2.
                Assert.Equal(new[] { t[0], t[3], t[1], t[2] }, Texts(selected));
                // The removed step goes back into the available list.
                selected.SelectedIndex = 3; Press(c, "buttonRemove");
                Assert.Contains(t[2], Texts(available));
                Press(c, "buttonOK"); // no name: stays open
                Assert.True(c.Visible);
                Get<TextBox>(c, "textBoxWorkflowName").Text = "Neu";
                Press(c, "buttonOK");
            });
            // The click returns once the configurator has closed. The missing-name message and the
            // save message, both closed unanswered, are kept in that order.
            Press(manager, "buttonNew");
            Assert.Equal(new[] { "Geben Sie einen Namen für den Workflow ein", "Workflow wurde gespeichert" }, messages);
            Assert.Equal(new[] { "Neu" }, Texts(List(manager, "listboxWorkflows")));

            string file = Path.Combine(dir, "neu.xml");
            List(manager, "listboxWorkflows").SelectedIndex = 0;
            AnswerFileDialog(file);
            Press(manager, "buttonExport");
            AnswerFileDialog(file);
            // Export and import use the same file, and the imported copy of Neu is listed as Neu_x
            // beside the original.
            Press(manager, "buttonImport");
            Assert.Equal(new[] { "Neu", "Neu_x" }, Texts(List(manager, "listboxWorkflows")));
            Workflow imported = (Workflow)List(manager, "listboxWorkflows").Items[1];
            Workflow made = (Workflow)List(manager, "listboxWorkflows").Items[0];
            Assert.Equal(3, imported.CountWorkSteps);
            // The copy keeps the type and name of each of the three steps in order, and each of
            // its steps carries the copy's own id.
            Assert.Equal(Enumerable.Range(0, 3).Select(i => made[i].TypeId + made[i].StepName), Enumerable.Range(0, 3).Select(i => imported[i].TypeId + imported[i].StepName));
            Assert.All(Enumerable.Range(0, imported.CountWorkSteps), i => Assert.Equal(imported.Id, imported[i].WorkflowId));

            List(manager, "listboxWorkflows").SelectedIndex = 1;
            answers.Enqueue(c => { Get<TextBox>(c, "textBoxWorkflowName").Text = "Zwei"; Press(c, "buttonOK"); });
            // Editing opens the configurator on the import, which is renamed to Zwei and saved.
            Press(manager, "buttonEdit");
            List(manager, "listboxWorkflows").SelectedIndex = 0;
            // The delete asks first; the answer presses the button whose text is Yes or Ja.
            answers.Enqueue(q => All(q).OfType<Button>().First(b => b.Text.Contains("Yes") || b.Text.Contains("Ja")).PerformClick());
            Press(manager, "buttonDelete");
            Assert.Equal(new[] { "Zwei" }, Texts(List(manager, "listboxWorkflows")));
            // Skip(2) leaves out the two messages of the first save.
            Assert.Equal(new[] { "Workflow wurde exportiert", "Workflow wurde importiert", "Workflow wurde gespeichert", "Workflow wurde gelöscht" }, messages.Skip(2));
            manager.Close();

            form.Close();
            form.Dispose();
            // A new main window opens on the same data folder. Loading a third workflow through it
            // shows that the rename and the delete were kept.
            OpenMainWindow();
            Load(new Workflow { Name = "Drei" });
            Assert.Equal("Drei", form.Workflow.Name);
            Assert.Equal(new[] { "Drei", "Zwei" }, new WorkflowXmlStore().LoadAll().Select(w => w.Name).OrderBy(n => n));
        }

        private static void Check(Form f, string box, bool value = true) { Get<CheckBox>(f, box).Checked = value; }

        /// <summary>
        /// Set through the Control base, so the same helper fills text boxes and combo boxes.
        /// </summary>
        private static void Text(Form f, string box, string text) { Get<Control>(f, box).Text = text; }

        [Fact]
        public void AWorkflowIsSavedOnceAReaderHasClosedItsFile()
        {
            Workflow wf = NewWorkflow("Gelesen", new FileSelection());
            new WorkflowXmlStore().Save(wf);
            // The store's file is WF_ plus the workflow id, with extension .wfxml, in the data
            // folder. Opening it with FileShare.Read keeps writers out until the timer closes it
            // after 300 ms.
            FileStream reader = File.Open(Path.Combine(DataStorage.DataDirectory, "WF_" + wf.Id + ".wfxml"), FileMode.Open, FileAccess.Read, FileShare.Read);
            wf.Name = "Geändert";
            // The save runs on a worker thread so Wait can bound it to 10 s. It must succeed once
            // the reader has closed, and the name read back proves the new content was written.
            using (new System.Threading.Timer(o => reader.Dispose(), null, 300, System.Threading.Timeout.Infinite))
                Assert.True(System.Threading.Tasks.Task.Run(() => new WorkflowXmlStore().Save(wf)).Wait(10000));
            Assert.Equal("Geändert", new WorkflowXmlStore().LoadAll().Single().Name);
        }

        [Fact]
        public void EachStepDialogSetsItsStepAndTheSettingsAreSavedAndLoadedBack()
        {
            string done = Directory.CreateDirectory(Path.Combine(dir, "done")).FullName;
            Workflow wf = NewWorkflow("Dialoge", new FileSelection(), new Rasterize(), new Rotate(), new Deskew(), new Despeckle(), new Flip(),
                new PreCrop(), new Crop(), new DataEntry(), new Confirm());
            FrmWorkflowConfigurator configurator = new FrmWorkflowConfigurator(wf);
            configurator.Show();
            // configure selects the step at index, queues its answer if one is given, and presses
            // Configure. A null answer is used where the step's own dialog needs none queued here.
            Action<int, Action<Form>> configure = (index, answer) =>
            {
                List(configurator, "lbxWorkStepsSelected").SelectedIndex = index;
                if (answer != null) answers.Enqueue(answer);
                Press(configurator, "buttonConfig");
            };
            configure(0, f =>
            {
                // Spooler mode with prefix S and counter start 5. Format index 1 is picked, and
                // the check below asks only that a format is set.
                Check(f, "radioButtonSpooler"); Text(f, "textBoxSource", dir); Text(f, "textBoxTarget", dir); Text(f, "textBoxMoveTo", done);
                Text(f, "textBoxPrefix", "S"); Text(f, "textBoxCounterStart", "5"); Get<ComboBox>(f, "comboBoxFormat").SelectedIndex = 1;
                Press(f, "buttonOK");
            });
            configure(1, f => { Check(f, "checkBoxChangeResolution"); Text(f, "comboBoxResolution", "150"); Check(f, "checkBoxInvert"); Press(f, "buttonOK"); });
            configure(2, f =>
            {
                // The DIN entry at index 4 gets 180° for portrait, checked below through the id of
                // paper format 4.
                Check(f, "radioButtonUseRotateSettings"); List(f, "listBoxDIN").SelectedIndex = 4; Check(f, "radioButtonPortrait180");
                Press(f, "buttonOK");
            });
            configure(3, f => { Check(f, "checkBoxAutoDeskew"); Check(f, "radioButtonAngle"); Text(f, "textBoxAngle", "2"); Press(f, "buttonOK"); });
            configure(4, f => { Get<DevComponents.Editors.IntegerInput>(f, "integerInputMaxDotWidth").Value = 5; Press(f, "buttonOK"); });
            // Flip has no settings dialog. It shows a message instead, which the timer closes and
            // keeps.
            configure(5, null);
            configure(6, f => { Get<ComboBox>(f, "comboBoxPickPoint1").SelectedValue = PickPoint.LeftBottom; Press(f, "buttonOK"); });
            configure(7, f => { Check(f, "checkBoxUseFrame"); Get<ComboBox>(f, "comboBoxFrame").SelectedIndex = 3; Press(f, "buttonOK"); });
            // The data entry dialog takes this first answer. Inside it, btnNeu, btnAutoWerte and
            // btnDats each open a modal dialog, which the timer answers with the next three queued
            // answers in that order while this one waits.
            answers.Enqueue(f =>
            {
                Press(f, "btnNeu");
                Get<DevComponents.Editors.IntegerInput>(f, "integerInputMaxLength").Value = 10;
                // Setting Value in code raises no Validated event, so the handler is called
                // directly to pass the length to the field.
                Call(f, "integerInputMaxLength_Validated", f, EventArgs.Empty);
                // Index 0 of the required-field box gives Required = true, as the assert below
                // shows.
                Get<ComboBox>(f, "cboMussfeld").SelectedIndex = 0;
                Press(f, "btnAutoWerte");
                Press(f, "btnDats");
                Press(f, "btnOK");
            });
            answers.Enqueue(f => { ((FrmTextInput)f).TheText = "Nummer"; Press(f, "buttonOK"); });
            answers.Enqueue(f => { Text(f, "textBoxValue", "A-7"); Press(f, "buttonAdd"); Press(f, "buttonOK"); });
            answers.Enqueue(f => { Text(f, "textBoxDataDirectory", dir); Check(f, "checkBoxSeparateDataFiles"); Text(f, "textBoxPrefix", "X"); Press(f, "buttonOK"); });
            configure(8, null);
            // Confirm goes on by itself after 7 seconds.
            configure(9, f => { Check(f, "radioButtonProceedAfterSeconds"); Get<DevComponents.Editors.IntegerInput>(f, "integerInputSeconds").Value = 7; Press(f, "btnOK"); });
            // Flip's message is the only one: each dialog was answered and closed with OK.
            Press(configurator, "buttonOK");
            Assert.Equal(new[] { "Der Arbeitsschritt [Spiegeln] kann nicht konfiguriert werden" }, messages);

            // The settings go through a save and a load, so each value is checked as stored.
            new WorkflowXmlStore().Save(wf);
            Workflow w = new WorkflowXmlStore().LoadAll().Single();
            FileSelection files = (FileSelection)w[0];
            Assert.Equal(new object[] { ImageFileSelectMode.Spooler, dir, dir, done, "S", 5 }, new object[] { files.ImageFileSelectMode, files.SourceDirectory, files.TargetDirectory, files.MoveToDirectory, files.Prefix, files.CounterStart });
            Assert.NotEqual(0, files.Format);
            Rasterize rasterize = (Rasterize)w[1];
            Assert.True(rasterize.ChangeResolution && rasterize.Invert && rasterize.Resolution == 150);
            Rotate rotate = (Rotate)w[2];
            Assert.True(rotate.UseRotateSettings);
            // The rotate setting is looked up by the id of the main window's paper format 4.
            Assert.Equal(RotateType.Rotate180, rotate.FindRotateSetting(form.PaperFormats[4].Id).RotateTypePortrait);
            Deskew deskew = (Deskew)w[3];
            // Choosing a fixed angle clears pick points and estimation.
            Assert.True(deskew.AutoDeskew && !deskew.UsePickPoints && !deskew.EstimateAngle && deskew.Angle == 2);
            Assert.Equal(5, ((Despeckle)w[4]).MaxDotWidth);
            Assert.Equal(PickPoint.LeftBottom, ((PreCrop)w[6]).PickPoint1);
            Crop crop = (Crop)w[7];
            // Frame index 3 stores the id of paper format 3.
            Assert.True(crop.UseFrame && !crop.UsePickPoints && crop.Frame == form.PaperFormats[3].Id);
            DataEntry entry = (DataEntry)w[8];
            DataField field = entry.DataFields.Single(d => d.Name == "Nummer");
            Assert.Equal(new object[] { "Nummer", 10, true, "A-7" }, new object[] { field.Name, field.MaxLength, field.Required, field.GetAutoCompleteValuesAsStringArray().Single() });
            Assert.True(entry.DataDirectory == dir && entry.SeparateDataFiles && entry.Prefix == "X");
            Confirm confirm = (Confirm)w[9];
            Assert.True(confirm.UseWaitingPeriod && confirm.WaitingPeriod == 7);
        }

        [Fact]
        public void TheFileSelectionDialogStaysOpenAfterAFailedCheckAndClosesWithOKAfterAValidOne()
        {
            FileSelection files = new FileSelection();
            FrmWorkflowConfigurator configurator = new FrmWorkflowConfigurator(NewWorkflow("Prüfung", files));
            configurator.Show();
            // Starts true, so the assert also fails if the answer never ran.
            bool closingAfterFailedCheck = true;
            answers.Enqueue(f =>
            {
                int closing = 0;
                // FormClosing counts any start of closing, so the first OK must not even begin
                // one, though a later cancel could undo it.
                f.FormClosing += (o, a) => closing++;
                Text(f, "textBoxTarget", dir);
                Press(f, "buttonOK"); // no source folder: the dialog must not begin to close
                closingAfterFailedCheck = closing > 0;
                Text(f, "textBoxSource", dir);
                Press(f, "buttonOK");
            });
            List(configurator, "lbxWorkStepsSelected").SelectedIndex = 0;
            Press(configurator, "buttonConfig");
            // The missing source gives one message, and the second OK closes the dialog with both
            // folders taken over.
            Assert.Equal(new[] { "Sie müssen ein Quell-Verzeichnis angeben" }, messages);
            Assert.False(closingAfterFailedCheck);
            Assert.Equal(new[] { dir, dir }, new[] { files.SourceDirectory, files.TargetDirectory });
            configurator.Close();
        }

        [Fact]
        public void TheFileSelectionDialogKeepsAnImportedFormatThatItsListLacks()
        {
            // TifJpeg422 is set as an imported file could hold it. Pressing OK unchanged must keep
            // this value and show no message.
            FileSelection files = new FileSelection { SourceDirectory = dir, TargetDirectory = dir, Format = (int)RasterImageFormat.TifJpeg422, MultipleTargetDirectories = true, TargetDirectory2 = dir, Format2 = (int)RasterImageFormat.Jpeg };
            FrmWorkflowConfigurator configurator = new FrmWorkflowConfigurator(NewWorkflow("Import", files));
            configurator.Show();
            answers.Enqueue(f => Press(f, "buttonOK"));
            List(configurator, "lbxWorkStepsSelected").SelectedIndex = 0;
            Press(configurator, "buttonConfig");
            Assert.Empty(messages);
            Assert.Equal((int)RasterImageFormat.TifJpeg422, files.Format);
            configurator.Close();
        }

        [Fact]
        public void TheSpoolerTakesFilesDroppedIntoItsFolderUntilItsWaitingIsCancelled()
        {
            string spool = Path.Combine(dir, "spool"), done = Directory.CreateDirectory(Path.Combine(dir, "done")).FullName, target = Directory.CreateDirectory(Path.Combine(dir, "out")).FullName;
            MakeImage(spool, "a.tif");
            // An empty S7.tif already lies in done.
            File.WriteAllText(Path.Combine(done, "S7.tif"), "");
            // Run: with S7.tif present, the two images are moved and saved as S8.tif and S9.tif,
            // as the asserts show.
            Load(NewWorkflow("Spooler", new FileSelection { ImageFileSelectMode = ImageFileSelectMode.Spooler, SourceDirectory = spool, MoveToDirectory = done, Prefix = "S", CounterStart = 5, TargetDirectory = target, OverwriteMovedFiles = true }, new Flip()));
            // The first spooler wait is answered by dropping b.tif into the folder, and the second
            // is cancelled, ending the run.
            answers.Enqueue(f => { Assert.IsType<FrmSpooler>(f); MakeImage(spool, "b.tif"); });
            answers.Enqueue(f => Press(f, "buttonCancel"));
            Click("buttonItemWorkflowStart");
            Until(() => form.Workflow.WorkflowStatus == WorkflowStatus.Stopped);
            Assert.Equal(new[] { "S7.tif", "S8.tif", "S9.tif" }, Directory.GetFiles(done).Select(Path.GetFileName).OrderBy(n => n));
            Assert.Equal(new[] { "S8.tif", "S9.tif" }, Directory.GetFiles(target).Select(Path.GetFileName).OrderBy(n => n));
            Assert.Empty(Directory.GetFiles(spool));
            Assert.Equal(new[] { "Workflow wurde beendet" }, messages);
        }

        [Fact]
        public void SingleModeRotatesPerPaperFormatDeskewsByAngleAndEstimateAndCropsByPointsAndFrame()
        {
            string target = Directory.CreateDirectory(Path.Combine(dir, "out")).FullName;
            string a = MakeImage(Path.Combine(dir, "in"), "a.tif", 234, 165); // DIN A4 quer bei 20 dpi
            // MakeImage saved at 100 dpi, so the image is loaded, set to 20 dpi and saved again
            // over the same file.
            using (RasterImage image = new RasterCodecs().Load(a)) { image.XResolution = image.YResolution = 20; new RasterCodecs().Save(image, a, RasterImageFormat.CcittGroup4, 1); }
            // Rotation follows the paper format settings. The first Deskew uses the fixed angle of
            // 90° and the second the estimate. The first crop uses pick points and the second
            // frame 7.
            Load(NewWorkflow("Einzeln", new FileSelection { ImageFileSelectMode = ImageFileSelectMode.Single, SourceDirectory = dir, TargetDirectory = target },
                new Rotate { UseRotateSettings = true }, new Deskew { AutoDeskew = true, EstimateAngle = false, Angle = 90 }, new Deskew { AutoDeskew = true },
                new Crop(), new Crop { UsePickPoints = false, UseFrame = true, Frame = 7 }));
            AnswerFileDialog(a);
            Click("buttonItemWorkflowStart");
            RunToEnd();
            // A4 landscape turned upright, back by the fixed 90°, the estimate finds nothing to
            // straighten, the picked points cut 80 % (187 x 132); the page is cropped to the frame
            // (DIN A6 landscape, 117 x 83) whose bottom-right corner is the click at (93, 66), so
            // the image starts at (24, 17) and the block at (60, 43). The trial's save sets 96 dpi
            // (the block at about (288, 205)).
            using (RasterImage saved = new RasterCodecs().Load(Path.Combine(target, "a.tif")))
                Assert.Equal(new[] { 1, 562, 398 }, new[] { saved.PageCount, saved.Width, saved.Height });
            // In the saved page two points inside the block are dark, and points just left of it
            // and just above it are light.
            using (Bitmap b = new Bitmap(Path.Combine(target, "a.tif")))
                Assert.True(Dark(b, 300, 300) && Dark(b, 500, 215) && !Dark(b, 270, 300) && !Dark(b, 500, 195));
            Assert.Equal(new[] { "Workflow wurde beendet" }, messages);
        }

        private FrmDataEntry DataEntryForm { get { return Get<FrmDataEntry>(form, "frmDataEntry"); } }

        /// <summary>Waits for the data entry window, types the value and presses OK.</summary>
        private TextBoxX Enter(string value)
        {
            Until(() => DataEntryForm != null && DataEntryForm.Visible);
            FrmDataEntry f = DataEntryForm;
            // Single fails if the form has no required field or more than one.
            TextBoxX box = Get<Dictionary<TextBoxX, DataField>>(f, "textBoxToDataField").Single(p => p.Value.Required).Key;
            box.Text = value;
            Press(f, "buttonOK");
            return box;
        }

        [Fact]
        public void DataEntryChecksItsFieldsAndOffersItsValuesAndConfirmContinuesSkipsOrStops()
        {
            string data = Directory.CreateDirectory(Path.Combine(dir, "data")).FullName;
            DataEntry entry = new DataEntry { DataDirectory = data };
            DataField field = new DataField(entry.Id) { Name = "Nummer", MaxLength = 3, Required = true, AutoComplete = true };
            field.AutoCompleteValues.Add(new AutoCompleteValue(field.Id) { Value = "X1" });
            entry.DataFields.Add(field);
            Load(NewWorkflow("Erfassen", Files("a.tif", "b.tif", "c.tif"), entry, new Confirm { UseWaitingPeriod = true, WaitingPeriod = 1 }));
            Start();
            answers.Enqueue(f => { }); // the countdown continues by itself
            answers.Enqueue(f => Press(f, "buttonSkip"));
            answers.Enqueue(f => Press(f, "buttonStop"));

            // An empty required value keeps the window open.
            TextBoxX box = Enter("");
            Assert.Equal(new[] { "X1" }, box.AutoCompleteCustomSource.Cast<string>());
            Assert.True(DataEntryForm.Visible); // required
            // 1234 is longer than MaxLength 3, so the window stays, still with the same box.
            Enter("1234");
            Assert.Same(box, Get<Dictionary<TextBoxX, DataField>>(DataEntryForm, "textBoxToDataField").Keys.Single()); // too long
            // X1 is accepted, and the empty answer lets Confirm's countdown run out, so a.tif is
            // saved as X1.tif.
            Enter("X1");
            Enter("X2"); // then skipped: not saved
            Enter("X3"); // then stopped: paused
            // Stop in the Confirm dialog only pauses the run, and the ribbon's stop ends it.
            Until(() => form.Workflow.WorkflowStatus == WorkflowStatus.Paused);
            Click("buttonItemWorkflowStop");
            Assert.Equal(new[] { "X1.tif" }, Directory.GetFiles(Path.Combine(dir, "out")).Select(Path.GetFileName));
            // The index gets every entered value, including those of the skipped and the stopped
            // image.
            Assert.Equal(new[] { "Nummer", "X1", "X2", "X3" }, File.ReadAllLines(Path.Combine(data, "index.csv")));
            Assert.Equal(new[] { "Workflow wurde beendet" }, messages);
        }

        [Fact]
        public void TheDeskewDialogTakesOnlyAnAngleFrom0To360()
        {
            Deskew deskew = new Deskew();
            using (FrmConfigDeskew f = new FrmConfigDeskew(deskew))
            {
                f.Show();
                // An angle of -5 is refused with a message, and the step keeps its defaults:
                // nothing is written on a failed check.
                Check(f, "checkBoxAutoDeskew"); Check(f, "radioButtonAngle"); Text(f, "textBoxAngle", "-5");
                Press(f, "buttonOK");
                Assert.Equal(new[] { "Der Drehwinkel darf nur Werte von 0° bis 360° annehmen" }, messages);
                Assert.True(deskew.EstimateAngle && deskew.Angle == 0); // not taken over
            }
        }
    }
}
