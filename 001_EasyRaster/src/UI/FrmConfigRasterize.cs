/*
 * A modal dialog that edits a Rasterize work step in place, covering resolution, DIN format
 * mapping, scale factor and inversion. The constructor fills the combo boxes, copies the step's
 * values into the controls, then sets which inputs are enabled. Pressing OK validates every input
 * and writes the values back only if all checks pass; otherwise it resets DialogResult so the form
 * stays open. Cancel never writes, so the step keeps its old values. The caller reads WorkStep
 * after the dialog closes.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using EasyRaster.WF;
using MideNo;
using EasyRaster.Properties;

namespace EasyRaster.UI
{
	public class FrmConfigRasterize : Form
	{
		/// <summary>
		/// The same object given to the constructor. TransferDataFromGUI writes straight into it,
		/// so changes take effect only on a successful OK.
		/// </summary>
		private Rasterize workStep;
		private System.ComponentModel.IContainer components;
		private PanelEx panelEx1;
		private ButtonX buttonOK;
		private ButtonX buttonCancel;
		private GroupPanel groupPanelDpi;
		private ComboBoxEx comboBoxResolution;
		private CheckBoxX checkBoxChangeResolution;
		private GroupPanel groupPanelDinFormat;
		private LabelX labelX8;
		private ComboBoxEx comboBoxSizeForDinA5;
		private LabelX labelX7;
		private ComboBoxEx comboBoxSizeForDinA4;
		private LabelX labelX6;
		private ComboBoxEx comboBoxSizeForDinA3;
		private LabelX labelX5;
		private ComboBoxEx comboBoxSizeForDinA2;
		private LabelX labelX4;
		private ComboBoxEx comboBoxSizeForDinA1;
		private LabelX labelX3;
		private LabelX labelX2;
		private LabelX labelX1;
		private ComboBoxEx comboBoxSizeForDinA0;
		private CheckBoxX checkBoxChangeSize;
		private GroupPanel groupPanelFactor;
		private TextBoxX textBoxScaleFactor;
		private CheckBoxX checkBoxChangeScaleFactor;
		private GroupPanel groupPanelColor;
		private CheckBoxX checkBoxInvert;

		public Rasterize WorkStep
		{
			get { return workStep; }
		}

		public FrmConfigRasterize(Rasterize workStep)
		{
			// Order matters: the lists must be filled before TransferDataToGUI searches them for
			// the stored formats. EnableGUI runs last because setting Checked to the value it
			// already has raises no CheckedChanged event.
			InitializeComponent();
			Icon = Resources.easyRasterIcon32x32;

			this.workStep = workStep;

			InitControls();
			TransferDataToGUI();
			EnableGUI();
		}

		private void InitControls()
		{
			UIHelper.FillComboBoxDPI(comboBoxResolution);

			// Every combo box gets the same six formats, so any format can be mapped to any other,
			// including itself.
			var enums = new Enum[]
			{
				DinFormat.DinA0, DinFormat.DinA1, DinFormat.DinA2, DinFormat.DinA3, DinFormat.DinA4, DinFormat.DinA5
			};
			UIHelper.FillListControl(comboBoxSizeForDinA0, enums);
			UIHelper.FillListControl(comboBoxSizeForDinA1, enums);
			UIHelper.FillListControl(comboBoxSizeForDinA2, enums);
			UIHelper.FillListControl(comboBoxSizeForDinA3, enums);
			UIHelper.FillListControl(comboBoxSizeForDinA4, enums);
			UIHelper.FillListControl(comboBoxSizeForDinA5, enums);
		}

		private void TransferDataToGUI()
		{
			checkBoxChangeResolution.Checked = workStep.ChangeResolution;
			comboBoxResolution.Text = workStep.Resolution.ToString();

			checkBoxChangeSize.Checked = workStep.ChangeSize;
			comboBoxSizeForDinA0.SelectedIndex = UIHelper.FindItemIndex(comboBoxSizeForDinA0, workStep.SizeForDinA0);
			comboBoxSizeForDinA1.SelectedIndex = UIHelper.FindItemIndex(comboBoxSizeForDinA1, workStep.SizeForDinA1);
			comboBoxSizeForDinA2.SelectedIndex = UIHelper.FindItemIndex(comboBoxSizeForDinA2, workStep.SizeForDinA2);
			comboBoxSizeForDinA3.SelectedIndex = UIHelper.FindItemIndex(comboBoxSizeForDinA3, workStep.SizeForDinA3);
			comboBoxSizeForDinA4.SelectedIndex = UIHelper.FindItemIndex(comboBoxSizeForDinA4, workStep.SizeForDinA4);
			comboBoxSizeForDinA5.SelectedIndex = UIHelper.FindItemIndex(comboBoxSizeForDinA5, workStep.SizeForDinA5);

			checkBoxChangeScaleFactor.Checked = workStep.ChangeScaleFactor;
			// "F2" gives two decimals in the current culture, so 1.5 becomes "1.50". float.Parse
			// in TransferDataFromGUI also uses the current culture, so the text parses back to the
			// same value.
			textBoxScaleFactor.Text = workStep.ScaleFactor.ToString("F2");

			checkBoxInvert.Checked = workStep.Invert;
		}

		private void TransferDataFromGUI()
		{
			workStep.ChangeResolution = checkBoxChangeResolution.Checked;
			// Both numeric fields are parsed even when their checkbox is off. This only works
			// because ValidateDataOnGUI checks them unconditionally beforehand.
			workStep.Resolution = Int32.Parse(comboBoxResolution.Text);

			workStep.ChangeSize = checkBoxChangeSize.Checked;
			workStep.SizeForDinA0 = (DinFormat) comboBoxSizeForDinA0.SelectedValue;
			workStep.SizeForDinA1 = (DinFormat) comboBoxSizeForDinA1.SelectedValue;
			workStep.SizeForDinA2 = (DinFormat) comboBoxSizeForDinA2.SelectedValue;
			workStep.SizeForDinA3 = (DinFormat) comboBoxSizeForDinA3.SelectedValue;
			workStep.SizeForDinA4 = (DinFormat) comboBoxSizeForDinA4.SelectedValue;
			workStep.SizeForDinA5 = (DinFormat) comboBoxSizeForDinA5.SelectedValue;

			workStep.ChangeScaleFactor = checkBoxChangeScaleFactor.Checked;
			workStep.ScaleFactor = float.Parse(textBoxScaleFactor.Text);

			workStep.Invert = checkBoxInvert.Checked;
		}

		/// <summary>
		/// Shows a message and returns false at the first failing check: empty text, text that is
		/// not an integer, or a value outside the inclusive MinResolution..MaxResolution range.
		/// </summary>
		private bool ValidateResolution()
		{
			if (String.IsNullOrWhiteSpace(comboBoxResolution.Text))
			{
				MessageBoxes.ShowExclamation(this, "Sie müssen eine Auflösung angeben", Text);
				return false;
			}

			int res = 0;
			bool success = Int32.TryParse(comboBoxResolution.Text, out res);
			if (!success)
			{
				MessageBoxes.ShowExclamation(this, "Die angegebene Auflösung ist keine gültige Zahl", Text);
				return false;
			}

            if (res < Rasterize.MinResolution || res > Rasterize.MaxResolution)
			{
                MessageBoxes.ShowExclamation(this, "Die Auflösung darf nur Werte von " + Rasterize.MinResolution.ToString() + " bis " + Rasterize.MaxResolution.ToString() + " annehmen", Text);
				return false;
			}

			return true;
		}

		/// <summary>
		/// Same three checks as ValidateResolution, applied to a float. The message prints the
		/// bounds with one decimal.
		/// </summary>
		private bool ValidateScaleFactor()
		{
			if (String.IsNullOrWhiteSpace(textBoxScaleFactor.Text))
			{
				MessageBoxes.ShowExclamation(this, "Sie müssen einen Skalierungsfaktor angeben", Text);
				return false;
			}

			float scaleFactor = 0;
			bool success = float.TryParse(textBoxScaleFactor.Text, out scaleFactor);
			if (!success)
			{
				MessageBoxes.ShowExclamation(this, "Der angegebene Skalierungsfaktor ist keine gültige Zahl", Text);
				return false;
			}

            if (scaleFactor < Rasterize.MinScaleFactor || scaleFactor > Rasterize.MaxScaleFactor)
			{
                MessageBoxes.ShowExclamation(this, "Der Skalierungsfaktor darf nur Werte von " + Rasterize.MinScaleFactor.ToString("F1") + " bis " + Rasterize.MaxScaleFactor.ToString("F1") + " annehmen", Text);
				return false;
			}

			return true;
		}

		/// <summary>
		/// Inversion has no input field but still counts as an operation, so ticking only
		/// Invertieren passes this check.
		/// </summary>
		private bool ValidateAtLeastOneOperation()
		{
			if (!checkBoxChangeResolution.Checked && !checkBoxChangeSize.Checked && !checkBoxChangeScaleFactor.Checked && !checkBoxInvert.Checked)
			{
				MessageBoxes.ShowExclamation(this, "Es muss mindestens eine Raster-Operation ausgewählt werden", Text);
				return false;
			}

			return true;
		}

		/// <summary>
		/// Stops at the first failure so the user sees one message at a time. Resolution and scale
		/// factor are checked even when disabled, so invalid text in an unticked field still blocks
		/// OK.
		/// </summary>
		private bool ValidateDataOnGUI()
		{
			if (!ValidateAtLeastOneOperation())
				return false;

			if (!ValidateResolution())
				return false;

			if (!ValidateScaleFactor())
				return false;

			return true;
		}

		/// <summary>
		/// The invert checkbox has no dependent control, which is why it has no CheckedChanged
		/// handler.
		/// </summary>
		private void EnableGUI()
		{
			comboBoxResolution.Enabled = checkBoxChangeResolution.Checked;

			bool on = checkBoxChangeSize.Checked;
			comboBoxSizeForDinA0.Enabled = on;
			comboBoxSizeForDinA1.Enabled = on;
			comboBoxSizeForDinA2.Enabled = on;
			comboBoxSizeForDinA3.Enabled = on;
			comboBoxSizeForDinA4.Enabled = on;
			comboBoxSizeForDinA5.Enabled = on;

			on = checkBoxChangeScaleFactor.Checked;
			textBoxScaleFactor.Enabled = on;
		}

		/// <summary>
		/// The designer sets DialogResult.OK on this button, so the form closes after the click
		/// unless the handler sets DialogResult to None.
		/// </summary>
		private void buttonOK_Click(object sender, EventArgs e)
		{
			if (ValidateDataOnGUI())
				TransferDataFromGUI();
			else
				DialogResult = DialogResult.None;
		}

		private void checkBoxChangeResolution_CheckedChanged(object sender, EventArgs e)
		{
			EnableGUI();
		}

		private void checkBoxChangeSize_CheckedChanged(object sender, EventArgs e)
		{
			EnableGUI();
		}

		private void checkBoxChangeScaleFactor_CheckedChanged(object sender, EventArgs e)
		{
			EnableGUI();
		}

		#region Vom Windows Form-Designer generierter Code

		/// <summary>
		/// Verwendete Ressourcen bereinigen.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// Only managed disposal releases the designer's component container; base.Dispose
			// still runs in both cases.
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
			var resources = new System.ComponentModel.ComponentResourceManager(typeof (FrmConfigRasterize));
			this.panelEx1 = new DevComponents.DotNetBar.PanelEx();
			this.groupPanelDpi = new DevComponents.DotNetBar.Controls.GroupPanel();
			this.comboBoxResolution = new DevComponents.DotNetBar.Controls.ComboBoxEx();
			this.checkBoxChangeResolution = new DevComponents.DotNetBar.Controls.CheckBoxX();
			this.buttonCancel = new DevComponents.DotNetBar.ButtonX();
			this.buttonOK = new DevComponents.DotNetBar.ButtonX();
			this.groupPanelDinFormat = new DevComponents.DotNetBar.Controls.GroupPanel();
			this.labelX8 = new DevComponents.DotNetBar.LabelX();
			this.comboBoxSizeForDinA5 = new DevComponents.DotNetBar.Controls.ComboBoxEx();
			this.labelX7 = new DevComponents.DotNetBar.LabelX();
			this.comboBoxSizeForDinA4 = new DevComponents.DotNetBar.Controls.ComboBoxEx();
			this.labelX6 = new DevComponents.DotNetBar.LabelX();
			this.comboBoxSizeForDinA3 = new DevComponents.DotNetBar.Controls.ComboBoxEx();
			this.labelX5 = new DevComponents.DotNetBar.LabelX();
			this.comboBoxSizeForDinA2 = new DevComponents.DotNetBar.Controls.ComboBoxEx();
			this.labelX4 = new DevComponents.DotNetBar.LabelX();
			this.comboBoxSizeForDinA1 = new DevComponents.DotNetBar.Controls.ComboBoxEx();
			this.labelX3 = new DevComponents.DotNetBar.LabelX();
			this.labelX2 = new DevComponents.DotNetBar.LabelX();
			this.labelX1 = new DevComponents.DotNetBar.LabelX();
			this.comboBoxSizeForDinA0 = new DevComponents.DotNetBar.Controls.ComboBoxEx();
			this.checkBoxChangeSize = new DevComponents.DotNetBar.Controls.CheckBoxX();
			this.groupPanelFactor = new DevComponents.DotNetBar.Controls.GroupPanel();
			this.textBoxScaleFactor = new DevComponents.DotNetBar.Controls.TextBoxX();
			this.checkBoxChangeScaleFactor = new DevComponents.DotNetBar.Controls.CheckBoxX();
			this.groupPanelColor = new DevComponents.DotNetBar.Controls.GroupPanel();
			this.checkBoxInvert = new DevComponents.DotNetBar.Controls.CheckBoxX();
			this.panelEx1.SuspendLayout();
			this.groupPanelDpi.SuspendLayout();
			this.groupPanelDinFormat.SuspendLayout();
			this.groupPanelFactor.SuspendLayout();
			this.groupPanelColor.SuspendLayout();
			this.SuspendLayout();
			// 
			// panelEx1
			// 
			this.panelEx1.CanvasColor = System.Drawing.SystemColors.Control;
			this.panelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.panelEx1.Controls.Add(this.buttonOK);
			this.panelEx1.Controls.Add(this.buttonCancel);
			this.panelEx1.Controls.Add(this.groupPanelFactor);
			this.panelEx1.Controls.Add(this.groupPanelColor);
			this.panelEx1.Controls.Add(this.groupPanelDinFormat);
			this.panelEx1.Controls.Add(this.groupPanelDpi);
			this.panelEx1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelEx1.Location = new System.Drawing.Point(0, 0);
			this.panelEx1.Name = "panelEx1";
			this.panelEx1.Size = new System.Drawing.Size(262, 449);
			this.panelEx1.Style.Alignment = System.Drawing.StringAlignment.Center;
			this.panelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
			this.panelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
			this.panelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
			this.panelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.panelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.panelEx1.Style.GradientAngle = 90;
			this.panelEx1.TabIndex = 6;
			// 
			// groupPanelDpi
			// 
			this.groupPanelDpi.Anchor = System.Windows.Forms.AnchorStyles.None;
			// 
			// 
			// 
			this.groupPanelDpi.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
			this.groupPanelDpi.Style.BackColorGradientAngle = 90;
			this.groupPanelDpi.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
			this.groupPanelDpi.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelDpi.Style.BorderBottomWidth = 1;
			this.groupPanelDpi.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.groupPanelDpi.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelDpi.Style.BorderLeftWidth = 1;
			this.groupPanelDpi.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelDpi.Style.BorderRightWidth = 1;
			this.groupPanelDpi.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelDpi.Style.BorderTopWidth = 1;
			this.groupPanelDpi.Style.CornerDiameter = 4;
			this.groupPanelDpi.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
			this.groupPanelDpi.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
			this.groupPanelDpi.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.groupPanelDpi.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
			this.groupPanelDpi.CanvasColor = System.Drawing.SystemColors.Control;
			this.groupPanelDpi.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
			this.groupPanelDpi.Controls.Add(this.comboBoxResolution);
			this.groupPanelDpi.Controls.Add(this.checkBoxChangeResolution);
			this.groupPanelDpi.Location = new System.Drawing.Point(12, 12);
			this.groupPanelDpi.Name = "groupPanelDpi";
			this.groupPanelDpi.Size = new System.Drawing.Size(238, 47);
			// 
			// 
			// 
			this.groupPanelDpi.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// 
			// 
			this.groupPanelDpi.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.groupPanelDpi.TabIndex = 1;
			this.groupPanelDpi.Text = "DPI";
			// 
			// comboBoxResolution
			// 
			this.comboBoxResolution.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.comboBoxResolution.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
			this.comboBoxResolution.FormattingEnabled = true;
			this.comboBoxResolution.ItemHeight = 14;
			this.comboBoxResolution.Location = new System.Drawing.Point(134, 3);
			this.comboBoxResolution.Name = "comboBoxResolution";
			this.comboBoxResolution.Size = new System.Drawing.Size(95, 20);
			this.comboBoxResolution.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.comboBoxResolution.TabIndex = 12;
			// 
			// checkBoxChangeResolution
			// 
			// 
			// 
			// 
			this.checkBoxChangeResolution.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.checkBoxChangeResolution.Location = new System.Drawing.Point(3, 3);
			this.checkBoxChangeResolution.Name = "checkBoxChangeResolution";
			this.checkBoxChangeResolution.Size = new System.Drawing.Size(125, 20);
			this.checkBoxChangeResolution.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.checkBoxChangeResolution.TabIndex = 11;
			this.checkBoxChangeResolution.Text = "Auflösung ändern";
			this.checkBoxChangeResolution.CheckedChanged += new System.EventHandler(this.checkBoxChangeResolution_CheckedChanged);
			// 
			// buttonCancel
			// 
			this.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Location = new System.Drawing.Point(94, 414);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(75, 23);
			this.buttonCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonCancel.TabIndex = 51;
			this.buttonCancel.Text = "&Abbrechen";
			// 
			// buttonOK
			// 
			this.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
			this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonOK.Location = new System.Drawing.Point(175, 414);
			this.buttonOK.Name = "buttonOK";
			this.buttonOK.Size = new System.Drawing.Size(75, 23);
			this.buttonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonOK.TabIndex = 50;
			this.buttonOK.Text = "&OK";
			this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
			// 
			// groupPanelDinFormat
			// 
			this.groupPanelDinFormat.Anchor = System.Windows.Forms.AnchorStyles.None;
			// 
			// 
			// 
			this.groupPanelDinFormat.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
			this.groupPanelDinFormat.Style.BackColorGradientAngle = 90;
			this.groupPanelDinFormat.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
			this.groupPanelDinFormat.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelDinFormat.Style.BorderBottomWidth = 1;
			this.groupPanelDinFormat.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.groupPanelDinFormat.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelDinFormat.Style.BorderLeftWidth = 1;
			this.groupPanelDinFormat.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelDinFormat.Style.BorderRightWidth = 1;
			this.groupPanelDinFormat.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelDinFormat.Style.BorderTopWidth = 1;
			this.groupPanelDinFormat.Style.CornerDiameter = 4;
			this.groupPanelDinFormat.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
			this.groupPanelDinFormat.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
			this.groupPanelDinFormat.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.groupPanelDinFormat.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
			this.groupPanelDinFormat.CanvasColor = System.Drawing.SystemColors.Control;
			this.groupPanelDinFormat.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
			this.groupPanelDinFormat.Controls.Add(this.labelX8);
			this.groupPanelDinFormat.Controls.Add(this.comboBoxSizeForDinA5);
			this.groupPanelDinFormat.Controls.Add(this.labelX7);
			this.groupPanelDinFormat.Controls.Add(this.comboBoxSizeForDinA4);
			this.groupPanelDinFormat.Controls.Add(this.labelX6);
			this.groupPanelDinFormat.Controls.Add(this.comboBoxSizeForDinA3);
			this.groupPanelDinFormat.Controls.Add(this.labelX5);
			this.groupPanelDinFormat.Controls.Add(this.comboBoxSizeForDinA2);
			this.groupPanelDinFormat.Controls.Add(this.labelX4);
			this.groupPanelDinFormat.Controls.Add(this.comboBoxSizeForDinA1);
			this.groupPanelDinFormat.Controls.Add(this.labelX3);
			this.groupPanelDinFormat.Controls.Add(this.labelX2);
			this.groupPanelDinFormat.Controls.Add(this.labelX1);
			this.groupPanelDinFormat.Controls.Add(this.comboBoxSizeForDinA0);
			this.groupPanelDinFormat.Controls.Add(this.checkBoxChangeSize);
			this.groupPanelDinFormat.Location = new System.Drawing.Point(12, 65);
			this.groupPanelDinFormat.Name = "groupPanelDinFormat";
			this.groupPanelDinFormat.Size = new System.Drawing.Size(238, 229);
			// 
			// 
			// 
			this.groupPanelDinFormat.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// 
			// 
			this.groupPanelDinFormat.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.groupPanelDinFormat.TabIndex = 2;
			this.groupPanelDinFormat.Text = "DIN Format";
			// 
			// labelX8
			// 
			// 
			// 
			// 
			this.labelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelX8.Location = new System.Drawing.Point(3, 185);
			this.labelX8.Name = "labelX8";
			this.labelX8.Size = new System.Drawing.Size(126, 20);
			this.labelX8.TabIndex = 14;
			this.labelX8.Text = "DIN A 5";
			// 
			// comboBoxSizeForDinA5
			// 
			this.comboBoxSizeForDinA5.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.comboBoxSizeForDinA5.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
			this.comboBoxSizeForDinA5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxSizeForDinA5.FormattingEnabled = true;
			this.comboBoxSizeForDinA5.ItemHeight = 14;
			this.comboBoxSizeForDinA5.Location = new System.Drawing.Point(135, 185);
			this.comboBoxSizeForDinA5.Name = "comboBoxSizeForDinA5";
			this.comboBoxSizeForDinA5.Size = new System.Drawing.Size(95, 20);
			this.comboBoxSizeForDinA5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.comboBoxSizeForDinA5.TabIndex = 27;
			// 
			// labelX7
			// 
			// 
			// 
			// 
			this.labelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelX7.Location = new System.Drawing.Point(3, 159);
			this.labelX7.Name = "labelX7";
			this.labelX7.Size = new System.Drawing.Size(126, 20);
			this.labelX7.TabIndex = 12;
			this.labelX7.Text = "DIN A 4";
			// 
			// comboBoxSizeForDinA4
			// 
			this.comboBoxSizeForDinA4.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.comboBoxSizeForDinA4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
			this.comboBoxSizeForDinA4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxSizeForDinA4.FormattingEnabled = true;
			this.comboBoxSizeForDinA4.ItemHeight = 14;
			this.comboBoxSizeForDinA4.Location = new System.Drawing.Point(135, 159);
			this.comboBoxSizeForDinA4.Name = "comboBoxSizeForDinA4";
			this.comboBoxSizeForDinA4.Size = new System.Drawing.Size(95, 20);
			this.comboBoxSizeForDinA4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.comboBoxSizeForDinA4.TabIndex = 26;
			// 
			// labelX6
			// 
			// 
			// 
			// 
			this.labelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelX6.Location = new System.Drawing.Point(3, 133);
			this.labelX6.Name = "labelX6";
			this.labelX6.Size = new System.Drawing.Size(125, 20);
			this.labelX6.TabIndex = 10;
			this.labelX6.Text = "DIN A 3";
			// 
			// comboBoxSizeForDinA3
			// 
			this.comboBoxSizeForDinA3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.comboBoxSizeForDinA3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
			this.comboBoxSizeForDinA3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxSizeForDinA3.FormattingEnabled = true;
			this.comboBoxSizeForDinA3.ItemHeight = 14;
			this.comboBoxSizeForDinA3.Location = new System.Drawing.Point(134, 133);
			this.comboBoxSizeForDinA3.Name = "comboBoxSizeForDinA3";
			this.comboBoxSizeForDinA3.Size = new System.Drawing.Size(95, 20);
			this.comboBoxSizeForDinA3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.comboBoxSizeForDinA3.TabIndex = 25;
			// 
			// labelX5
			// 
			// 
			// 
			// 
			this.labelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelX5.Location = new System.Drawing.Point(3, 107);
			this.labelX5.Name = "labelX5";
			this.labelX5.Size = new System.Drawing.Size(125, 20);
			this.labelX5.TabIndex = 8;
			this.labelX5.Text = "DIN A 2";
			// 
			// comboBoxSizeForDinA2
			// 
			this.comboBoxSizeForDinA2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.comboBoxSizeForDinA2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
			this.comboBoxSizeForDinA2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxSizeForDinA2.FormattingEnabled = true;
			this.comboBoxSizeForDinA2.ItemHeight = 14;
			this.comboBoxSizeForDinA2.Location = new System.Drawing.Point(134, 107);
			this.comboBoxSizeForDinA2.Name = "comboBoxSizeForDinA2";
			this.comboBoxSizeForDinA2.Size = new System.Drawing.Size(95, 20);
			this.comboBoxSizeForDinA2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.comboBoxSizeForDinA2.TabIndex = 24;
			// 
			// labelX4
			// 
			// 
			// 
			// 
			this.labelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelX4.Location = new System.Drawing.Point(3, 81);
			this.labelX4.Name = "labelX4";
			this.labelX4.Size = new System.Drawing.Size(124, 20);
			this.labelX4.TabIndex = 6;
			this.labelX4.Text = "DIN A 1";
			// 
			// comboBoxSizeForDinA1
			// 
			this.comboBoxSizeForDinA1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.comboBoxSizeForDinA1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
			this.comboBoxSizeForDinA1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxSizeForDinA1.FormattingEnabled = true;
			this.comboBoxSizeForDinA1.ItemHeight = 14;
			this.comboBoxSizeForDinA1.Location = new System.Drawing.Point(133, 81);
			this.comboBoxSizeForDinA1.Name = "comboBoxSizeForDinA1";
			this.comboBoxSizeForDinA1.Size = new System.Drawing.Size(95, 20);
			this.comboBoxSizeForDinA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.comboBoxSizeForDinA1.TabIndex = 23;
			// 
			// labelX3
			// 
			// 
			// 
			// 
			this.labelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelX3.Location = new System.Drawing.Point(3, 55);
			this.labelX3.Name = "labelX3";
			this.labelX3.Size = new System.Drawing.Size(125, 20);
			this.labelX3.TabIndex = 4;
			this.labelX3.Text = "DIN A 0";
			// 
			// labelX2
			// 
			// 
			// 
			// 
			this.labelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelX2.Location = new System.Drawing.Point(134, 29);
			this.labelX2.Name = "labelX2";
			this.labelX2.Size = new System.Drawing.Size(32, 20);
			this.labelX2.TabIndex = 3;
			this.labelX2.Text = "auf";
			// 
			// labelX1
			// 
			// 
			// 
			// 
			this.labelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelX1.Location = new System.Drawing.Point(3, 29);
			this.labelX1.Name = "labelX1";
			this.labelX1.Size = new System.Drawing.Size(32, 20);
			this.labelX1.TabIndex = 2;
			this.labelX1.Text = "von";
			// 
			// comboBoxSizeForDinA0
			// 
			this.comboBoxSizeForDinA0.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.comboBoxSizeForDinA0.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
			this.comboBoxSizeForDinA0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxSizeForDinA0.FormattingEnabled = true;
			this.comboBoxSizeForDinA0.ItemHeight = 14;
			this.comboBoxSizeForDinA0.Location = new System.Drawing.Point(134, 55);
			this.comboBoxSizeForDinA0.Name = "comboBoxSizeForDinA0";
			this.comboBoxSizeForDinA0.Size = new System.Drawing.Size(95, 20);
			this.comboBoxSizeForDinA0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.comboBoxSizeForDinA0.TabIndex = 22;
			// 
			// checkBoxChangeSize
			// 
			// 
			// 
			// 
			this.checkBoxChangeSize.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.checkBoxChangeSize.Location = new System.Drawing.Point(3, 3);
			this.checkBoxChangeSize.Name = "checkBoxChangeSize";
			this.checkBoxChangeSize.Size = new System.Drawing.Size(226, 20);
			this.checkBoxChangeSize.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.checkBoxChangeSize.TabIndex = 21;
			this.checkBoxChangeSize.Text = "Größe ändern";
			this.checkBoxChangeSize.CheckedChanged += new System.EventHandler(this.checkBoxChangeSize_CheckedChanged);
			// 
			// groupPanelFactor
			// 
			this.groupPanelFactor.Anchor = System.Windows.Forms.AnchorStyles.None;
			// 
			// 
			// 
			this.groupPanelFactor.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
			this.groupPanelFactor.Style.BackColorGradientAngle = 90;
			this.groupPanelFactor.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
			this.groupPanelFactor.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelFactor.Style.BorderBottomWidth = 1;
			this.groupPanelFactor.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.groupPanelFactor.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelFactor.Style.BorderLeftWidth = 1;
			this.groupPanelFactor.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelFactor.Style.BorderRightWidth = 1;
			this.groupPanelFactor.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelFactor.Style.BorderTopWidth = 1;
			this.groupPanelFactor.Style.CornerDiameter = 4;
			this.groupPanelFactor.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
			this.groupPanelFactor.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
			this.groupPanelFactor.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.groupPanelFactor.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
			this.groupPanelFactor.CanvasColor = System.Drawing.SystemColors.Control;
			this.groupPanelFactor.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
			this.groupPanelFactor.Controls.Add(this.textBoxScaleFactor);
			this.groupPanelFactor.Controls.Add(this.checkBoxChangeScaleFactor);
			this.groupPanelFactor.Location = new System.Drawing.Point(12, 300);
			this.groupPanelFactor.Name = "groupPanelFactor";
			this.groupPanelFactor.Size = new System.Drawing.Size(238, 47);
			// 
			// 
			// 
			this.groupPanelFactor.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// 
			// 
			this.groupPanelFactor.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.groupPanelFactor.TabIndex = 3;
			this.groupPanelFactor.Text = "Faktor";
			// 
			// textBoxScaleFactor
			// 
			this.textBoxScaleFactor.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			// 
			// 
			// 
			this.textBoxScaleFactor.Border.Class = "TextBoxBorder";
			this.textBoxScaleFactor.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.textBoxScaleFactor.Location = new System.Drawing.Point(135, 3);
			this.textBoxScaleFactor.Name = "textBoxScaleFactor";
			this.textBoxScaleFactor.Size = new System.Drawing.Size(94, 20);
			this.textBoxScaleFactor.TabIndex = 32;
			// 
			// checkBoxChangeScaleFactor
			// 
			// 
			// 
			// 
			this.checkBoxChangeScaleFactor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.checkBoxChangeScaleFactor.Location = new System.Drawing.Point(3, 3);
			this.checkBoxChangeScaleFactor.Name = "checkBoxChangeScaleFactor";
			this.checkBoxChangeScaleFactor.Size = new System.Drawing.Size(83, 20);
			this.checkBoxChangeScaleFactor.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.checkBoxChangeScaleFactor.TabIndex = 31;
			this.checkBoxChangeScaleFactor.Text = "Skalieren";
			this.checkBoxChangeScaleFactor.CheckedChanged += new System.EventHandler(this.checkBoxChangeScaleFactor_CheckedChanged);
			// 
			// groupPanelColor
			// 
			this.groupPanelColor.Anchor = System.Windows.Forms.AnchorStyles.None;
			// 
			// 
			// 
			this.groupPanelColor.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
			this.groupPanelColor.Style.BackColorGradientAngle = 90;
			this.groupPanelColor.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
			this.groupPanelColor.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelColor.Style.BorderBottomWidth = 1;
			this.groupPanelColor.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.groupPanelColor.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelColor.Style.BorderLeftWidth = 1;
			this.groupPanelColor.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelColor.Style.BorderRightWidth = 1;
			this.groupPanelColor.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelColor.Style.BorderTopWidth = 1;
			this.groupPanelColor.Style.CornerDiameter = 4;
			this.groupPanelColor.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
			this.groupPanelColor.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
			this.groupPanelColor.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.groupPanelColor.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
			this.groupPanelColor.CanvasColor = System.Drawing.SystemColors.Control;
			this.groupPanelColor.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
			this.groupPanelColor.Controls.Add(this.checkBoxInvert);
			this.groupPanelColor.Location = new System.Drawing.Point(12, 353);
			this.groupPanelColor.Name = "groupPanelColor";
			this.groupPanelColor.Size = new System.Drawing.Size(238, 47);
			// 
			// 
			// 
			this.groupPanelColor.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// 
			// 
			this.groupPanelColor.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.groupPanelColor.TabIndex = 4;
			this.groupPanelColor.Text = "Farbe";
			// 
			// checkBoxInvert
			// 
			// 
			// 
			// 
			this.checkBoxInvert.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.checkBoxInvert.Location = new System.Drawing.Point(3, 3);
			this.checkBoxInvert.Name = "checkBoxInvert";
			this.checkBoxInvert.Size = new System.Drawing.Size(117, 20);
			this.checkBoxInvert.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.checkBoxInvert.TabIndex = 41;
			this.checkBoxInvert.Text = "Invertieren";
			// 
			// FrmConfigRasterize
			// 
			this.AcceptButton = this.buttonOK;
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(262, 449);
			this.Controls.Add(this.panelEx1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = ((System.Drawing.Icon) (resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FrmConfigRasterize";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Rasterisieren";
			this.panelEx1.ResumeLayout(false);
			this.groupPanelDpi.ResumeLayout(false);
			this.groupPanelDinFormat.ResumeLayout(false);
			this.groupPanelFactor.ResumeLayout(false);
			this.groupPanelColor.ResumeLayout(false);
			this.ResumeLayout(false);
		}

		#endregion
	}
}
