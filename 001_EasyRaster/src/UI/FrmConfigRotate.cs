/*
 * Edits one rotation work step. The step uses either a fixed angle (90°, 180° or 270°) or separate
 * portrait and landscape angles for each paper format. The constructors load the Rotate object
 * into the controls through TransferDataToGUI. That method also builds one list item per paper
 * format known to the main window and adds any RotateSetting that is missing. The angle buttons
 * write only into the selected list item's buffered fields. TransferDataFromGUI, run only from the
 * OK button, copies those buffers back into the RotateSetting objects. Cancel therefore discards
 * the buffered choices, but settings added during loading stay in the work step.
 */
#region using

using System;
using System.Drawing;
using System.Windows.Forms;

using EasyRaster.WF;

#endregion using

namespace EasyRaster.UI
{
	public class FrmConfigRotate : System.Windows.Forms.Form
	{
        #region private member

        /// <summary>
        /// The Rotate object edited in place: OK writes straight into it, and WorkStep hands back
        /// this same instance.
        /// </summary>
        private WF.Rotate workStep;
        
        #endregion private member

        #region private class ListBoxItemIndividualRotation

        /// <summary>
        /// One entry per paper format. It pairs the RotateSetting that OK writes to with portrait
        /// and landscape angles buffered while the dialog is open. Switching the list selection
        /// therefore keeps each format's pending choice.
        /// </summary>
        private class ListBoxItemIndividualRotation
        {
            public MideNo.PaperFormat paperFormat;
            public WF.RotateSetting rotateSetting;
            public WF.RotateType rotateTypePortrait;
            public WF.RotateType rotateTypeLandscape;
            public ListBoxItemIndividualRotation()
            {
            }
            /// <summary>
            /// ListBox.DisplayMember is set to this property's name as a string, so renaming it
            /// changes the text shown in the list.
            /// </summary>
            public string PaperFormatName
            {
                get { return paperFormat.Name; }
            }
        }
        #endregion private class ListBoxItemIndividualRotation

        #region private member

        private System.ComponentModel.IContainer components;
        private DevComponents.DotNetBar.PanelEx panelEx1;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelRotateSettings;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelLandscape;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonLandscape270;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonLandscape180;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonLandscape90;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonLandscape0;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelPortrait;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonPortrait270;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonPortrait180;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonPortrait90;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonPortrait0;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelRotationAngle;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonUseRotateSettings;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButton180;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButton270;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButton90;
        private DevComponents.DotNetBar.ButtonX buttonCancel;
        private DevComponents.DotNetBar.ButtonX buttonOK;
        private ListBox listBoxDIN;

        #endregion private member

        /// <summary>
        /// Works on a newly created Rotate, which the caller reads back through WorkStep after the
        /// dialog closes.
        /// </summary>
        public FrmConfigRotate()
        {
            InitializeComponent();

            Icon = global::EasyRaster.Properties.Resources.easyRasterIcon32x32;
            workStep = new Rotate();
            TransferDataToGUI();
        }

        /// <summary>
        /// Binds the dialog to the caller's Rotate, so accepted changes land directly in that
        /// object.
        /// </summary>
        public FrmConfigRotate(Rotate workStep)
        {
            InitializeComponent();

            Icon = global::EasyRaster.Properties.Resources.easyRasterIcon32x32;
            this.workStep = workStep; 
            TransferDataToGUI();
        }

        public Rotate WorkStep
        {
            get { return this.workStep; }
        }
        
