/*
 * Edits the largest speck width and height of a Despeckle work step. The constructor copies both
 * values into spin inputs limited to 1–100 by InitializeComponent, which runs first. Only the OK
 * handler writes the inputs back into the same step object, so Cancel or Escape closes without
 * changing it.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.Editors;
using EasyRaster.WF;
using EasyRaster.Properties;

namespace EasyRaster.UI
{
    /// <summary>
    /// Edits the Despeckle work step in place, only when OK is pressed: the largest speck to remove.
    /// </summary>
    public class FrmConfigDespeckle : Form
    {
        private readonly Despeckle workStep;

        private PanelEx panelEx1;
        private LabelX labelMaxDotWidth;
        private LabelX labelMaxDotHeight;
        private IntegerInput integerInputMaxDotWidth;
        private IntegerInput integerInputMaxDotHeight;
        private ButtonX buttonOK;
        private ButtonX buttonCancel;

        public FrmConfigDespeckle(Despeckle workStep)
        {
            InitializeComponent();
            Icon = Resources.easyRasterIcon32x32;
            this.workStep = workStep;
            integerInputMaxDotWidth.Value = workStep.MaxDotWidth;
            integerInputMaxDotHeight.Value = workStep.MaxDotHeight;
        }

        /// <summary>
        /// Returns the instance passed in, so after OK the caller's own step already holds the new
        /// values.
        /// </summary>
        public Despeckle WorkStep { get { return workStep; } }

        private void buttonOK_Click(object sender, EventArgs e)
        {
            // MinValue 1 of both inputs is the lower bound the step's setters accept.
            workStep.MaxDotWidth = integerInputMaxDotWidth.Value;
            workStep.MaxDotHeight = integerInputMaxDotHeight.Value;
        }

        private void InitializeComponent()
        {
            panelEx1 = new PanelEx();
            labelMaxDotWidth = new LabelX();
            labelMaxDotHeight = new LabelX();
            integerInputMaxDotWidth = new IntegerInput();
            integerInputMaxDotHeight = new IntegerInput();
            buttonOK = new ButtonX();
            buttonCancel = new ButtonX();
            panelEx1.SuspendLayout();
            ((ISupportInitialize)integerInputMaxDotWidth).BeginInit();
            ((ISupportInitialize)integerInputMaxDotHeight).BeginInit();
            SuspendLayout();

            // panelEx1
            panelEx1.CanvasColor = SystemColors.Control;
            panelEx1.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            panelEx1.Controls.Add(labelMaxDotWidth);
            panelEx1.Controls.Add(integerInputMaxDotWidth);
            panelEx1.Controls.Add(labelMaxDotHeight);
            panelEx1.Controls.Add(integerInputMaxDotHeight);
            panelEx1.Controls.Add(buttonOK);
            panelEx1.Controls.Add(buttonCancel);
            panelEx1.Dock = DockStyle.Fill;
            panelEx1.Name = "panelEx1";

            // labelMaxDotWidth
            labelMaxDotWidth.Location = new Point(12, 12);
            labelMaxDotWidth.Name = "labelMaxDotWidth";
            labelMaxDotWidth.Size = new Size(150, 20);
            labelMaxDotWidth.Text = "Maximale Breite [Pixel]";

            // integerInputMaxDotWidth
            integerInputMaxDotWidth.Location = new Point(168, 12);
            integerInputMaxDotWidth.MaxValue = 100;
            integerInputMaxDotWidth.MinValue = 1;
            integerInputMaxDotWidth.Name = "integerInputMaxDotWidth";
            integerInputMaxDotWidth.ShowUpDown = true;
            integerInputMaxDotWidth.Size = new Size(80, 20);
            integerInputMaxDotWidth.TabIndex = 0;

            // labelMaxDotHeight
            labelMaxDotHeight.Location = new Point(12, 38);
            labelMaxDotHeight.Name = "labelMaxDotHeight";
            labelMaxDotHeight.Size = new Size(150, 20);
            labelMaxDotHeight.Text = "Maximale Höhe [Pixel]";

            // integerInputMaxDotHeight
            integerInputMaxDotHeight.Location = new Point(168, 38);
            integerInputMaxDotHeight.MaxValue = 100;
            integerInputMaxDotHeight.MinValue = 1;
            integerInputMaxDotHeight.Name = "integerInputMaxDotHeight";
            integerInputMaxDotHeight.ShowUpDown = true;
            integerInputMaxDotHeight.Size = new Size(80, 20);
            integerInputMaxDotHeight.TabIndex = 1;

            // buttonOK
            buttonOK.ColorTable = eButtonColor.OrangeWithBackground;
            buttonOK.DialogResult = DialogResult.OK;
            buttonOK.Location = new Point(168, 70);
            buttonOK.Name = "buttonOK";
            buttonOK.Size = new Size(80, 22);
            buttonOK.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonOK.TabIndex = 2;
            buttonOK.Text = "&OK";
            buttonOK.Click += new EventHandler(buttonOK_Click);

            // buttonCancel
            buttonCancel.ColorTable = eButtonColor.OrangeWithBackground;
            buttonCancel.DialogResult = DialogResult.Cancel;
            buttonCancel.Location = new Point(82, 70);
            buttonCancel.Name = "buttonCancel";
            buttonCancel.Size = new Size(80, 22);
            buttonCancel.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonCancel.TabIndex = 3;
            buttonCancel.Text = "&Abbrechen";

            // FrmConfigDespeckle
            AcceptButton = buttonOK;
            CancelButton = buttonCancel;
            ClientSize = new Size(260, 104);
            Controls.Add(panelEx1);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmConfigDespeckle";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Bereinigen";
            panelEx1.ResumeLayout(false);
            ((ISupportInitialize)integerInputMaxDotWidth).EndInit();
            ((ISupportInitialize)integerInputMaxDotHeight).EndInit();
            ResumeLayout(false);
        }
    }
}
