/*
 * Checks the start that Program.Main performs, on a data folder the base class has emptied. The
 * licence check leaves the program in trial mode with zero days shown in the title. The main
 * window builds its three ribbon tabs, its bars, twelve function-key buttons and one image control
 * without any dialog. A first start creates the settings files when the window closes, and a
 * second start opens on them without any message.
 */
using System;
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
    public class StartTests : WindowTestBase
    {
        [Fact]
        public void TheLicenceCheckRefusesHereSoTheProgramRunsAsTrial()
        {
            // Only CreateMainForm runs, without Show, so the licence state and title set while the
            // form is built are checked. The base Dispose closes the form kept in the field.
            form = Program.CreateMainForm();
            Assert.True(License.IsDemo);
            Assert.Equal(0, License.TimeRemaining);
            Assert.Equal("easyRaster 1.0 - Testversion (noch 0 Tage gültig)", form.Text);
        }

        [Fact]
        public void TheMainWindowOpensWithItsTabsRibbonBarsToolbarAndImageControl()
        {
            OpenMainWindow();
            // messages holds the text of every modal dialog the base timer closed unanswered, so
            // an empty list means the start showed none.
            Assert.Empty(messages);
            Assert.Same(form, FrmEasyRaster.Instance);

            RibbonControl ribbon = All(form).OfType<RibbonControl>().Single();
            Assert.Equal(new[] { "Start", "Workflow", "Einstellungen" }, ribbon.Items.OfType<RibbonTabItem>().Select(t => t.Text));
            string[] bars = All(form).OfType<RibbonBar>().Where(b => b.Visible).Select(b => b.Text).ToArray();
            Assert.Contains("Datei-Operationen", bars);
            Assert.Contains("Korrektur-Operationen", bars);
            Assert.DoesNotContain("Analyse", bars);
            // Ordering by length and then by text puts F1 to F9 before F10 to F12, matching the
            // order of Enumerable.Range. The equality also proves that there are exactly twelve
            // such buttons.
            Assert.Equal(Enumerable.Range(1, 12).Select(n => "F" + n), All(form).OfType<ButtonX>().Select(b => b.Text.Trim()).OrderBy(t => t.Length).ThenBy(t => t));
            Assert.Single(All(form).OfType<ImageControl>());

            // The Workflow tab shows its bar's last button, Entladen, whole inside the bar.
            ribbon.Items.OfType<RibbonTabItem>().Single(t => t.Text == "Workflow").Checked = true;
            // Checking the tab only changes the selection. DoEvents lets the bar lay out its
            // buttons before their bounds are compared.
            Application.DoEvents();
            RibbonBar workflow = All(form).OfType<RibbonBar>().Single(b => b.Text == "Workflow");
            Button unload = All(workflow).OfType<Button>().Single(b => b.Text == "Entladen");
            // The button's bounds go to screen coordinates and back into the bar's client
            // coordinates, so any containers between the button and the bar do not matter.
            Assert.True(workflow.ClientRectangle.Contains(workflow.RectangleToClient(unload.RectangleToScreen(unload.ClientRectangle))));
        }

        [Fact]
        public void OnAFreshMachineTheDataFolderAndSettingsLoadAndTheDataIsSavedForTheNextStart()
        {
            // The base constructor moved any existing data folder aside, so this start finds none.
            Assert.False(Directory.Exists(DataStorage.DataDirectory));
            OpenMainWindow();
            Assert.Empty(messages);
            Assert.Equal(8, form.PaperFormats.Count);
            Assert.True(GlobalZoom.Instance.IsInitialized());
            // Closing the window is what writes the three files checked next.
            form.Close();
            Assert.True(File.Exists(DataStorage.PathGlobalZoom));
            Assert.True(File.Exists(DataStorage.PathPaperFormats));
            Assert.True(File.Exists(DataStorage.PathToolCommands));

            // The second window opens on the folder the first close wrote and must again start
            // without a dialog.
            OpenMainWindow();
            Assert.Empty(messages);
            Assert.Equal("DIN A4", form.PaperFormats.FindPaperFormat(5).Name);
        }
    }
}