        /// <summary>
        /// Loads the fixed angle, the mode flag and the per-format list from the work step. It runs
        /// once, from a constructor, after InitializeComponent has created the controls.
        /// </summary>
        private void TransferDataToGUI()
		{
            switch (workStep.RotateTypeAuto)
            {
                case WF.RotateType.Rotate0:
                    // A fixed angle of 0° is rejected here, so building the form fails. Any value
                    // outside the four cases leaves all three angle buttons unchecked.
                    throw new InvalidOperationException("FrmConfigRotate.TransferDataToGUI: Der Wert 0° ist für automatisches Drehen nicht zulässig");
                case WF.RotateType.Rotate90:
                    radioButton90.Checked = true;
                    break;
                case WF.RotateType.Rotate180:
                    radioButton180.Checked = true;
                    break;
                case WF.RotateType.Rotate270:
                    radioButton270.Checked = true;
                    break;
                default:
                    break;
            }

            // This runs after the angle buttons, so its CheckedChanged handler runs last. When
            // true, it re-enables the per-format panel that an angle button's handler may just
            // have disabled.
            radioButtonUseRotateSettings.Checked = workStep.UseRotateSettings;

            workStep.EnsureRotateSettingsWithPaperFormats();
            // Paper formats come from the main window's singleton, so that window must exist
            // before this dialog is built.
            FrmEasyRaster frmEasyRaster = FrmEasyRaster.Instance;
            WF.PaperFormats paperFormats = frmEasyRaster.PaperFormats;

            this.listBoxDIN.BeginUpdate();
            for (int i = 0; i < paperFormats.Count; ++i)
            {
                MideNo.PaperFormat paperFormat = paperFormats[i];
                WF.RotateSetting tmpRotateSetting = this.workStep.FindRotateSetting(paperFormat.Id);
                // A format without a setting gets a new one carrying only its Id. That setting is
                // added to the work step, so every list item has a setting to write back to on OK.
                if (tmpRotateSetting == null)
                {
                    tmpRotateSetting = new WF.RotateSetting();
                    tmpRotateSetting.PaperFormatId = paperFormat.Id;
                    workStep.Add(tmpRotateSetting);
                }
                ListBoxItemIndividualRotation item = new ListBoxItemIndividualRotation();
                item.paperFormat = paperFormat;
                item.rotateSetting = tmpRotateSetting;
                // The angles are copied rather than bound, so clicks change only the item until
                // TransferDataFromGUI runs.
                item.rotateTypeLandscape = tmpRotateSetting.RotateTypeLandscape;
                item.rotateTypePortrait = tmpRotateSetting.RotateTypePortrait;
                this.listBoxDIN.Items.Add(item);
            }

            this.listBoxDIN.EndUpdate();
            this.listBoxDIN.DisplayMember = "PaperFormatName";
            // Selecting index 0 raises SelectedIndexChanged, which sets the portrait and landscape
            // buttons for the first format. An empty list leaves the selection at -1 and the
            // buttons untouched.
            this.listBoxDIN.SelectedIndex = this.listBoxDIN.Items.Count > 0 ? 0 : -1;
        }

        /// <summary>
        /// Writes the dialog state into the work step. It is called only after validation passes in
        /// buttonOK_Click.
        /// </summary>
        private void TransferDataFromGUI()
        {
            // If none of the three angle buttons is checked, for example when per-format rotation
            // is chosen, RotateTypeAuto keeps its previous value.
            if (radioButton90.Checked) this.workStep.RotateTypeAuto = RotateType.Rotate90;
            if (radioButton180.Checked) this.workStep.RotateTypeAuto = RotateType.Rotate180;
            if (radioButton270.Checked) this.workStep.RotateTypeAuto = RotateType.Rotate270;
            this.workStep.UseRotateSettings = radioButtonUseRotateSettings.Checked;

            // Every item was added by TransferDataToGUI, so the as-cast yields a
            // ListBoxItemIndividualRotation for each one. Each buffered angle pair is then copied
            // to its own setting.
            for (int i = 0; i < this.listBoxDIN.Items.Count; ++i)
            {
                ListBoxItemIndividualRotation item = this.listBoxDIN.Items[i] as ListBoxItemIndividualRotation;
                WF.RotateSetting tmpRotateSetting = item.rotateSetting;
                
                tmpRotateSetting.RotateTypeLandscape = item.rotateTypeLandscape;
                tmpRotateSetting.RotateTypePortrait = item.rotateTypePortrait;
            }
        }

        /// <summary>
        /// Always returns true, so OK always transfers the data.
        /// </summary>
        private static bool ValidateDataOnGUI()
		{
            return true;
        }

