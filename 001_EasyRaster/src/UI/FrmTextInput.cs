/*
 * One-line text prompt. TheLabel sets the caption and TheText wraps the text box in both
 * directions. OK and Abbrechen close it through their DialogResult, and Enter and Esc do the same
 * through AcceptButton and CancelButton.
 */
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using EasyRaster.Properties;

namespace EasyRaster.UI
{
    /// <summary>
    /// Asks for one line of text. The caller sets Text and TheLabel and checks TheText after OK.
    /// </summary>
    public class FrmTextInput : Form
    {
        private PanelEx panelEx1;
        private LabelX labelText;
        private TextBoxX textBoxText;
        private ButtonX buttonOK;
        private ButtonX buttonCancel;

        public FrmTextInput()
        {
            InitializeComponent();
            Icon = Resources.easyRasterIcon32x32;
        }

        /// <summary>
        /// Write-only. The label starts empty, because InitializeComponent gives it no text.
        /// </summary>
        public string TheLabel
        {
            set { labelText.Text = value; }
        }

        public string TheText
        {
            get { return textBoxText.Text; }
            set { textBoxText.Text = value; }
        }

        private void InitializeComponent()
        {
            panelEx1 = new PanelEx();
            labelText = new LabelX();
            textBoxText = new TextBoxX();
            buttonOK = new ButtonX();
            buttonCancel = new ButtonX();
            panelEx1.SuspendLayout();
            SuspendLayout();

            // panelEx1
            panelEx1.CanvasColor = SystemColors.Control;
            panelEx1.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            panelEx1.Controls.Add(labelText);
            panelEx1.Controls.Add(textBoxText);
            panelEx1.Controls.Add(buttonOK);
            panelEx1.Controls.Add(buttonCancel);
            panelEx1.Dock = DockStyle.Fill;
            panelEx1.Name = "panelEx1";

            // labelText
            labelText.Location = new Point(12, 12);
            labelText.Name = "labelText";
            labelText.Size = new Size(336, 20);

            // textBoxText
            textBoxText.Location = new Point(12, 38);
            textBoxText.Name = "textBoxText";
            textBoxText.Size = new Size(336, 20);
            textBoxText.TabIndex = 0;

            // buttonOK
            buttonOK.ColorTable = eButtonColor.OrangeWithBackground;
            buttonOK.DialogResult = DialogResult.OK;
            buttonOK.Location = new Point(268, 70);
            buttonOK.Name = "buttonOK";
            buttonOK.Size = new Size(80, 22);
            buttonOK.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonOK.TabIndex = 1;
            buttonOK.Text = "&OK";

            // buttonCancel
            buttonCancel.ColorTable = eButtonColor.OrangeWithBackground;
            buttonCancel.DialogResult = DialogResult.Cancel;
            buttonCancel.Location = new Point(182, 70);
            buttonCancel.Name = "buttonCancel";
            buttonCancel.Size = new Size(80, 22);
            buttonCancel.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonCancel.TabIndex = 2;
            buttonCancel.Text = "&Abbrechen";

            // FrmTextInput
            AcceptButton = buttonOK;
            CancelButton = buttonCancel;
            ClientSize = new Size(360, 104);
            Controls.Add(panelEx1);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmTextInput";
            StartPosition = FormStartPosition.CenterParent;
            panelEx1.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
