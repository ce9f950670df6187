using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using EasyRaster.WF;
using MideNo;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace EasyRaster.Tests
{
    /// <summary>
    /// The start as Program.Main runs it, each test on a fresh machine: the data folder is moved
    /// aside before and put back after.
    /// </summary>
    public class StartTests : IDisposable
    {
        private readonly string backup = DataStorage.DataDirectory + ".test-" + Guid.NewGuid().ToString("N");

        public StartTests()
        {
            if (Directory.Exists(DataStorage.DataDirectory))
                Directory.Move(DataStorage.DataDirectory, backup);
        }

        public void Dispose()
        {
            if (Directory.Exists(DataStorage.DataDirectory))
                Directory.Delete(DataStorage.DataDirectory, true);
            if (Directory.Exists(backup))
                Directory.Move(backup, DataStorage.DataDirectory);
        }

        private static IEnumerable<Control> All(Control control)
        {
            return control.Controls.Cast<Control>().SelectMany(c => new[] { c }.Concat(All(c)));
        }

        /// <summary>
        /// Shows the form, which runs its Load, and returns the texts of the message boxes it
        /// opened meanwhile (each is closed, so none blocks the test).
        /// </summary>
        private static List<string> ShowCollectingMessageBoxes(Form form)
        {
            var boxes = new List<string>();
            using (var timer = new Timer { Interval = 100 })
            {
                timer.Tick += (s, e) =>
                {
                    foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList())
                    {
                        boxes.Add(box.Text + ": " + String.Join(" ", All(box).Select(c => c.Text)));
                        box.Close();
                    }
                };
                timer.Start();
                form.Show();
                Application.DoEvents();
            }
            return boxes;
        }

        [Fact]
        public void TheLicenceCheckRefusesHereSoTheProgramRunsAsTrial()
        {
            using (FrmEasyRaster form = Program.CreateMainForm())
            {
                Assert.True(License.IsDemo);
                Assert.Equal(0, License.TimeRemaining);
                Assert.Equal("easyRaster 1.0 - Testversion (noch 0 Tage gültig)", form.Text);
            }
        }

        [Fact]
        public void TheMainWindowOpensWithItsTabsRibbonBarsToolbarAndImageControl()
        {
            using (FrmEasyRaster form = Program.CreateMainForm())
            {
                Assert.Empty(ShowCollectingMessageBoxes(form));
                Assert.Same(form, FrmEasyRaster.Instance);

                RibbonControl ribbon = All(form).OfType<RibbonControl>().Single();
                Assert.Equal(new[] { "Start", "Workflow", "Einstellungen" }, ribbon.Items.OfType<RibbonTabItem>().Select(t => t.Text));
                string[] bars = All(form).OfType<RibbonBar>().Where(b => b.Visible).Select(b => b.Text).ToArray();
                Assert.Contains("Datei-Operationen", bars);
                Assert.Contains("Korrektur-Operationen", bars);
                Assert.DoesNotContain("Analyse", bars);
                Assert.Equal(Enumerable.Range(1, 12).Select(n => "F" + n), All(form).OfType<ButtonX>().Select(b => b.Text.Trim()).OrderBy(t => t.Length).ThenBy(t => t));
                Assert.Single(All(form).OfType<ImageControl>());
                form.Close();
            }
        }

        [Fact]
        public void OnAFreshMachineTheDataFolderAndSettingsLoadAndTheDataIsSavedForTheNextStart()
        {
            Assert.False(Directory.Exists(DataStorage.DataDirectory));
            using (FrmEasyRaster form = Program.CreateMainForm())
            {
                Assert.Empty(ShowCollectingMessageBoxes(form));
                Assert.Equal(8, form.PaperFormats.Count);
                Assert.True(GlobalZoom.Instance.IsInitialized());
                form.Close();
            }
            Assert.True(File.Exists(DataStorage.PathGlobalZoom));
            Assert.True(File.Exists(DataStorage.PathPaperFormats));
            Assert.True(File.Exists(DataStorage.PathToolCommands));

            using (FrmEasyRaster form = Program.CreateMainForm())
            {
                Assert.Empty(ShowCollectingMessageBoxes(form));
                Assert.Equal("DIN A4", form.PaperFormats.FindPaperFormat(5).Name);
                form.Close();
            }
        }
    }
}