        /// <summary>
        /// buttonOK carries DialogResult.OK, so the form closes after this handler unless
        /// DialogResult is reset.
        /// </summary>
        private void buttonOK_Click(object sender, EventArgs e)
		{
			if (ValidateDataOnGUI())
			{
				TransferDataFromGUI();
			}
			else
			{
				// Setting DialogResult to None keeps the dialog open when validation fails.
				DialogResult = DialogResult.None;
			}
		}

        /// <summary>
        /// This only enables the panel when checked. Disabling happens in the fixed-angle handlers
        /// below, when one of those buttons becomes checked.
        /// </summary>
        private void radioButtonUseRotateSettings_CheckedChanged(object sender, EventArgs e)
        {
            if (radioButtonUseRotateSettings.Checked)
            {
                this.groupPanelRotateSettings.Enabled = true;
                this.listBoxDIN.Focus();
            }
        }

        /// <summary>
        /// Choosing a fixed angle greys out the per-format panel. The 90° and 180° handlers below
        /// do the same.
        /// </summary>
        private void radioButton270_CheckedChanged(object sender, EventArgs e)
        {
            if (radioButton270.Checked)
            {
                this.groupPanelRotateSettings.Enabled = false;
            }
        }

        private void radioButton180_CheckedChanged(object sender, EventArgs e)
        {
            if (radioButton180.Checked)
            {
                this.groupPanelRotateSettings.Enabled = false;
            }
        }

        private void radioButton90_CheckedChanged(object sender, EventArgs e)
        {
            if (radioButton90.Checked)
            {
                this.groupPanelRotateSettings.Enabled = false;
            }
        }

