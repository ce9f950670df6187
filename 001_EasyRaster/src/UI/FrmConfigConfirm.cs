/*
 * Edits a Confirm workflow step in a modal dialog: the step either waits for user input or
 * proceeds on its own after a number of seconds. Both constructors load the step's values into the
 * two radio-style check boxes and the seconds field. OK writes them back into the same Confirm
 * object, so the caller sees the changes through the instance it passed in. The seconds field is
 * enabled only while the timed option is checked.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using DevComponents.Editors;
using EasyRaster.WF;
using EasyRaster.Properties;

namespace EasyRaster.UI
{
    public class FrmConfigConfirm : Form
    {
        private Confirm workStep;

        private IContainer components;
        private PanelEx panelEx1;
        private ButtonX btnOK;
        private ButtonX btnCancel;
        private CheckBoxX radioButtonProceedAfterSeconds;
        private CheckBoxX radionButtonWaitForInput;
        private IntegerInput integerInputSeconds;

        public FrmConfigConfirm()
        {
            InitializeComponent();

            // Set after InitializeComponent so it replaces the icon loaded from the form's
            // resources.
            Icon = Resources.easyRasterIcon32x32;

            // Without a step to edit, a fresh Confirm supplies the initial values.
            workStep = new Confirm();
            TransferDataToGUI();
        }

        public FrmConfigConfirm(Confirm workStep)
        {
            InitializeComponent();

            Icon = Resources.easyRasterIcon32x32;

            this.workStep = workStep;
            TransferDataToGUI();
        }

        private void TransferDataToGUI()
        {
            // The two options are exclusive, so both are set from the one flag; their
            // CheckedChanged handlers then update whether the seconds field is enabled.
            radionButtonWaitForInput.Checked = !workStep.UseWaitingPeriod;
            radioButtonProceedAfterSeconds.Checked = workStep.UseWaitingPeriod;

            integerInputSeconds.Value = workStep.WaitingPeriod;
        }

        private void TransferDataFromGUI()
        {
            workStep.UseWaitingPeriod = radioButtonProceedAfterSeconds.Checked;
            workStep.WaitingPeriod = integerInputSeconds.Value;
        }

        private static bool ValidateWaitingPeriod()
        {
            return true;
        }
        
        private static bool ValidateDataOnGUI()
        {
            if (!ValidateWaitingPeriod())
                return false;

            return true;
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            // btnOK carries DialogResult.OK, so resetting it to None keeps the dialog open when
            // validation fails.
            if (ValidateDataOnGUI())
                TransferDataFromGUI();
            else
                DialogResult = DialogResult.None;
        }

        private void rdoWarten_CheckedChanged(object sender, EventArgs e)
        {
            integerInputSeconds.Enabled = !radionButtonWaitForInput.Checked;
        }

        private void rdoSekunden_CheckedChanged(object sender, EventArgs e)
        {
            integerInputSeconds.Enabled = radioButtonProceedAfterSeconds.Checked;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();

            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(FrmConfigConfirm));
            panelEx1 = new PanelEx();
            integerInputSeconds = new IntegerInput();
            btnOK = new ButtonX();
            btnCancel = new ButtonX();
            radioButtonProceedAfterSeconds = new CheckBoxX();
            radionButtonWaitForInput = new CheckBoxX();
            panelEx1.SuspendLayout();
            ((ISupportInitialize)integerInputSeconds).BeginInit();
            SuspendLayout();

            // panelEx1
            panelEx1.CanvasColor = SystemColors.Control;
            panelEx1.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            panelEx1.Controls.Add(integerInputSeconds);
            panelEx1.Controls.Add(btnOK);
            panelEx1.Controls.Add(btnCancel);
            panelEx1.Controls.Add(radioButtonProceedAfterSeconds);
            panelEx1.Controls.Add(radionButtonWaitForInput);
            panelEx1.Dock = DockStyle.Fill;
            panelEx1.Location = new Point(0, 0);
            panelEx1.Name = "panelEx1";
            panelEx1.Size = new Size(260, 104);
            panelEx1.Style.Alignment = StringAlignment.Center;
            panelEx1.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            panelEx1.Style.BackColor2.ColorSchemePart = eColorSchemePart.PanelBackground2;
            panelEx1.Style.Border = eBorderType.SingleLine;
            panelEx1.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            panelEx1.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            panelEx1.Style.GradientAngle = 90;
            panelEx1.TabIndex = 6;

            // integerInputSeconds
            integerInputSeconds.BackgroundStyle.Class = "DateTimeInputBackground";
            integerInputSeconds.BackgroundStyle.CornerType = eCornerType.Square;
            integerInputSeconds.ButtonFreeText.Shortcut = eShortcut.F2;
            integerInputSeconds.Location = new Point(168, 38);
            integerInputSeconds.MaxValue = 3600;
            integerInputSeconds.MinValue = 0;
            integerInputSeconds.Name = "integerInputSeconds";
            integerInputSeconds.ShowUpDown = true;
            integerInputSeconds.Size = new Size(80, 20);
            integerInputSeconds.TabIndex = 2;

            // btnOK
            btnOK.AccessibleRole = AccessibleRole.PushButton;
            btnOK.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            btnOK.ColorTable = eButtonColor.OrangeWithBackground;
            btnOK.DialogResult = DialogResult.OK;
            btnOK.Location = new Point(168, 70);
            btnOK.Name = "btnOK";
            btnOK.Size = new Size(80, 22);
            btnOK.Style = eDotNetBarStyle.StyleManagerControlled;
            btnOK.TabIndex = 3;
            btnOK.Text = "&OK";
            btnOK.Click += new EventHandler(btnOK_Click);

            // btnCancel
            btnCancel.AccessibleRole = AccessibleRole.PushButton;
            btnCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            btnCancel.ColorTable = eButtonColor.OrangeWithBackground;
            btnCancel.DialogResult = DialogResult.Cancel;
            btnCancel.Location = new Point(82, 70);
            btnCancel.Name = "btnCancel";
            btnCancel.Size = new Size(80, 22);
            btnCancel.Style = eDotNetBarStyle.StyleManagerControlled;
            btnCancel.TabIndex = 4;
            btnCancel.Text = "&Abbrechen";

            // radioButtonProceedAfterSeconds
            radioButtonProceedAfterSeconds.BackgroundStyle.CornerType = eCornerType.Square;
            radioButtonProceedAfterSeconds.CheckBoxStyle = eCheckBoxStyle.RadioButton;
            radioButtonProceedAfterSeconds.Location = new Point(12, 38);
            radioButtonProceedAfterSeconds.Name = "radioButtonProceedAfterSeconds";
            radioButtonProceedAfterSeconds.Size = new Size(150, 20);
            radioButtonProceedAfterSeconds.Style = eDotNetBarStyle.StyleManagerControlled;
            radioButtonProceedAfterSeconds.TabIndex = 1;
            radioButtonProceedAfterSeconds.Text = "Weiter nach Sekunden";
            radioButtonProceedAfterSeconds.CheckedChanged += new EventHandler(rdoSekunden_CheckedChanged);

            // radionButtonWaitForInput
            radionButtonWaitForInput.BackgroundStyle.CornerType = eCornerType.Square;
            radionButtonWaitForInput.CheckBoxStyle = eCheckBoxStyle.RadioButton;
            radionButtonWaitForInput.Location = new Point(12, 12);
            radionButtonWaitForInput.Name = "radionButtonWaitForInput";
            radionButtonWaitForInput.Size = new Size(236, 20);
            radionButtonWaitForInput.Style = eDotNetBarStyle.StyleManagerControlled;
            radionButtonWaitForInput.TabIndex = 0;
            radionButtonWaitForInput.Text = "Auf Eingabe warten";
            radionButtonWaitForInput.CheckedChanged += new EventHandler(rdoWarten_CheckedChanged);

            // FrmConfigConfirm
            AcceptButton = btnOK;
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            CancelButton = btnCancel;
            ClientSize = new Size(260, 104);
            Controls.Add(panelEx1);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            Icon = (Icon)resources.GetObject("$this.Icon");
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmConfigConfirm";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Manuell Bestätigen";
            panelEx1.ResumeLayout(false);
            ((ISupportInitialize)integerInputSeconds).EndInit();
            ResumeLayout(false);
        }
    }
}
