namespace EasyRaster.UI {
	partial class FrmConfigDataEntryFiles {
		/// <summary>
		/// Erforderliche Designervariable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		/// <summary>
		/// Verwendete Ressourcen bereinigen.
		/// </summary>
		/// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
		protected override void Dispose(bool disposing) {
			if (disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Vom Windows Form-Designer generierter Code

		/// <summary>
		/// Erforderliche Methode für die Designerunterstützung.
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent() {
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmConfigDataEntryFiles));
			this.panelExClientArea = new DevComponents.DotNetBar.PanelEx();
			this.buttonCancel = new DevComponents.DotNetBar.ButtonX();
			this.buttonOK = new DevComponents.DotNetBar.ButtonX();
			this.groupPanelFileNameGeneration = new DevComponents.DotNetBar.Controls.GroupPanel();
			this.integerInputAutoCounterLength = new DevComponents.Editors.IntegerInput();
			this.checkBoxGenerateFileNames = new DevComponents.DotNetBar.Controls.CheckBoxX();
			this.textBoxGeneratedFileName = new DevComponents.DotNetBar.Controls.TextBoxX();
			this.checkedListBoxDataFields = new System.Windows.Forms.CheckedListBox();
			this.labelDataFields = new DevComponents.DotNetBar.LabelX();
			this.labelCounterFormat = new DevComponents.DotNetBar.LabelX();
			this.labelCounterStartValue = new DevComponents.DotNetBar.LabelX();
			this.integerInputAutoCounterStart = new DevComponents.Editors.IntegerInput();
			this.labelSuffix = new DevComponents.DotNetBar.LabelX();
			this.textBoxSuffix = new DevComponents.DotNetBar.Controls.TextBoxX();
			this.labelPrefix = new DevComponents.DotNetBar.LabelX();
			this.textBoxPrefix = new DevComponents.DotNetBar.Controls.TextBoxX();
			this.labelFileNameSeparator = new DevComponents.DotNetBar.LabelX();
			this.comboBoxFileNameSeparator = new DevComponents.DotNetBar.Controls.ComboBoxEx();
			this.groupPanelDataFile = new DevComponents.DotNetBar.Controls.GroupPanel();
			this.labelX1 = new DevComponents.DotNetBar.LabelX();
			this.labelDataSeparator = new DevComponents.DotNetBar.LabelX();
			this.comboBoxDataSeparator = new DevComponents.DotNetBar.Controls.ComboBoxEx();
			this.textBoxDataFileName = new DevComponents.DotNetBar.Controls.TextBoxX();
			this.labelDataFileName = new DevComponents.DotNetBar.LabelX();
			this.comboBoxSeparateDataFileFormat = new DevComponents.DotNetBar.Controls.ComboBoxEx();
			this.ciTXT = new DevComponents.Editors.ComboItem();
			this.checkBoxSeparateDataFiles = new DevComponents.DotNetBar.Controls.CheckBoxX();
			this.labelDataFileFormat = new DevComponents.DotNetBar.LabelX();
			this.comboBoxDataFileFormat = new DevComponents.DotNetBar.Controls.ComboBoxEx();
			this.labelTargetDirectory = new DevComponents.DotNetBar.LabelX();
			this.buttonDataDirectory = new DevComponents.DotNetBar.ButtonX();
			this.textBoxDataDirectory = new DevComponents.DotNetBar.Controls.TextBoxX();
			this.superValidator1 = new DevComponents.DotNetBar.Validator.SuperValidator();
			this.customValidatorSuffix = new DevComponents.DotNetBar.Validator.CustomValidator();
			this.customValidatorPrefix = new DevComponents.DotNetBar.Validator.CustomValidator();
			this.customValidatorDataFileName = new DevComponents.DotNetBar.Validator.CustomValidator();
			this.customValidatorDataDirectory = new DevComponents.DotNetBar.Validator.CustomValidator();
			this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
			this.highlighter1 = new DevComponents.DotNetBar.Validator.Highlighter();
			this.folderBrowserDialog = new System.Windows.Forms.FolderBrowserDialog();
			this.panelExClientArea.SuspendLayout();
			this.groupPanelFileNameGeneration.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.integerInputAutoCounterLength)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.integerInputAutoCounterStart)).BeginInit();
			this.groupPanelDataFile.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
			this.SuspendLayout();
			// 
			// panelExClientArea
			// 
			this.panelExClientArea.CanvasColor = System.Drawing.SystemColors.Control;
			this.panelExClientArea.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.panelExClientArea.Controls.Add(this.buttonCancel);
			this.panelExClientArea.Controls.Add(this.buttonOK);
			this.panelExClientArea.Controls.Add(this.groupPanelFileNameGeneration);
			this.panelExClientArea.Controls.Add(this.groupPanelDataFile);
			this.panelExClientArea.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelExClientArea.Location = new System.Drawing.Point(0, 0);
			this.panelExClientArea.Name = "panelExClientArea";
			this.panelExClientArea.Size = new System.Drawing.Size(456, 445);
			// 
			// 
			// 
			this.panelExClientArea.Style.Alignment = System.Drawing.StringAlignment.Center;
			this.panelExClientArea.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
			this.panelExClientArea.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
			this.panelExClientArea.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
			this.panelExClientArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.panelExClientArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.panelExClientArea.Style.GradientAngle = 90;
			this.panelExClientArea.TabIndex = 0;
			this.panelExClientArea.Text = "panelEx1";
			// 
			// buttonCancel
			// 
			this.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Location = new System.Drawing.Point(288, 410);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(75, 23);
			this.buttonCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonCancel.TabIndex = 31;
			this.buttonCancel.Text = "Abbrechen";
			// 
			// buttonOK
			// 
			this.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
			this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonOK.Location = new System.Drawing.Point(369, 410);
			this.buttonOK.Name = "buttonOK";
			this.buttonOK.Size = new System.Drawing.Size(75, 23);
			this.buttonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonOK.TabIndex = 30;
			this.buttonOK.Text = "OK";
			this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
			// 
			// groupPanelFileNameGeneration
			// 
			this.groupPanelFileNameGeneration.CanvasColor = System.Drawing.SystemColors.Control;
			this.groupPanelFileNameGeneration.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
			this.groupPanelFileNameGeneration.Controls.Add(this.integerInputAutoCounterLength);
			this.groupPanelFileNameGeneration.Controls.Add(this.checkBoxGenerateFileNames);
			this.groupPanelFileNameGeneration.Controls.Add(this.textBoxGeneratedFileName);
			this.groupPanelFileNameGeneration.Controls.Add(this.checkedListBoxDataFields);
			this.groupPanelFileNameGeneration.Controls.Add(this.labelDataFields);
			this.groupPanelFileNameGeneration.Controls.Add(this.labelCounterFormat);
			this.groupPanelFileNameGeneration.Controls.Add(this.labelCounterStartValue);
			this.groupPanelFileNameGeneration.Controls.Add(this.integerInputAutoCounterStart);
			this.groupPanelFileNameGeneration.Controls.Add(this.labelSuffix);
			this.groupPanelFileNameGeneration.Controls.Add(this.textBoxSuffix);
			this.groupPanelFileNameGeneration.Controls.Add(this.labelPrefix);
			this.groupPanelFileNameGeneration.Controls.Add(this.textBoxPrefix);
			this.groupPanelFileNameGeneration.Controls.Add(this.labelFileNameSeparator);
			this.groupPanelFileNameGeneration.Controls.Add(this.comboBoxFileNameSeparator);
			this.groupPanelFileNameGeneration.Location = new System.Drawing.Point(12, 195);
			this.groupPanelFileNameGeneration.Name = "groupPanelFileNameGeneration";
			this.groupPanelFileNameGeneration.Size = new System.Drawing.Size(432, 203);
			// 
			// 
			// 
			this.groupPanelFileNameGeneration.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
			this.groupPanelFileNameGeneration.Style.BackColorGradientAngle = 90;
			this.groupPanelFileNameGeneration.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
			this.groupPanelFileNameGeneration.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelFileNameGeneration.Style.BorderBottomWidth = 1;
			this.groupPanelFileNameGeneration.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.groupPanelFileNameGeneration.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelFileNameGeneration.Style.BorderLeftWidth = 1;
			this.groupPanelFileNameGeneration.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelFileNameGeneration.Style.BorderRightWidth = 1;
			this.groupPanelFileNameGeneration.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelFileNameGeneration.Style.BorderTopWidth = 1;
			this.groupPanelFileNameGeneration.Style.CornerDiameter = 4;
			this.groupPanelFileNameGeneration.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
			this.groupPanelFileNameGeneration.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
			this.groupPanelFileNameGeneration.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.groupPanelFileNameGeneration.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
			this.groupPanelFileNameGeneration.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.groupPanelFileNameGeneration.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.groupPanelFileNameGeneration.TabIndex = 2;
			this.groupPanelFileNameGeneration.Text = "Dateinamen-Generierung";
			// 
			// integerInputAutoCounterLength
			// 
			// 
			// 
			// 
			this.integerInputAutoCounterLength.BackgroundStyle.Class = "DateTimeInputBackground";
			this.integerInputAutoCounterLength.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// 
			// 
			this.integerInputAutoCounterLength.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
			this.integerInputAutoCounterLength.Location = new System.Drawing.Point(359, 133);
			this.integerInputAutoCounterLength.MaxValue = 9;
			this.integerInputAutoCounterLength.MinValue = 3;
			this.integerInputAutoCounterLength.Name = "integerInputAutoCounterLength";
			this.integerInputAutoCounterLength.ShowUpDown = true;
			this.integerInputAutoCounterLength.Size = new System.Drawing.Size(50, 20);
			this.integerInputAutoCounterLength.TabIndex = 26;
			this.integerInputAutoCounterLength.Value = 3;
			this.integerInputAutoCounterLength.ValueChanged += new System.EventHandler(this.integerInputAutoCounterLength_ValueChanged);
			// 
			// checkBoxGenerateFileNames
			// 
			this.checkBoxGenerateFileNames.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.checkBoxGenerateFileNames.Location = new System.Drawing.Point(17, 159);
			this.checkBoxGenerateFileNames.Name = "checkBoxGenerateFileNames";
			this.checkBoxGenerateFileNames.Size = new System.Drawing.Size(137, 20);
			this.checkBoxGenerateFileNames.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.checkBoxGenerateFileNames.TabIndex = 27;
			this.checkBoxGenerateFileNames.Text = "Dateiname generieren";
			this.checkBoxGenerateFileNames.CheckedChanged += new System.EventHandler(this.checkBoxGenerateFileNames_CheckedChanged);
			// 
			// textBoxGeneratedFileName
			// 
			// 
			// 
			// 
			this.textBoxGeneratedFileName.Border.Class = "TextBoxBorder";
			this.textBoxGeneratedFileName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.textBoxGeneratedFileName.Location = new System.Drawing.Point(160, 159);
			this.textBoxGeneratedFileName.Name = "textBoxGeneratedFileName";
			this.textBoxGeneratedFileName.ReadOnly = true;
			this.textBoxGeneratedFileName.Size = new System.Drawing.Size(249, 20);
			this.textBoxGeneratedFileName.TabIndex = 28;
			this.textBoxGeneratedFileName.TabStop = false;
			// 
			// checkedListBoxDataFields
			// 
			this.checkedListBoxDataFields.CheckOnClick = true;
			this.checkedListBoxDataFields.FormattingEnabled = true;
			this.checkedListBoxDataFields.Location = new System.Drawing.Point(17, 29);
			this.checkedListBoxDataFields.Name = "checkedListBoxDataFields";
			this.checkedListBoxDataFields.Size = new System.Drawing.Size(130, 124);
			this.checkedListBoxDataFields.TabIndex = 21;
			this.checkedListBoxDataFields.ItemCheck += new System.Windows.Forms.ItemCheckEventHandler(this.checkedListBoxDataFields_ItemCheck);
			this.checkedListBoxDataFields.SelectedIndexChanged += new System.EventHandler(this.checkedListBoxDataFields_SelectedIndexChanged);
			// 
			// labelDataFields
			// 
			this.labelDataFields.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelDataFields.Location = new System.Drawing.Point(13, 3);
			this.labelDataFields.Name = "labelDataFields";
			this.labelDataFields.Size = new System.Drawing.Size(134, 20);
			this.labelDataFields.TabIndex = 11;
			this.labelDataFields.Text = "Datenfelder";
			this.labelDataFields.TextAlignment = System.Drawing.StringAlignment.Center;
			// 
			// labelCounterFormat
			// 
			this.labelCounterFormat.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelCounterFormat.Location = new System.Drawing.Point(160, 133);
			this.labelCounterFormat.Name = "labelCounterFormat";
			this.labelCounterFormat.Size = new System.Drawing.Size(198, 20);
			this.labelCounterFormat.TabIndex = 9;
			this.labelCounterFormat.Text = "Stellenzahl für autom. Zähler";
			// 
			// labelCounterStartValue
			// 
			this.labelCounterStartValue.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelCounterStartValue.Location = new System.Drawing.Point(160, 107);
			this.labelCounterStartValue.Name = "labelCounterStartValue";
			this.labelCounterStartValue.Size = new System.Drawing.Size(198, 20);
			this.labelCounterStartValue.TabIndex = 7;
			this.labelCounterStartValue.Text = "Startwert für autom. Zähler";
			// 
			// integerInputAutoCounterStart
			// 
			// 
			// 
			// 
			this.integerInputAutoCounterStart.BackgroundStyle.Class = "DateTimeInputBackground";
			this.integerInputAutoCounterStart.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// 
			// 
			this.integerInputAutoCounterStart.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
			this.integerInputAutoCounterStart.Location = new System.Drawing.Point(359, 107);
			this.integerInputAutoCounterStart.MinValue = 1;
			this.integerInputAutoCounterStart.Name = "integerInputAutoCounterStart";
			this.integerInputAutoCounterStart.ShowUpDown = true;
			this.integerInputAutoCounterStart.Size = new System.Drawing.Size(50, 20);
			this.integerInputAutoCounterStart.TabIndex = 25;
			this.integerInputAutoCounterStart.Value = 1;
			this.integerInputAutoCounterStart.ValueChanged += new System.EventHandler(this.integerInputAutoCounterStart_ValueChanged);
			// 
			// labelSuffix
			// 
			this.labelSuffix.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelSuffix.Location = new System.Drawing.Point(160, 81);
			this.labelSuffix.Name = "labelSuffix";
			this.labelSuffix.Size = new System.Drawing.Size(142, 20);
			this.labelSuffix.TabIndex = 5;
			this.labelSuffix.Text = "Suffix";
			// 
			// textBoxSuffix
			// 
			// 
			// 
			// 
			this.textBoxSuffix.Border.Class = "TextBoxBorder";
			this.textBoxSuffix.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.textBoxSuffix.Location = new System.Drawing.Point(303, 81);
			this.textBoxSuffix.Name = "textBoxSuffix";
			this.textBoxSuffix.Size = new System.Drawing.Size(106, 20);
			this.textBoxSuffix.TabIndex = 24;
			this.superValidator1.SetValidator1(this.textBoxSuffix, this.customValidatorSuffix);
			this.textBoxSuffix.TextChanged += new System.EventHandler(this.textBoxSuffix_TextChanged);
			// 
			// labelPrefix
			// 
			this.labelPrefix.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelPrefix.Location = new System.Drawing.Point(160, 55);
			this.labelPrefix.Name = "labelPrefix";
			this.labelPrefix.Size = new System.Drawing.Size(142, 20);
			this.labelPrefix.TabIndex = 3;
			this.labelPrefix.Text = "Präfix";
			// 
			// textBoxPrefix
			// 
			// 
			// 
			// 
			this.textBoxPrefix.Border.Class = "TextBoxBorder";
			this.textBoxPrefix.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.textBoxPrefix.Location = new System.Drawing.Point(303, 55);
			this.textBoxPrefix.Name = "textBoxPrefix";
			this.textBoxPrefix.Size = new System.Drawing.Size(106, 20);
			this.textBoxPrefix.TabIndex = 23;
			this.superValidator1.SetValidator1(this.textBoxPrefix, this.customValidatorPrefix);
			this.textBoxPrefix.TextChanged += new System.EventHandler(this.textBoxPrefix_TextChanged);
			// 
			// labelFileNameSeparator
			// 
			this.labelFileNameSeparator.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelFileNameSeparator.Location = new System.Drawing.Point(160, 29);
			this.labelFileNameSeparator.Name = "labelFileNameSeparator";
			this.labelFileNameSeparator.Size = new System.Drawing.Size(197, 20);
			this.labelFileNameSeparator.TabIndex = 1;
			this.labelFileNameSeparator.Text = "Trennzeichen im Dateinamen";
			// 
			// comboBoxFileNameSeparator
			// 
			this.comboBoxFileNameSeparator.DisplayMember = "Text";
			this.comboBoxFileNameSeparator.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
			this.comboBoxFileNameSeparator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxFileNameSeparator.FormattingEnabled = true;
			this.comboBoxFileNameSeparator.ItemHeight = 14;
			this.comboBoxFileNameSeparator.Location = new System.Drawing.Point(359, 29);
			this.comboBoxFileNameSeparator.Name = "comboBoxFileNameSeparator";
			this.comboBoxFileNameSeparator.Size = new System.Drawing.Size(50, 20);
			this.comboBoxFileNameSeparator.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.comboBoxFileNameSeparator.TabIndex = 22;
			this.comboBoxFileNameSeparator.SelectedIndexChanged += new System.EventHandler(this.comboBoxSeparatorFileName_SelectedIndexChanged);
			// 
			// groupPanelDataFile
			// 
			this.groupPanelDataFile.CanvasColor = System.Drawing.SystemColors.Control;
			this.groupPanelDataFile.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
			this.groupPanelDataFile.Controls.Add(this.labelX1);
			this.groupPanelDataFile.Controls.Add(this.labelDataSeparator);
			this.groupPanelDataFile.Controls.Add(this.comboBoxDataSeparator);
			this.groupPanelDataFile.Controls.Add(this.textBoxDataFileName);
			this.groupPanelDataFile.Controls.Add(this.labelDataFileName);
			this.groupPanelDataFile.Controls.Add(this.comboBoxSeparateDataFileFormat);
			this.groupPanelDataFile.Controls.Add(this.checkBoxSeparateDataFiles);
			this.groupPanelDataFile.Controls.Add(this.labelDataFileFormat);
			this.groupPanelDataFile.Controls.Add(this.comboBoxDataFileFormat);
			this.groupPanelDataFile.Controls.Add(this.labelTargetDirectory);
			this.groupPanelDataFile.Controls.Add(this.buttonDataDirectory);
			this.groupPanelDataFile.Controls.Add(this.textBoxDataDirectory);
			this.groupPanelDataFile.Location = new System.Drawing.Point(12, 12);
			this.groupPanelDataFile.Name = "groupPanelDataFile";
			this.groupPanelDataFile.Size = new System.Drawing.Size(432, 177);
			// 
			// 
			// 
			this.groupPanelDataFile.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
			this.groupPanelDataFile.Style.BackColorGradientAngle = 90;
			this.groupPanelDataFile.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
			this.groupPanelDataFile.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelDataFile.Style.BorderBottomWidth = 1;
			this.groupPanelDataFile.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.groupPanelDataFile.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelDataFile.Style.BorderLeftWidth = 1;
			this.groupPanelDataFile.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelDataFile.Style.BorderRightWidth = 1;
			this.groupPanelDataFile.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanelDataFile.Style.BorderTopWidth = 1;
			this.groupPanelDataFile.Style.CornerDiameter = 4;
			this.groupPanelDataFile.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
			this.groupPanelDataFile.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
			this.groupPanelDataFile.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.groupPanelDataFile.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
			this.groupPanelDataFile.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.groupPanelDataFile.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.groupPanelDataFile.TabIndex = 1;
			this.groupPanelDataFile.Text = "Erfassungs-Datei";
			// 
			// labelX1
			// 
			this.labelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelX1.Font = new System.Drawing.Font("Segoe Print", 18F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Italic | System.Drawing.FontStyle.Underline))), System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.labelX1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.labelX1.Location = new System.Drawing.Point(13, 66);
			this.labelX1.Name = "labelX1";
			this.labelX1.Size = new System.Drawing.Size(130, 61);
			this.labelX1.TabIndex = 16;
			this.labelX1.Text = "index !";
			this.labelX1.TextAlignment = System.Drawing.StringAlignment.Center;
			// 
			// labelDataSeparator
			// 
			this.labelDataSeparator.BackColor = System.Drawing.Color.Transparent;
			this.labelDataSeparator.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
			this.labelDataSeparator.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelDataSeparator.Location = new System.Drawing.Point(160, 107);
			this.labelDataSeparator.Name = "labelDataSeparator";
			this.labelDataSeparator.Size = new System.Drawing.Size(193, 20);
			this.labelDataSeparator.TabIndex = 15;
			this.labelDataSeparator.Text = "Trennzeichen zwischen Daten";
			// 
			// comboBoxDataSeparator
			// 
			this.comboBoxDataSeparator.DisplayMember = "Text";
			this.comboBoxDataSeparator.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
			this.comboBoxDataSeparator.FormattingEnabled = true;
			this.comboBoxDataSeparator.ItemHeight = 14;
			this.comboBoxDataSeparator.Location = new System.Drawing.Point(359, 107);
			this.comboBoxDataSeparator.Name = "comboBoxDataSeparator";
			this.comboBoxDataSeparator.Size = new System.Drawing.Size(50, 20);
			this.comboBoxDataSeparator.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.comboBoxDataSeparator.TabIndex = 15;
			// 
			// textBoxDataFileName
			// 
			// 
			// 
			// 
			this.textBoxDataFileName.Border.Class = "TextBoxBorder";
			this.textBoxDataFileName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.textBoxDataFileName.Location = new System.Drawing.Point(303, 55);
			this.textBoxDataFileName.Name = "textBoxDataFileName";
			this.textBoxDataFileName.Size = new System.Drawing.Size(106, 20);
			this.textBoxDataFileName.TabIndex = 13;
			this.superValidator1.SetValidator1(this.textBoxDataFileName, this.customValidatorDataFileName);
			// 
			// labelDataFileName
			// 
			this.labelDataFileName.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelDataFileName.Location = new System.Drawing.Point(160, 55);
			this.labelDataFileName.Name = "labelDataFileName";
			this.labelDataFileName.Size = new System.Drawing.Size(137, 20);
			this.labelDataFileName.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.labelDataFileName.TabIndex = 12;
			this.labelDataFileName.Text = "Dateiname";
			// 
			// comboBoxSeparateDataFileFormat
			// 
			this.comboBoxSeparateDataFileFormat.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
			this.comboBoxSeparateDataFileFormat.FormattingEnabled = true;
			this.comboBoxSeparateDataFileFormat.ItemHeight = 14;
			this.comboBoxSeparateDataFileFormat.Items.AddRange(new object[] {
            this.ciTXT});
			this.comboBoxSeparateDataFileFormat.Location = new System.Drawing.Point(358, 133);
			this.comboBoxSeparateDataFileFormat.Name = "comboBoxSeparateDataFileFormat";
			this.comboBoxSeparateDataFileFormat.Size = new System.Drawing.Size(51, 20);
			this.comboBoxSeparateDataFileFormat.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.comboBoxSeparateDataFileFormat.TabIndex = 17;
			// 
			// ciTXT
			// 
			this.ciTXT.Text = "txt";
			// 
			// checkBoxSeparateDataFiles
			// 
			this.checkBoxSeparateDataFiles.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.checkBoxSeparateDataFiles.Location = new System.Drawing.Point(160, 133);
			this.checkBoxSeparateDataFiles.Name = "checkBoxSeparateDataFiles";
			this.checkBoxSeparateDataFiles.Size = new System.Drawing.Size(193, 20);
			this.checkBoxSeparateDataFiles.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.checkBoxSeparateDataFiles.TabIndex = 16;
			this.checkBoxSeparateDataFiles.Text = "Separate Dateien anlegen";
			this.checkBoxSeparateDataFiles.CheckedChanged += new System.EventHandler(this.checkBoxSeparateDataFiles_CheckedChanged);
			// 
			// labelDataFileFormat
			// 
			this.labelDataFileFormat.BackColor = System.Drawing.Color.Transparent;
			this.labelDataFileFormat.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
			this.labelDataFileFormat.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelDataFileFormat.Location = new System.Drawing.Point(160, 81);
			this.labelDataFileFormat.Name = "labelDataFileFormat";
			this.labelDataFileFormat.Size = new System.Drawing.Size(193, 20);
			this.labelDataFileFormat.TabIndex = 8;
			this.labelDataFileFormat.Text = "Dateiformat";
			// 
			// comboBoxDataFileFormat
			// 
			this.comboBoxDataFileFormat.DisplayMember = "Text";
			this.comboBoxDataFileFormat.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
			this.comboBoxDataFileFormat.FormattingEnabled = true;
			this.comboBoxDataFileFormat.ItemHeight = 14;
			this.comboBoxDataFileFormat.Location = new System.Drawing.Point(359, 81);
			this.comboBoxDataFileFormat.Name = "comboBoxDataFileFormat";
			this.comboBoxDataFileFormat.Size = new System.Drawing.Size(50, 20);
			this.comboBoxDataFileFormat.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.comboBoxDataFileFormat.TabIndex = 14;
			// 
			// labelTargetDirectory
			// 
			this.labelTargetDirectory.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelTargetDirectory.Location = new System.Drawing.Point(13, 3);
			this.labelTargetDirectory.Name = "labelTargetDirectory";
			this.labelTargetDirectory.Size = new System.Drawing.Size(344, 20);
			this.labelTargetDirectory.TabIndex = 5;
			this.labelTargetDirectory.Text = "Ziel-Verzeichnis";
			// 
			// buttonDataDirectory
			// 
			this.buttonDataDirectory.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonDataDirectory.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
			this.buttonDataDirectory.Location = new System.Drawing.Point(359, 29);
			this.buttonDataDirectory.Name = "buttonDataDirectory";
			this.buttonDataDirectory.Size = new System.Drawing.Size(50, 20);
			this.buttonDataDirectory.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonDataDirectory.TabIndex = 12;
			this.buttonDataDirectory.Text = "...";
			this.buttonDataDirectory.Click += new System.EventHandler(this.buttonDataDirectory_Click);
			// 
			// textBoxDataDirectory
			// 
			// 
			// 
			// 
			this.textBoxDataDirectory.Border.Class = "TextBoxBorder";
			this.textBoxDataDirectory.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.textBoxDataDirectory.Location = new System.Drawing.Point(17, 29);
			this.textBoxDataDirectory.Name = "textBoxDataDirectory";
			this.textBoxDataDirectory.Size = new System.Drawing.Size(336, 20);
			this.textBoxDataDirectory.TabIndex = 11;
			this.superValidator1.SetValidator1(this.textBoxDataDirectory, this.customValidatorDataDirectory);
			// 
			// superValidator1
			// 
			this.superValidator1.ContainerControl = this;
			this.superValidator1.ErrorProvider = this.errorProvider1;
			this.superValidator1.Highlighter = this.highlighter1;
			this.superValidator1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
			// 
			// customValidatorSuffix
			// 
			this.customValidatorSuffix.ErrorMessage = "Your error message here.";
			this.customValidatorSuffix.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red;
			this.customValidatorSuffix.ValidateValue += new DevComponents.DotNetBar.Validator.ValidateValueEventHandler(this.customValidatorSuffix_ValidateValue);
			// 
			// customValidatorPrefix
			// 
			this.customValidatorPrefix.ErrorMessage = "Your error message here.";
			this.customValidatorPrefix.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red;
			this.customValidatorPrefix.ValidateValue += new DevComponents.DotNetBar.Validator.ValidateValueEventHandler(this.customValidatorPrefix_ValidateValue);
			// 
			// customValidatorDataFileName
			// 
			this.customValidatorDataFileName.ErrorMessage = "Your error message here.";
			this.customValidatorDataFileName.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red;
			this.customValidatorDataFileName.ValidateValue += new DevComponents.DotNetBar.Validator.ValidateValueEventHandler(this.customValidatorDataFileName_ValidateValue);
			// 
			// customValidatorDataDirectory
			// 
			this.customValidatorDataDirectory.ErrorMessage = "Your error message here.";
			this.customValidatorDataDirectory.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red;
			this.customValidatorDataDirectory.ValidateValue += new DevComponents.DotNetBar.Validator.ValidateValueEventHandler(this.customValidatorDataDirectory_ValidateValue);
			// 
			// errorProvider1
			// 
			this.errorProvider1.ContainerControl = this;
			this.errorProvider1.Icon = ((System.Drawing.Icon)(resources.GetObject("errorProvider1.Icon")));
			// 
			// highlighter1
			// 
			this.highlighter1.ContainerControl = this;
			this.highlighter1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
			// 
			// FrmConfigDataEntryFiles
			// 
			this.AcceptButton = this.buttonOK;
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(456, 445);
			this.Controls.Add(this.panelExClientArea);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FrmConfigDataEntryFiles";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "FrmConfigDataEntryFiles";
			this.panelExClientArea.ResumeLayout(false);
			this.groupPanelFileNameGeneration.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.integerInputAutoCounterLength)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.integerInputAutoCounterStart)).EndInit();
			this.groupPanelDataFile.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion

		private DevComponents.DotNetBar.PanelEx panelExClientArea;
		private DevComponents.DotNetBar.Controls.GroupPanel groupPanelDataFile;
		private DevComponents.DotNetBar.ButtonX buttonCancel;
		private DevComponents.DotNetBar.ButtonX buttonOK;
		private DevComponents.DotNetBar.Controls.GroupPanel groupPanelFileNameGeneration;
		private DevComponents.DotNetBar.Controls.ComboBoxEx comboBoxFileNameSeparator;
		private DevComponents.DotNetBar.LabelX labelFileNameSeparator;
		private DevComponents.DotNetBar.ButtonX buttonDataDirectory;
		private DevComponents.DotNetBar.Controls.TextBoxX textBoxDataDirectory;
		private DevComponents.DotNetBar.LabelX labelTargetDirectory;
		private DevComponents.DotNetBar.LabelX labelDataFileFormat;
		private DevComponents.DotNetBar.Controls.ComboBoxEx comboBoxDataFileFormat;
		private DevComponents.DotNetBar.Controls.ComboBoxEx comboBoxSeparateDataFileFormat;
		private DevComponents.Editors.ComboItem ciTXT;
		private DevComponents.DotNetBar.Controls.CheckBoxX checkBoxSeparateDataFiles;
		private DevComponents.DotNetBar.Controls.TextBoxX textBoxDataFileName;
		private DevComponents.DotNetBar.LabelX labelDataFileName;
		private DevComponents.DotNetBar.LabelX labelDataSeparator;
		private DevComponents.DotNetBar.Controls.ComboBoxEx comboBoxDataSeparator;
		private DevComponents.Editors.IntegerInput integerInputAutoCounterStart;
		private DevComponents.DotNetBar.LabelX labelSuffix;
		private DevComponents.DotNetBar.Controls.TextBoxX textBoxSuffix;
		private DevComponents.DotNetBar.LabelX labelPrefix;
		private DevComponents.DotNetBar.Controls.TextBoxX textBoxPrefix;
		private DevComponents.DotNetBar.LabelX labelCounterFormat;
		private DevComponents.DotNetBar.LabelX labelCounterStartValue;
		private DevComponents.DotNetBar.Validator.SuperValidator superValidator1;
		private System.Windows.Forms.ErrorProvider errorProvider1;
		private DevComponents.DotNetBar.Validator.Highlighter highlighter1;
		private DevComponents.DotNetBar.Validator.CustomValidator customValidatorDataDirectory;
		private System.Windows.Forms.FolderBrowserDialog folderBrowserDialog;
		private DevComponents.DotNetBar.Validator.CustomValidator customValidatorDataFileName;
		private DevComponents.DotNetBar.Validator.CustomValidator customValidatorSuffix;
		private DevComponents.DotNetBar.Validator.CustomValidator customValidatorPrefix;
		private DevComponents.DotNetBar.LabelX labelDataFields;
		private System.Windows.Forms.CheckedListBox checkedListBoxDataFields;
		private DevComponents.DotNetBar.Controls.TextBoxX textBoxGeneratedFileName;
		private DevComponents.DotNetBar.Controls.CheckBoxX checkBoxGenerateFileNames;
		private DevComponents.Editors.IntegerInput integerInputAutoCounterLength;
		private DevComponents.DotNetBar.LabelX labelX1;
	}
}
