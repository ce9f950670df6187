using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using EasyRaster.WF;

namespace EasyRaster.Tests
{
    /// <summary>
    /// Runs the program's main window for a test. The data folder is moved aside for each test and
    /// put back after; modal dialogs are answered from a timer in queue order (an unexpected one is
    /// closed and its text kept in messages).
    /// </summary>
    public abstract class WindowTestBase : IDisposable
    {
        protected const BindingFlags Any = BindingFlags.Instance | BindingFlags.Static | BindingFlags.Public | BindingFlags.NonPublic;
        private readonly string backup = DataStorage.DataDirectory + ".test-" + Guid.NewGuid().ToString("N");
        protected readonly string dir = Path.Combine(Path.GetTempPath(), "easyraster-test-" + Guid.NewGuid().ToString("N"));
        protected readonly List<string> messages = new List<string>();
        protected readonly Queue<Action<Form>> answers = new Queue<Action<Form>>();
        private readonly HashSet<Form> seen = new HashSet<Form>();
        private readonly Timer timer = new Timer { Interval = 50 };
        protected FrmEasyRaster form;

        protected WindowTestBase()
        {
            if (Directory.Exists(DataStorage.DataDirectory))
                Directory.Move(DataStorage.DataDirectory, backup);
            Directory.CreateDirectory(dir);
            timer.Tick += (s, e) =>
            {
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal && f.Visible && seen.Add(f)).ToList())
                {
                    // A file dialog shows the same form each time: it is new again once hidden.
                    f.VisibleChanged += (o, a) => { if (!f.Visible) seen.Remove(f); };
                    // Answered after this tick, so the timer goes on for dialogs the answer opens.
                    if (answers.Count > 0)
                    {
                        Action<Form> answer = answers.Dequeue();
                        f.BeginInvoke(new Action(() =>
                        {
                            try { answer(f); }
                            catch (Exception ex) { messages.Add("Test: " + ex); f.Close(); }
                        }));
                    }
                    else
                    {
                        messages.Add(MessageText(f));
                        f.BeginInvoke(new Action(f.Close));
                    }
                }
            };
            timer.Start();
        }

        public virtual void Dispose()
        {
            if (form != null && !form.IsDisposed)
            {
                form.Close();
                form.Dispose();
            }
            timer.Dispose();
            if (Directory.Exists(DataStorage.DataDirectory))
                Directory.Delete(DataStorage.DataDirectory, true);
            if (Directory.Exists(backup))
                Directory.Move(backup, DataStorage.DataDirectory);
            Directory.Delete(dir, true);
        }

        /// <summary>Starts the program's main window as Program.Main does and lets it load.</summary>
        protected void OpenMainWindow()
        {
            form = Program.CreateMainForm();
            form.Show();
            Application.DoEvents();
        }

        private static string MessageText(Form f)
        {
            FieldInfo text = f.GetType().GetField("msgbox_text", Any);
            return text != null ? (string)text.GetValue(f) : f.Text;
        }

        protected static IEnumerable<Control> All(Control control)
        {
            return control.Controls.Cast<Control>().SelectMany(c => new[] { c }.Concat(All(c)));
        }

        protected static bool Dark(Bitmap b, int x, int y)
        {
            return b.GetPixel(x, y).GetBrightness() < 0.5;
        }
    }
}
