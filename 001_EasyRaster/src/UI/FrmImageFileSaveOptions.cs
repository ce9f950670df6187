/*
 * Dialog with one integer field for the save quality plus OK and Abbrechen. Quality reads and
 * writes that field directly, so a caller sets it before ShowDialog and reads it back after OK.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.Editors;

namespace EasyRaster.UI
{
    /// <summary>
    /// Speichern-Optionen: die Qualität für Formate mit JPEG-Kompression. The caller copies
    /// Quality back only on OK.
    /// </summary>
    public class FrmImageFileSaveOptions : Form
    {
        private PanelEx panelEx1;
        private LabelX labelQuality;
        private IntegerInput integerInputQuality;
        private ButtonX buttonOK;
        private ButtonX buttonCancel;

        public FrmImageFileSaveOptions()
        {
            InitializeComponent();
            Icon = EasyRaster.Properties.Resources.easyRasterIcon32x32;
        }

        /// <summary>
        /// 0 to 100, the range ImageSaveOptions.Quality accepts.
        /// </summary>
        public int Quality
        {
            // Reads the live control, so it also returns edits made before Cancel was pressed.
            get { return integerInputQuality.Value; }
            set { integerInputQuality.Value = value; }
        }

        private void InitializeComponent()
        {
            panelEx1 = new PanelEx();
            labelQuality = new LabelX();
            integerInputQuality = new IntegerInput();
            buttonOK = new ButtonX();
            buttonCancel = new ButtonX();
            panelEx1.SuspendLayout();
            ((ISupportInitialize)integerInputQuality).BeginInit();
            SuspendLayout();

            // panelEx1
            panelEx1.CanvasColor = SystemColors.Control;
            panelEx1.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            panelEx1.Controls.Add(labelQuality);
            panelEx1.Controls.Add(integerInputQuality);
            panelEx1.Controls.Add(buttonOK);
            panelEx1.Controls.Add(buttonCancel);
            panelEx1.Dock = DockStyle.Fill;
            panelEx1.Name = "panelEx1";

            // labelQuality
            labelQuality.Location = new Point(12, 12);
            labelQuality.Name = "labelQuality";
            labelQuality.Size = new Size(150, 20);
            labelQuality.Text = "JPEG-Qualität [%]";

            // integerInputQuality
            integerInputQuality.Location = new Point(168, 12);
            integerInputQuality.MaxValue = 100;
            integerInputQuality.MinValue = 0;
            integerInputQuality.Name = "integerInputQuality";
            integerInputQuality.ShowUpDown = true;
            integerInputQuality.Size = new Size(80, 20);
            integerInputQuality.TabIndex = 0;

            // buttonOK
            buttonOK.ColorTable = eButtonColor.OrangeWithBackground;
            buttonOK.DialogResult = DialogResult.OK;
            buttonOK.Location = new Point(168, 46);
            buttonOK.Name = "buttonOK";
            buttonOK.Size = new Size(80, 22);
            buttonOK.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonOK.TabIndex = 1;
            buttonOK.Text = "&OK";

            // buttonCancel
            buttonCancel.ColorTable = eButtonColor.OrangeWithBackground;
            buttonCancel.DialogResult = DialogResult.Cancel;
            buttonCancel.Location = new Point(82, 46);
            buttonCancel.Name = "buttonCancel";
            buttonCancel.Size = new Size(80, 22);
            buttonCancel.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonCancel.TabIndex = 2;
            buttonCancel.Text = "&Abbrechen";

            // FrmImageFileSaveOptions
            AcceptButton = buttonOK;
            CancelButton = buttonCancel;
            ClientSize = new Size(260, 80);
            Controls.Add(panelEx1);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmImageFileSaveOptions";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Speichern Optionen";
            panelEx1.ResumeLayout(false);
            ((ISupportInitialize)integerInputQuality).EndInit();
            ResumeLayout(false);
        }
    }
}