        /// <summary>
        /// Shows the newly selected format's angles. Checking those buttons raises their
        /// CheckedChanged handlers, which write the same values back into this item. For example,
        /// selecting a format with landscape Rotate90 checks radioButtonLandscape90, whose handler
        /// sets Rotate90 again.
        /// </summary>
        private void listBoxDIN_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.listBoxDIN.SelectedIndex > -1)
            {
                ListBoxItemIndividualRotation item = this.listBoxDIN.SelectedItem as ListBoxItemIndividualRotation;
                CheckRadioButtons(item.rotateTypeLandscape, item.rotateTypePortrait);
            }
        }

        /// <summary>
        /// Stores 0° as the selected format's pending portrait angle. The SelectedIndex guard makes
        /// this do nothing while the list is empty or has no selection.
        /// </summary>
        private void radioButtonPortrait0_CheckedChanged(object sender, EventArgs e)
        {
            if (this.listBoxDIN.SelectedIndex > -1)
            {
                ListBoxItemIndividualRotation item = this.listBoxDIN.SelectedItem as ListBoxItemIndividualRotation;
                item.rotateTypePortrait = WF.RotateType.Rotate0;
            }
        }

        /// <summary>
        /// Stores 90° as the selected format's pending portrait angle. Nothing reaches the
        /// RotateSetting until OK.
        /// </summary>
        private void radioButtonPortrait90_CheckedChanged(object sender, EventArgs e)
        {
            if (this.listBoxDIN.SelectedIndex > -1)
            {
                ListBoxItemIndividualRotation item = this.listBoxDIN.SelectedItem as ListBoxItemIndividualRotation;
                item.rotateTypePortrait = WF.RotateType.Rotate90;
            }
        }

        /// <summary>
        /// Stores 180° as the selected format's pending portrait angle, under the same selection
        /// guard.
        /// </summary>
        private void radioButtonPortrait180_CheckedChanged(object sender, EventArgs e)
        {
            if (this.listBoxDIN.SelectedIndex > -1)
            {
                ListBoxItemIndividualRotation item = this.listBoxDIN.SelectedItem as ListBoxItemIndividualRotation;
                item.rotateTypePortrait = WF.RotateType.Rotate180;
            }
        }

        /// <summary>
        /// Stores 270° as the selected format's pending portrait angle, under the same selection
        /// guard.
        /// </summary>
        private void radioButtonPortrait270_CheckedChanged(object sender, EventArgs e)
        {
            if (this.listBoxDIN.SelectedIndex > -1)
            {
                ListBoxItemIndividualRotation item = this.listBoxDIN.SelectedItem as ListBoxItemIndividualRotation;
                item.rotateTypePortrait = WF.RotateType.Rotate270;
            }
        }

        /// <summary>
        /// Landscape counterpart of the portrait handlers: stores 0° in the selected item's
        /// buffered landscape field.
        /// </summary>
        private void radioButtonLandscape0_CheckedChanged(object sender, EventArgs e)
        {
            if (this.listBoxDIN.SelectedIndex > -1)
            {
                ListBoxItemIndividualRotation item = this.listBoxDIN.SelectedItem as ListBoxItemIndividualRotation;
                item.rotateTypeLandscape = WF.RotateType.Rotate0;
            }
        }

        /// <summary>
        /// Stores 90° as the selected format's pending landscape angle.
        /// </summary>
        private void radioButtonLandscape90_CheckedChanged(object sender, EventArgs e)
        {
            if (this.listBoxDIN.SelectedIndex > -1)
            {
                ListBoxItemIndividualRotation item = this.listBoxDIN.SelectedItem as ListBoxItemIndividualRotation;
                item.rotateTypeLandscape = WF.RotateType.Rotate90;
            }
        }

        /// <summary>
        /// Stores 180° as the selected format's pending landscape angle.
        /// </summary>
        private void radioButtonLandscape180_CheckedChanged(object sender, EventArgs e)
        {
            if (this.listBoxDIN.SelectedIndex > -1)
            {
                ListBoxItemIndividualRotation item = this.listBoxDIN.SelectedItem as ListBoxItemIndividualRotation;
                item.rotateTypeLandscape = WF.RotateType.Rotate180;
            }
        }

        /// <summary>
        /// Stores 270° as the selected format's pending landscape angle.
        /// </summary>
        private void radioButtonLandscape270_CheckedChanged(object sender, EventArgs e)
        {
            if (this.listBoxDIN.SelectedIndex > -1)
            {
                ListBoxItemIndividualRotation item = this.listBoxDIN.SelectedItem as ListBoxItemIndividualRotation;
                item.rotateTypeLandscape = WF.RotateType.Rotate270;
            }
        }

        /// <summary>
        /// Maps each angle to its button in the landscape and portrait groups. A value outside the
        /// four cases leaves that group's buttons as they were.
        /// </summary>
        private void CheckRadioButtons(WF.RotateType rotateTypeLandscape, WF.RotateType rotateTypePortrait)
        {
            switch (rotateTypeLandscape)
            {
                case WF.RotateType.Rotate0:
                    this.radioButtonLandscape0.Checked = true;
                    break;
                case WF.RotateType.Rotate90:
                    this.radioButtonLandscape90.Checked = true;
                    break;
                case WF.RotateType.Rotate180:
                    this.radioButtonLandscape180.Checked = true;
                    break;
                case WF.RotateType.Rotate270:
                    this.radioButtonLandscape270.Checked = true;
                    break;
                default:
                    break;
            }
            switch (rotateTypePortrait)
            {
                case WF.RotateType.Rotate0:
                    this.radioButtonPortrait0.Checked = true;
                    break;
                case WF.RotateType.Rotate90:
                    this.radioButtonPortrait90.Checked = true;
                    break;
                case WF.RotateType.Rotate180:
                    this.radioButtonPortrait180.Checked = true;
                    break;
                case WF.RotateType.Rotate270:
                    this.radioButtonPortrait270.Checked = true;
                    break;
                default:
                    break;
            }
        }

        #region Vom Windows Form Designer generierter Code

        /// <summary>
        /// Only the designer's components container is disposed here. Child controls are released
        /// by base.Dispose.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmConfigRotate));
            this.panelEx1 = new DevComponents.DotNetBar.PanelEx();
            this.buttonCancel = new DevComponents.DotNetBar.ButtonX();
            this.buttonOK = new DevComponents.DotNetBar.ButtonX();
            this.groupPanelRotateSettings = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.listBoxDIN = new System.Windows.Forms.ListBox();
            this.groupPanelLandscape = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.radioButtonLandscape270 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButtonLandscape180 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButtonLandscape90 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButtonLandscape0 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.groupPanelPortrait = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.radioButtonPortrait270 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButtonPortrait180 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButtonPortrait90 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButtonPortrait0 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.groupPanelRotationAngle = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.radioButtonUseRotateSettings = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButton180 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButton270 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButton90 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.panelEx1.SuspendLayout();
            this.groupPanelRotateSettings.SuspendLayout();
            this.groupPanelLandscape.SuspendLayout();
            this.groupPanelPortrait.SuspendLayout();
            this.groupPanelRotationAngle.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelEx1
            // 
            this.panelEx1.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.panelEx1.Controls.Add(this.buttonCancel);
            this.panelEx1.Controls.Add(this.buttonOK);
            this.panelEx1.Controls.Add(this.groupPanelRotateSettings);
            this.panelEx1.Controls.Add(this.groupPanelRotationAngle);
            this.panelEx1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelEx1.Location = new System.Drawing.Point(0, 0);
            this.panelEx1.Name = "panelEx1";
            this.panelEx1.Size = new System.Drawing.Size(385, 343);
            this.panelEx1.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.panelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.panelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.panelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.panelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.panelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.panelEx1.Style.GradientAngle = 90;
            this.panelEx1.TabIndex = 4;
            // 
            // buttonCancel
            // 
            this.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground;
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(217, 308);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(75, 23);
            this.buttonCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.buttonCancel.TabIndex = 51;
            this.buttonCancel.Text = "&Abbrechen";
            // 
            // buttonOK
            // 
            this.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground;
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOK.Location = new System.Drawing.Point(298, 308);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Size = new System.Drawing.Size(75, 23);
            this.buttonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.buttonOK.TabIndex = 50;
            this.buttonOK.Text = "&OK";
            this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
            // 
            // groupPanelRotateSettings
            // 
            this.groupPanelRotateSettings.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelRotateSettings.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP;
            this.groupPanelRotateSettings.Controls.Add(this.listBoxDIN);
            this.groupPanelRotateSettings.Controls.Add(this.groupPanelLandscape);
            this.groupPanelRotateSettings.Controls.Add(this.groupPanelPortrait);
            this.groupPanelRotateSettings.Location = new System.Drawing.Point(12, 147);
            this.groupPanelRotateSettings.Name = "groupPanelRotateSettings";
            this.groupPanelRotateSettings.Size = new System.Drawing.Size(361, 149);
            // 
            // 
            // 
            this.groupPanelRotateSettings.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelRotateSettings.Style.BackColorGradientAngle = 90;
            this.groupPanelRotateSettings.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelRotateSettings.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelRotateSettings.Style.BorderBottomWidth = 1;
            this.groupPanelRotateSettings.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelRotateSettings.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelRotateSettings.Style.BorderLeftWidth = 1;
            this.groupPanelRotateSettings.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelRotateSettings.Style.BorderRightWidth = 1;
            this.groupPanelRotateSettings.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelRotateSettings.Style.BorderTopWidth = 1;
            this.groupPanelRotateSettings.Style.CornerDiameter = 4;
            this.groupPanelRotateSettings.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelRotateSettings.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelRotateSettings.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelRotateSettings.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            // 
            // 
            // 
            this.groupPanelRotateSettings.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.groupPanelRotateSettings.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelRotateSettings.TabIndex = 2;
            this.groupPanelRotateSettings.Text = "Formatabhängige Drehung";
            // 
            // listBoxDIN
            // 
            this.listBoxDIN.FormattingEnabled = true;
            this.listBoxDIN.Location = new System.Drawing.Point(9, 22);
            this.listBoxDIN.Name = "listBoxDIN";
            this.listBoxDIN.Size = new System.Drawing.Size(120, 95);
            this.listBoxDIN.TabIndex = 21;
            this.listBoxDIN.SelectedIndexChanged += new System.EventHandler(this.listBoxDIN_SelectedIndexChanged);
            // 
            // groupPanelLandscape
            // 
            this.groupPanelLandscape.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelLandscape.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP;
            this.groupPanelLandscape.Controls.Add(this.radioButtonLandscape270);
            this.groupPanelLandscape.Controls.Add(this.radioButtonLandscape180);
            this.groupPanelLandscape.Controls.Add(this.radioButtonLandscape90);
            this.groupPanelLandscape.Controls.Add(this.radioButtonLandscape0);
            this.groupPanelLandscape.Location = new System.Drawing.Point(135, 68);
            this.groupPanelLandscape.Name = "groupPanelLandscape";
            this.groupPanelLandscape.Size = new System.Drawing.Size(210, 50);
            // 
            // 
            // 
            this.groupPanelLandscape.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelLandscape.Style.BackColorGradientAngle = 90;
            this.groupPanelLandscape.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelLandscape.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelLandscape.Style.BorderBottomWidth = 1;
            this.groupPanelLandscape.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelLandscape.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelLandscape.Style.BorderLeftWidth = 1;
            this.groupPanelLandscape.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelLandscape.Style.BorderRightWidth = 1;
            this.groupPanelLandscape.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelLandscape.Style.BorderTopWidth = 1;
            this.groupPanelLandscape.Style.CornerDiameter = 4;
            this.groupPanelLandscape.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelLandscape.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelLandscape.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelLandscape.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            // 
            // 
            // 
            this.groupPanelLandscape.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.groupPanelLandscape.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelLandscape.TabIndex = 40;
            this.groupPanelLandscape.Text = "Landschaft";
            // 
            // radioButtonLandscape270
            // 
            this.radioButtonLandscape270.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonLandscape270.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonLandscape270.Location = new System.Drawing.Point(156, 3);
            this.radioButtonLandscape270.Name = "radioButtonLandscape270";
            this.radioButtonLandscape270.Size = new System.Drawing.Size(45, 23);
            this.radioButtonLandscape270.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.radioButtonLandscape270.TabIndex = 44;
            this.radioButtonLandscape270.Text = "270°";
            this.radioButtonLandscape270.CheckedChanged += new System.EventHandler(this.radioButtonLandscape270_CheckedChanged);
            // 
            // radioButtonLandscape180
            // 
            this.radioButtonLandscape180.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonLandscape180.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonLandscape180.Location = new System.Drawing.Point(105, 3);
            this.radioButtonLandscape180.Name = "radioButtonLandscape180";
            this.radioButtonLandscape180.Size = new System.Drawing.Size(45, 23);
            this.radioButtonLandscape180.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.radioButtonLandscape180.TabIndex = 43;
            this.radioButtonLandscape180.Text = "180°";
            this.radioButtonLandscape180.CheckedChanged += new System.EventHandler(this.radioButtonLandscape180_CheckedChanged);
            // 
            // radioButtonLandscape90
            // 
            this.radioButtonLandscape90.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonLandscape90.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonLandscape90.Location = new System.Drawing.Point(54, 3);
            this.radioButtonLandscape90.Name = "radioButtonLandscape90";
            this.radioButtonLandscape90.Size = new System.Drawing.Size(45, 23);
            this.radioButtonLandscape90.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.radioButtonLandscape90.TabIndex = 42;
            this.radioButtonLandscape90.Text = "90°";
            this.radioButtonLandscape90.CheckedChanged += new System.EventHandler(this.radioButtonLandscape90_CheckedChanged);
            // 
            // radioButtonLandscape0
            // 
            this.radioButtonLandscape0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonLandscape0.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonLandscape0.Location = new System.Drawing.Point(3, 3);
            this.radioButtonLandscape0.Name = "radioButtonLandscape0";
            this.radioButtonLandscape0.Size = new System.Drawing.Size(45, 23);
            this.radioButtonLandscape0.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.radioButtonLandscape0.TabIndex = 41;
            this.radioButtonLandscape0.Text = "0°";
            this.radioButtonLandscape0.CheckedChanged += new System.EventHandler(this.radioButtonLandscape0_CheckedChanged);
            // 
            // groupPanelPortrait
            // 
            this.groupPanelPortrait.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelPortrait.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP;
            this.groupPanelPortrait.Controls.Add(this.radioButtonPortrait270);
            this.groupPanelPortrait.Controls.Add(this.radioButtonPortrait180);
            this.groupPanelPortrait.Controls.Add(this.radioButtonPortrait90);
            this.groupPanelPortrait.Controls.Add(this.radioButtonPortrait0);
            this.groupPanelPortrait.Location = new System.Drawing.Point(135, 12);
            this.groupPanelPortrait.Name = "groupPanelPortrait";
            this.groupPanelPortrait.Size = new System.Drawing.Size(210, 50);
            // 
            // 
            // 
            this.groupPanelPortrait.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelPortrait.Style.BackColorGradientAngle = 90;
            this.groupPanelPortrait.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelPortrait.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelPortrait.Style.BorderBottomWidth = 1;
            this.groupPanelPortrait.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelPortrait.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelPortrait.Style.BorderLeftWidth = 1;
            this.groupPanelPortrait.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelPortrait.Style.BorderRightWidth = 1;
            this.groupPanelPortrait.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelPortrait.Style.BorderTopWidth = 1;
            this.groupPanelPortrait.Style.CornerDiameter = 4;
            this.groupPanelPortrait.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelPortrait.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelPortrait.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelPortrait.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            // 
            // 
            // 
            this.groupPanelPortrait.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.groupPanelPortrait.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelPortrait.TabIndex = 30;
            this.groupPanelPortrait.Text = "Portrait";
            // 
            // radioButtonPortrait270
            // 
            this.radioButtonPortrait270.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonPortrait270.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonPortrait270.Location = new System.Drawing.Point(156, 3);
            this.radioButtonPortrait270.Name = "radioButtonPortrait270";
            this.radioButtonPortrait270.Size = new System.Drawing.Size(45, 23);
            this.radioButtonPortrait270.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.radioButtonPortrait270.TabIndex = 34;
            this.radioButtonPortrait270.Text = "270°";
            this.radioButtonPortrait270.CheckedChanged += new System.EventHandler(this.radioButtonPortrait270_CheckedChanged);
            // 
            // radioButtonPortrait180
            // 
            this.radioButtonPortrait180.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonPortrait180.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonPortrait180.Location = new System.Drawing.Point(105, 3);
            this.radioButtonPortrait180.Name = "radioButtonPortrait180";
            this.radioButtonPortrait180.Size = new System.Drawing.Size(45, 23);
            this.radioButtonPortrait180.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.radioButtonPortrait180.TabIndex = 33;
            this.radioButtonPortrait180.Text = "180°";
            this.radioButtonPortrait180.CheckedChanged += new System.EventHandler(this.radioButtonPortrait180_CheckedChanged);
            // 
            // radioButtonPortrait90
            // 
            this.radioButtonPortrait90.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonPortrait90.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonPortrait90.Location = new System.Drawing.Point(54, 3);
            this.radioButtonPortrait90.Name = "radioButtonPortrait90";
            this.radioButtonPortrait90.Size = new System.Drawing.Size(45, 23);
            this.radioButtonPortrait90.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.radioButtonPortrait90.TabIndex = 32;
            this.radioButtonPortrait90.Text = "90°";
            this.radioButtonPortrait90.CheckedChanged += new System.EventHandler(this.radioButtonPortrait90_CheckedChanged);
            // 
            // radioButtonPortrait0
            // 
            this.radioButtonPortrait0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonPortrait0.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonPortrait0.Location = new System.Drawing.Point(3, 3);
            this.radioButtonPortrait0.Name = "radioButtonPortrait0";
            this.radioButtonPortrait0.Size = new System.Drawing.Size(45, 23);
            this.radioButtonPortrait0.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.radioButtonPortrait0.TabIndex = 31;
            this.radioButtonPortrait0.Text = "0°";
            this.radioButtonPortrait0.CheckedChanged += new System.EventHandler(this.radioButtonPortrait0_CheckedChanged);
            // 
            // groupPanelRotationAngle
            // 
            this.groupPanelRotationAngle.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelRotationAngle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP;
            this.groupPanelRotationAngle.Controls.Add(this.radioButtonUseRotateSettings);
            this.groupPanelRotationAngle.Controls.Add(this.radioButton180);
            this.groupPanelRotationAngle.Controls.Add(this.radioButton270);
            this.groupPanelRotationAngle.Controls.Add(this.radioButton90);
            this.groupPanelRotationAngle.Location = new System.Drawing.Point(12, 12);
            this.groupPanelRotationAngle.Name = "groupPanelRotationAngle";
            this.groupPanelRotationAngle.Size = new System.Drawing.Size(361, 129);
            // 
            // 
            // 
            this.groupPanelRotationAngle.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelRotationAngle.Style.BackColorGradientAngle = 90;
            this.groupPanelRotationAngle.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelRotationAngle.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelRotationAngle.Style.BorderBottomWidth = 1;
            this.groupPanelRotationAngle.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelRotationAngle.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelRotationAngle.Style.BorderLeftWidth = 1;
            this.groupPanelRotationAngle.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelRotationAngle.Style.BorderRightWidth = 1;
            this.groupPanelRotationAngle.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelRotationAngle.Style.BorderTopWidth = 1;
            this.groupPanelRotationAngle.Style.CornerDiameter = 4;
            this.groupPanelRotationAngle.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelRotationAngle.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelRotationAngle.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelRotationAngle.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            // 
            // 
            // 
            this.groupPanelRotationAngle.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.groupPanelRotationAngle.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelRotationAngle.TabIndex = 1;
            this.groupPanelRotationAngle.Text = "Drehwinkel";
            // 
            // radioButtonUseRotateSettings
            // 
            this.radioButtonUseRotateSettings.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonUseRotateSettings.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonUseRotateSettings.Location = new System.Drawing.Point(3, 81);
            this.radioButtonUseRotateSettings.Name = "radioButtonUseRotateSettings";
            this.radioButtonUseRotateSettings.Size = new System.Drawing.Size(349, 20);
            this.radioButtonUseRotateSettings.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.radioButtonUseRotateSettings.TabIndex = 14;
            this.radioButtonUseRotateSettings.Text = "Abhängig vom Format drehen";
            this.radioButtonUseRotateSettings.CheckedChanged += new System.EventHandler(this.radioButtonUseRotateSettings_CheckedChanged);
            // 
            // radioButton180
            // 
            this.radioButton180.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButton180.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButton180.Location = new System.Drawing.Point(3, 29);
            this.radioButton180.Name = "radioButton180";
            this.radioButton180.Size = new System.Drawing.Size(349, 20);
            this.radioButton180.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.radioButton180.TabIndex = 12;
            this.radioButton180.Text = "Um 180° drehen";
            this.radioButton180.CheckedChanged += new System.EventHandler(this.radioButton180_CheckedChanged);
            // 
            // radioButton270
            // 
            this.radioButton270.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButton270.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButton270.Location = new System.Drawing.Point(3, 55);
            this.radioButton270.Name = "radioButton270";
            this.radioButton270.Size = new System.Drawing.Size(349, 20);
            this.radioButton270.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.radioButton270.TabIndex = 13;
            this.radioButton270.Text = "Um 270° drehen";
            this.radioButton270.CheckedChanged += new System.EventHandler(this.radioButton270_CheckedChanged);
            // 
            // radioButton90
            // 
            this.radioButton90.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButton90.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButton90.Location = new System.Drawing.Point(3, 3);
            this.radioButton90.Name = "radioButton90";
            this.radioButton90.Size = new System.Drawing.Size(349, 20);
            this.radioButton90.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.radioButton90.TabIndex = 11;
            this.radioButton90.Text = "Um 90° drehen";
            this.radioButton90.CheckedChanged += new System.EventHandler(this.radioButton90_CheckedChanged);
            // 
            // FrmConfigRotate
            // 
            this.AcceptButton = this.buttonOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(385, 343);
            this.Controls.Add(this.panelEx1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmConfigRotate";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Zeichnungen drehen";
            this.panelEx1.ResumeLayout(false);
            this.groupPanelRotateSettings.ResumeLayout(false);
            this.groupPanelLandscape.ResumeLayout(false);
            this.groupPanelPortrait.ResumeLayout(false);
            this.groupPanelRotationAngle.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion Vom Windows Form Designer generierter Code
    }
}
