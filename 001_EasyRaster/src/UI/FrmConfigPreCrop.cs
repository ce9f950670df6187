/*
 * Lets the user choose the two pick points of a PreCrop step from two drop-down lists. The
 * constructor builds the controls, fills both lists with UIHelper and then selects each list's
 * entry for the step's current value. The OK click handler casts each list's SelectedValue back to
 * PickPoint and stores it in the step, while Cancel closes without touching it.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using EasyRaster.WF;
using EasyRaster.Properties;

namespace EasyRaster.UI
{
    /// <summary>
    /// Edits the PreCrop work step in place, only when OK is pressed: the two pick points whose
    /// zooms are shown for the crop.
    /// </summary>
    public class FrmConfigPreCrop : Form
    {
        private readonly PreCrop workStep;

        private PanelEx panelEx1;
        private LabelX labelPickPoint1;
        private LabelX labelPickPoint2;
        private ComboBoxEx comboBoxPickPoint1;
        private ComboBoxEx comboBoxPickPoint2;
        private ButtonX buttonOK;
        private ButtonX buttonCancel;

        public FrmConfigPreCrop(PreCrop workStep)
        {
            InitializeComponent();
            Icon = Resources.easyRasterIcon32x32;
            this.workStep = workStep;
            UIHelper.FillListControlPickPoints(comboBoxPickPoint1);
            UIHelper.FillListControlPickPoints(comboBoxPickPoint2);
            // Each list is filled before its SelectedIndex is set, because FindItemIndex looks the
            // value up among the items just added.
            comboBoxPickPoint1.SelectedIndex = UIHelper.FindItemIndex(comboBoxPickPoint1, workStep.PickPoint1);
            comboBoxPickPoint2.SelectedIndex = UIHelper.FindItemIndex(comboBoxPickPoint2, workStep.PickPoint2);
        }

        public PreCrop WorkStep { get { return workStep; } }

        private void buttonOK_Click(object sender, EventArgs e)
        {
            // OK's DialogResult closes the form after this handler has run, so the step already
            // holds the new values when ShowDialog returns.
            workStep.PickPoint1 = (PickPoint)comboBoxPickPoint1.SelectedValue;
            workStep.PickPoint2 = (PickPoint)comboBoxPickPoint2.SelectedValue;
        }

        private void InitializeComponent()
        {
            panelEx1 = new PanelEx();
            labelPickPoint1 = new LabelX();
            labelPickPoint2 = new LabelX();
            comboBoxPickPoint1 = new ComboBoxEx();
            comboBoxPickPoint2 = new ComboBoxEx();
            buttonOK = new ButtonX();
            buttonCancel = new ButtonX();
            panelEx1.SuspendLayout();
            SuspendLayout();

            // panelEx1
            panelEx1.CanvasColor = SystemColors.Control;
            panelEx1.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            panelEx1.Controls.Add(labelPickPoint1);
            panelEx1.Controls.Add(comboBoxPickPoint1);
            panelEx1.Controls.Add(labelPickPoint2);
            panelEx1.Controls.Add(comboBoxPickPoint2);
            panelEx1.Controls.Add(buttonOK);
            panelEx1.Controls.Add(buttonCancel);
            panelEx1.Dock = DockStyle.Fill;
            panelEx1.Name = "panelEx1";

            // labelPickPoint1
            labelPickPoint1.Location = new Point(12, 12);
            labelPickPoint1.Name = "labelPickPoint1";
            labelPickPoint1.Size = new Size(100, 20);
            labelPickPoint1.Text = "1. Punkt";

            // comboBoxPickPoint1
            comboBoxPickPoint1.DropDownStyle = ComboBoxStyle.DropDownList;
            comboBoxPickPoint1.Location = new Point(118, 12);
            comboBoxPickPoint1.Name = "comboBoxPickPoint1";
            comboBoxPickPoint1.Size = new Size(130, 20);
            comboBoxPickPoint1.TabIndex = 0;

            // labelPickPoint2
            labelPickPoint2.Location = new Point(12, 38);
            labelPickPoint2.Name = "labelPickPoint2";
            labelPickPoint2.Size = new Size(100, 20);
            labelPickPoint2.Text = "2. Punkt";

            // comboBoxPickPoint2
            comboBoxPickPoint2.DropDownStyle = ComboBoxStyle.DropDownList;
            comboBoxPickPoint2.Location = new Point(118, 38);
            comboBoxPickPoint2.Name = "comboBoxPickPoint2";
            comboBoxPickPoint2.Size = new Size(130, 20);
            comboBoxPickPoint2.TabIndex = 1;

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

            // FrmConfigPreCrop
            AcceptButton = buttonOK;
            CancelButton = buttonCancel;
            ClientSize = new Size(260, 104);
            Controls.Add(panelEx1);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmConfigPreCrop";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Vorbeschnitt";
            panelEx1.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
