/*
 * Modal waiting dialog with a message and a single Abbrechen button. CancelButton also binds that
 * button to Esc, and either one closes the dialog with DialogResult.Cancel.
 */
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using EasyRaster.Properties;

namespace EasyRaster.UI
{
    /// <summary>
    /// Shown while the spooler waits for new image files. FileSelection closes it with OK when a
    /// file arrives; Abbrechen ends the waiting with Cancel.
    /// </summary>
    public class FrmSpooler : Form
    {
        private PanelEx panelEx1;
        private LabelX labelWaiting;
        private ButtonX buttonCancel;

        public FrmSpooler()
        {
            InitializeComponent();
            Icon = Resources.easyRasterIcon32x32;
        }

        private void InitializeComponent()
        {
            panelEx1 = new PanelEx();
            labelWaiting = new LabelX();
            buttonCancel = new ButtonX();
            panelEx1.SuspendLayout();
            SuspendLayout();

            // panelEx1
            panelEx1.CanvasColor = SystemColors.Control;
            panelEx1.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            panelEx1.Controls.Add(labelWaiting);
            panelEx1.Controls.Add(buttonCancel);
            panelEx1.Dock = DockStyle.Fill;
            panelEx1.Name = "panelEx1";

            // labelWaiting
            labelWaiting.Location = new Point(12, 12);
            labelWaiting.Name = "labelWaiting";
            labelWaiting.Size = new Size(236, 40);
            labelWaiting.Text = "Es wird auf neue Bild-Dateien gewartet ...";

            // buttonCancel
            buttonCancel.ColorTable = eButtonColor.OrangeWithBackground;
            buttonCancel.DialogResult = DialogResult.Cancel;
            buttonCancel.Location = new Point(168, 58);
            buttonCancel.Name = "buttonCancel";
            buttonCancel.Size = new Size(80, 22);
            buttonCancel.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonCancel.TabIndex = 0;
            buttonCancel.Text = "&Abbrechen";

            // FrmSpooler
            CancelButton = buttonCancel;
            ClientSize = new Size(260, 92);
            Controls.Add(panelEx1);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmSpooler";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Spooler";
            panelEx1.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
