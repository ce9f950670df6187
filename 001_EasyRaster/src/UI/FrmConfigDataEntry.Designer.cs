namespace EasyRaster.UI
{
    partial class FrmConfigDataEntry
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmConfigDataEntry));
            this.panelEx1 = new DevComponents.DotNetBar.PanelEx();
            this.groupPanelDataFields = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.lbxDataFields = new System.Windows.Forms.ListBox();
            this.integerInputFieldNo = new DevComponents.Editors.IntegerInput();
            this.integerInputMaxLength = new DevComponents.Editors.IntegerInput();
            this.integerInputMinLength = new DevComponents.Editors.IntegerInput();
            this.labelX9 = new DevComponents.DotNetBar.LabelX();
            this.labelX7 = new DevComponents.DotNetBar.LabelX();
            this.textBoxDefaultData = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.btnAutoWerte = new DevComponents.DotNetBar.ButtonX();
            this.cboAutoEingabe = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.btnOK = new DevComponents.DotNetBar.ButtonX();
            this.btnCancel = new DevComponents.DotNetBar.ButtonX();
            this.btnKonfigZoom = new DevComponents.DotNetBar.ButtonX();
            this.cboSystemvariable = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.cboSFZoom = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.cboMussfeld = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.ciJa = new DevComponents.Editors.ComboItem();
            this.ciNein = new DevComponents.Editors.ComboItem();
            this.txtBezeichnung = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelX10 = new DevComponents.DotNetBar.LabelX();
            this.labelX8 = new DevComponents.DotNetBar.LabelX();
            this.labelX6 = new DevComponents.DotNetBar.LabelX();
            this.labelX5 = new DevComponents.DotNetBar.LabelX();
            this.labelX4 = new DevComponents.DotNetBar.LabelX();
            this.labelX3 = new DevComponents.DotNetBar.LabelX();
            this.labelX2 = new DevComponents.DotNetBar.LabelX();
            this.btnDats = new DevComponents.DotNetBar.ButtonX();
            this.btnRename = new DevComponents.DotNetBar.ButtonX();
            this.btnWeg = new DevComponents.DotNetBar.ButtonX();
            this.btnNeu = new DevComponents.DotNetBar.ButtonX();
            this.btnUp = new DevComponents.DotNetBar.ButtonX();
            this.btnDown = new DevComponents.DotNetBar.ButtonX();
            this.superValidator1 = new DevComponents.DotNetBar.Validator.SuperValidator();
            this.rangeValidatorFieldNo = new DevComponents.DotNetBar.Validator.RangeValidator();
            this.rangeValidatorMaxLength = new DevComponents.DotNetBar.Validator.RangeValidator();
            this.rangeValidatorMinLength = new DevComponents.DotNetBar.Validator.RangeValidator();
            this.customValidatorDefaultData = new DevComponents.DotNetBar.Validator.CustomValidator();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.highlighter1 = new DevComponents.DotNetBar.Validator.Highlighter();
            this.panelEx1.SuspendLayout();
            this.groupPanelDataFields.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.integerInputFieldNo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.integerInputMaxLength)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.integerInputMinLength)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // panelEx1
            // 
            this.panelEx1.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.panelEx1.Controls.Add(this.groupPanelDataFields);
            this.panelEx1.Controls.Add(this.integerInputFieldNo);
            this.panelEx1.Controls.Add(this.integerInputMaxLength);
            this.panelEx1.Controls.Add(this.integerInputMinLength);
            this.panelEx1.Controls.Add(this.labelX9);
            this.panelEx1.Controls.Add(this.labelX7);
            this.panelEx1.Controls.Add(this.textBoxDefaultData);
            this.panelEx1.Controls.Add(this.btnAutoWerte);
            this.panelEx1.Controls.Add(this.cboAutoEingabe);
            this.panelEx1.Controls.Add(this.btnOK);
            this.panelEx1.Controls.Add(this.btnCancel);
            this.panelEx1.Controls.Add(this.btnKonfigZoom);
            this.panelEx1.Controls.Add(this.cboSystemvariable);
            this.panelEx1.Controls.Add(this.cboSFZoom);
            this.panelEx1.Controls.Add(this.cboMussfeld);
            this.panelEx1.Controls.Add(this.txtBezeichnung);
            this.panelEx1.Controls.Add(this.labelX10);
            this.panelEx1.Controls.Add(this.labelX8);
            this.panelEx1.Controls.Add(this.labelX6);
            this.panelEx1.Controls.Add(this.labelX5);
            this.panelEx1.Controls.Add(this.labelX4);
            this.panelEx1.Controls.Add(this.labelX3);
            this.panelEx1.Controls.Add(this.labelX2);
            this.panelEx1.Controls.Add(this.btnDats);
            this.panelEx1.Controls.Add(this.btnRename);
            this.panelEx1.Controls.Add(this.btnWeg);
            this.panelEx1.Controls.Add(this.btnNeu);
            this.panelEx1.Controls.Add(this.btnUp);
            this.panelEx1.Controls.Add(this.btnDown);
            this.panelEx1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelEx1.Location = new System.Drawing.Point(0, 0);
            this.panelEx1.Name = "panelEx1";
            this.panelEx1.Size = new System.Drawing.Size(600, 335);
            this.panelEx1.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.panelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.panelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.panelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.panelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.panelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.panelEx1.Style.GradientAngle = 90;
            this.panelEx1.TabIndex = 0;
            // 
            // groupPanelDataFields
            // 
            this.groupPanelDataFields.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelDataFields.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelDataFields.Controls.Add(this.lbxDataFields);
            this.groupPanelDataFields.Location = new System.Drawing.Point(18, 12);
            this.groupPanelDataFields.Name = "groupPanelDataFields";
            this.groupPanelDataFields.Size = new System.Drawing.Size(173, 253);
            this.groupPanelDataFields.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelDataFields.Style.BackColorGradientAngle = 90;
            this.groupPanelDataFields.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelDataFields.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelDataFields.Style.BorderBottomWidth = 1;
            this.groupPanelDataFields.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelDataFields.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelDataFields.Style.BorderLeftWidth = 1;
            this.groupPanelDataFields.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelDataFields.Style.BorderRightWidth = 1;
            this.groupPanelDataFields.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelDataFields.Style.BorderTopWidth = 1;
            this.groupPanelDataFields.Style.CornerDiameter = 4;
            this.groupPanelDataFields.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelDataFields.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelDataFields.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelDataFields.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelDataFields.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelDataFields.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelDataFields.TabIndex = 1;
            this.groupPanelDataFields.Text = "Datenfelder";
            // 
            // lbxDataFields
            // 
            this.lbxDataFields.FormattingEnabled = true;
            this.lbxDataFields.Location = new System.Drawing.Point(12, 10);
            this.lbxDataFields.Name = "lbxDataFields";
            this.lbxDataFields.Size = new System.Drawing.Size(143, 212);
            this.lbxDataFields.TabIndex = 11;
            this.lbxDataFields.SelectedIndexChanged += new System.EventHandler(this.lbxAttribute_SelectedIndexChanged);
            // 
            // integerInputFieldNo
            // 
            this.integerInputFieldNo.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                | System.Windows.Forms.AnchorStyles.Right)));
            this.integerInputFieldNo.BackgroundStyle.Class = "DateTimeInputBackground";
            this.integerInputFieldNo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.integerInputFieldNo.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.integerInputFieldNo.Location = new System.Drawing.Point(511, 141);
            this.integerInputFieldNo.Name = "integerInputFieldNo";
            this.integerInputFieldNo.Size = new System.Drawing.Size(70, 20);
            this.integerInputFieldNo.TabIndex = 34;
            this.superValidator1.SetValidator1(this.integerInputFieldNo, this.rangeValidatorFieldNo);
            this.integerInputFieldNo.Validated += new System.EventHandler(this.integerInputFieldNo_Validated);
            // 
            // integerInputMaxLength
            // 
            this.integerInputMaxLength.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                | System.Windows.Forms.AnchorStyles.Right)));
            this.integerInputMaxLength.BackgroundStyle.Class = "DateTimeInputBackground";
            this.integerInputMaxLength.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.integerInputMaxLength.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.integerInputMaxLength.Location = new System.Drawing.Point(511, 89);
            this.integerInputMaxLength.Name = "integerInputMaxLength";
            this.integerInputMaxLength.Size = new System.Drawing.Size(70, 20);
            this.integerInputMaxLength.TabIndex = 32;
            this.superValidator1.SetValidator1(this.integerInputMaxLength, this.rangeValidatorMaxLength);
            this.integerInputMaxLength.Validated += new System.EventHandler(this.integerInputMaxLength_Validated);
            // 
            // integerInputMinLength
            // 
            this.integerInputMinLength.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                | System.Windows.Forms.AnchorStyles.Right)));
            this.integerInputMinLength.AutoOverwrite = true;
            this.integerInputMinLength.BackgroundStyle.Class = "DateTimeInputBackground";
            this.integerInputMinLength.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.integerInputMinLength.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.integerInputMinLength.Location = new System.Drawing.Point(511, 63);
            this.integerInputMinLength.Name = "integerInputMinLength";
            this.integerInputMinLength.Size = new System.Drawing.Size(70, 20);
            this.integerInputMinLength.TabIndex = 31;
            this.superValidator1.SetValidator1(this.integerInputMinLength, this.rangeValidatorMinLength);
            this.integerInputMinLength.Validated += new System.EventHandler(this.integerInputMinLength_Validated);
            // 
            // labelX9
            // 
            this.labelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX9.Location = new System.Drawing.Point(273, 245);
            this.labelX9.Name = "labelX9";
            this.labelX9.Size = new System.Drawing.Size(162, 20);
            this.labelX9.TabIndex = 0;
            this.labelX9.Text = "Schriftfeld-Zoom";
            // 
            // labelX7
            // 
            this.labelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX7.Location = new System.Drawing.Point(273, 219);
            this.labelX7.Name = "labelX7";
            this.labelX7.Size = new System.Drawing.Size(162, 20);
            this.labelX7.TabIndex = 0;
            this.labelX7.Text = "Auto-Vervollständigung";
            // 
            // textBoxDefaultData
            // 
            this.textBoxDefaultData.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxDefaultData.Border.Class = "TextBoxBorder";
            this.textBoxDefaultData.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxDefaultData.Location = new System.Drawing.Point(441, 167);
            this.textBoxDefaultData.Name = "textBoxDefaultData";
            this.textBoxDefaultData.Size = new System.Drawing.Size(140, 20);
            this.textBoxDefaultData.TabIndex = 35;
            this.superValidator1.SetValidator1(this.textBoxDefaultData, this.customValidatorDefaultData);
            this.textBoxDefaultData.Validated += new System.EventHandler(this.textBoxDefaultData_Validated);
            // 
            // btnAutoWerte
            // 
            this.btnAutoWerte.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnAutoWerte.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnAutoWerte.Location = new System.Drawing.Point(443, 219);
            this.btnAutoWerte.Name = "btnAutoWerte";
            this.btnAutoWerte.Size = new System.Drawing.Size(29, 20);
            this.btnAutoWerte.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnAutoWerte.TabIndex = 38;
            this.btnAutoWerte.Text = "...";
            this.btnAutoWerte.Tooltip = "Auto-Vervollständigung bearbeiten";
            this.btnAutoWerte.Click += new System.EventHandler(this.btnAutoWerte_Click);
            // 
            // cboAutoEingabe
            // 
            this.cboAutoEingabe.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                | System.Windows.Forms.AnchorStyles.Right)));
            this.cboAutoEingabe.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.cboAutoEingabe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboAutoEingabe.FormattingEnabled = true;
            this.cboAutoEingabe.ItemHeight = 14;
            this.cboAutoEingabe.Location = new System.Drawing.Point(506, 219);
            this.cboAutoEingabe.Name = "cboAutoEingabe";
            this.cboAutoEingabe.Size = new System.Drawing.Size(75, 20);
            this.cboAutoEingabe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cboAutoEingabe.TabIndex = 37;
            this.cboAutoEingabe.SelectedIndexChanged += new System.EventHandler(this.cboAutoEingabe_SelectedIndexChanged);
            // 
            // btnOK
            // 
            this.btnOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.btnOK.Location = new System.Drawing.Point(513, 300);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnOK.TabIndex = 50;
            this.btnOK.Text = "&OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(434, 300);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(73, 23);
            this.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnCancel.TabIndex = 51;
            this.btnCancel.Text = "&Abbrechen";
            // 
            // btnKonfigZoom
            // 
            this.btnKonfigZoom.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnKonfigZoom.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnKonfigZoom.Location = new System.Drawing.Point(443, 245);
            this.btnKonfigZoom.Name = "btnKonfigZoom";
            this.btnKonfigZoom.Size = new System.Drawing.Size(29, 20);
            this.btnKonfigZoom.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnKonfigZoom.TabIndex = 40;
            this.btnKonfigZoom.Text = "...";
            this.btnKonfigZoom.Tooltip = "Schriftfeld-Zoom bearbeiten";
            this.btnKonfigZoom.Click += new System.EventHandler(this.btnKonfigZoom_Click);
            // 
            // cboSystemvariable
            // 
            this.cboSystemvariable.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                | System.Windows.Forms.AnchorStyles.Right)));
            this.cboSystemvariable.DisplayMember = "Text";
            this.cboSystemvariable.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.cboSystemvariable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboSystemvariable.FormattingEnabled = true;
            this.cboSystemvariable.ItemHeight = 14;
            this.cboSystemvariable.Location = new System.Drawing.Point(441, 193);
            this.cboSystemvariable.Name = "cboSystemvariable";
            this.cboSystemvariable.Size = new System.Drawing.Size(140, 20);
            this.cboSystemvariable.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cboSystemvariable.TabIndex = 36;
            this.cboSystemvariable.SelectedIndexChanged += new System.EventHandler(this.cboSystemvariable_SelectedIndexChanged);
            // 
            // cboSFZoom
            // 
            this.cboSFZoom.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                | System.Windows.Forms.AnchorStyles.Right)));
            this.cboSFZoom.DisplayMember = "Text";
            this.cboSFZoom.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.cboSFZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboSFZoom.FormattingEnabled = true;
            this.cboSFZoom.ItemHeight = 14;
            this.cboSFZoom.Location = new System.Drawing.Point(506, 245);
            this.cboSFZoom.Name = "cboSFZoom";
            this.cboSFZoom.Size = new System.Drawing.Size(75, 20);
            this.cboSFZoom.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cboSFZoom.TabIndex = 39;
            this.cboSFZoom.SelectedIndexChanged += new System.EventHandler(this.cboSFZoom_SelectedIndexChanged);
            // 
            // cboMussfeld
            // 
            this.cboMussfeld.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                | System.Windows.Forms.AnchorStyles.Right)));
            this.cboMussfeld.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.cboMussfeld.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboMussfeld.FormattingEnabled = true;
            this.cboMussfeld.ItemHeight = 14;
            this.cboMussfeld.Items.AddRange(new object[] {
            this.ciJa,
            this.ciNein});
            this.cboMussfeld.Location = new System.Drawing.Point(511, 115);
            this.cboMussfeld.Name = "cboMussfeld";
            this.cboMussfeld.Size = new System.Drawing.Size(70, 20);
            this.cboMussfeld.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cboMussfeld.TabIndex = 33;
            this.cboMussfeld.SelectedIndexChanged += new System.EventHandler(this.cboMussfeld_SelectedIndexChanged);
            // 
            // ciJa
            // 
            this.ciJa.Text = "Ja";
            // 
            // ciNein
            // 
            this.ciNein.Text = "Nein";
            // 
            // txtBezeichnung
            // 
            this.txtBezeichnung.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                | System.Windows.Forms.AnchorStyles.Right)));
            this.txtBezeichnung.Border.Class = "TextBoxBorder";
            this.txtBezeichnung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.txtBezeichnung.Location = new System.Drawing.Point(441, 37);
            this.txtBezeichnung.Name = "txtBezeichnung";
            this.txtBezeichnung.ReadOnly = true;
            this.txtBezeichnung.Size = new System.Drawing.Size(140, 20);
            this.txtBezeichnung.TabIndex = 30;
            this.txtBezeichnung.TabStop = false;
            // 
            // labelX10
            // 
            this.labelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX10.Location = new System.Drawing.Point(273, 193);
            this.labelX10.Name = "labelX10";
            this.labelX10.Size = new System.Drawing.Size(162, 20);
            this.labelX10.TabIndex = 0;
            this.labelX10.Text = "Auto-Variable";
            // 
            // labelX8
            // 
            this.labelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX8.Location = new System.Drawing.Point(274, 141);
            this.labelX8.Name = "labelX8";
            this.labelX8.Size = new System.Drawing.Size(161, 20);
            this.labelX8.TabIndex = 14;
            this.labelX8.Text = "Feldnummer";
            // 
            // labelX6
            // 
            this.labelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX6.Location = new System.Drawing.Point(274, 115);
            this.labelX6.Name = "labelX6";
            this.labelX6.Size = new System.Drawing.Size(161, 20);
            this.labelX6.TabIndex = 0;
            this.labelX6.Text = "Muss-Feld";
            // 
            // labelX5
            // 
            this.labelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX5.Location = new System.Drawing.Point(273, 167);
            this.labelX5.Name = "labelX5";
            this.labelX5.Size = new System.Drawing.Size(162, 20);
            this.labelX5.TabIndex = 0;
            this.labelX5.Text = "Vorbelegung";
            // 
            // labelX4
            // 
            this.labelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX4.Location = new System.Drawing.Point(274, 89);
            this.labelX4.Name = "labelX4";
            this.labelX4.Size = new System.Drawing.Size(161, 20);
            this.labelX4.TabIndex = 0;
            this.labelX4.Text = "Maximallänge";
            // 
            // labelX3
            // 
            this.labelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX3.Location = new System.Drawing.Point(274, 63);
            this.labelX3.Name = "labelX3";
            this.labelX3.Size = new System.Drawing.Size(161, 20);
            this.labelX3.TabIndex = 0;
            this.labelX3.Text = "Mindestlänge";
            // 
            // labelX2
            // 
            this.labelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX2.Location = new System.Drawing.Point(274, 37);
            this.labelX2.Name = "labelX2";
            this.labelX2.Size = new System.Drawing.Size(161, 20);
            this.labelX2.TabIndex = 0;
            this.labelX2.Text = "Bezeichnung";
            // 
            // btnDats
            // 
            this.btnDats.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnDats.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnDats.Location = new System.Drawing.Point(18, 271);
            this.btnDats.Name = "btnDats";
            this.btnDats.Size = new System.Drawing.Size(173, 23);
            this.btnDats.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnDats.TabIndex = 41;
            this.btnDats.Text = "&Erfassungs-Dateien...";
            this.btnDats.Click += new System.EventHandler(this.btnDats_Click);
            // 
            // btnRename
            // 
            this.btnRename.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnRename.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnRename.Location = new System.Drawing.Point(197, 225);
            this.btnRename.Name = "btnRename";
            this.btnRename.Size = new System.Drawing.Size(40, 40);
            this.btnRename.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnRename.Symbol = "\uF044";
            this.btnRename.TabIndex = 25;
            this.btnRename.Tooltip = "Datenfeld umbenennen";
            this.btnRename.Click += new System.EventHandler(this.btnRename_Click);
            // 
            // btnWeg
            // 
            this.btnWeg.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnWeg.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnWeg.Location = new System.Drawing.Point(197, 179);
            this.btnWeg.Name = "btnWeg";
            this.btnWeg.Size = new System.Drawing.Size(40, 40);
            this.btnWeg.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnWeg.Symbol = "\uF014";
            this.btnWeg.TabIndex = 24;
            this.btnWeg.Tooltip = "Datenfeld entfernen";
            this.btnWeg.Click += new System.EventHandler(this.btnWeg_Click);
            // 
            // btnNeu
            // 
            this.btnNeu.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnNeu.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnNeu.Location = new System.Drawing.Point(197, 133);
            this.btnNeu.Name = "btnNeu";
            this.btnNeu.Size = new System.Drawing.Size(40, 40);
            this.btnNeu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnNeu.Symbol = "\uF005";
            this.btnNeu.TabIndex = 23;
            this.btnNeu.Tooltip = "Neues Datenfeld anlegen";
            this.btnNeu.Click += new System.EventHandler(this.btnNeu_Click);
            // 
            // btnUp
            // 
            this.btnUp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnUp.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnUp.Location = new System.Drawing.Point(197, 87);
            this.btnUp.Name = "btnUp";
            this.btnUp.Size = new System.Drawing.Size(40, 40);
            this.btnUp.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnUp.Symbol = "\uF062";
            this.btnUp.TabIndex = 22;
            this.btnUp.Tooltip = "Nach oben verschieben";
            this.btnUp.Click += new System.EventHandler(this.btnUp_Click);
            // 
            // btnDown
            // 
            this.btnDown.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnDown.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnDown.Location = new System.Drawing.Point(197, 41);
            this.btnDown.Name = "btnDown";
            this.btnDown.Size = new System.Drawing.Size(40, 40);
            this.btnDown.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnDown.Symbol = "\uF063";
            this.btnDown.TabIndex = 21;
            this.btnDown.Tooltip = "Nach unten verschieben";
            this.btnDown.Click += new System.EventHandler(this.btnDown_Click);
            // 
            // superValidator1
            // 
            this.superValidator1.ContainerControl = this;
            this.superValidator1.ErrorProvider = this.errorProvider1;
            this.superValidator1.Highlighter = this.highlighter1;
            this.superValidator1.LicenseKey = "00000000-0000-0000-0000-000000000000";
            // 
            // rangeValidatorFieldNo
            // 
            this.rangeValidatorFieldNo.ErrorMessage = "Your error message here.";
            this.rangeValidatorFieldNo.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red;
            // 
            // rangeValidatorMaxLength
            // 
            this.rangeValidatorMaxLength.ErrorMessage = "Your error message here.";
            this.rangeValidatorMaxLength.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red;
            // 
            // rangeValidatorMinLength
            // 
            this.rangeValidatorMinLength.ErrorMessage = "Your error message here.";
            this.rangeValidatorMinLength.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red;
            // 
            // customValidatorDefaultData
            // 
            this.customValidatorDefaultData.ErrorMessage = "Your error message here.";
            this.customValidatorDefaultData.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red;
            this.customValidatorDefaultData.ValidateValue += new DevComponents.DotNetBar.Validator.ValidateValueEventHandler(this.customValidatorDefaultData_ValidateValue);
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            this.errorProvider1.Icon = ((System.Drawing.Icon)(resources.GetObject("errorProvider1.Icon")));
            // 
            // highlighter1
            // 
            this.highlighter1.ContainerControl = this;
            this.highlighter1.LicenseKey = "00000000-0000-0000-0000-000000000000";
            // 
            // FrmConfigDataEntry
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(600, 335);
            this.Controls.Add(this.panelEx1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmConfigDataEntry";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Datenerfassung";
            this.panelEx1.ResumeLayout(false);
            this.groupPanelDataFields.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.integerInputFieldNo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.integerInputMaxLength)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.integerInputMinLength)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private DevComponents.DotNetBar.PanelEx panelEx1;
        private DevComponents.DotNetBar.ButtonX btnOK;
        private DevComponents.DotNetBar.ButtonX btnCancel;
        private DevComponents.DotNetBar.ButtonX btnKonfigZoom;
        private DevComponents.DotNetBar.Controls.ComboBoxEx cboSystemvariable;
        private DevComponents.DotNetBar.Controls.ComboBoxEx cboSFZoom;
        private DevComponents.DotNetBar.Controls.ComboBoxEx cboMussfeld;
        private DevComponents.Editors.ComboItem ciJa;
        private DevComponents.Editors.ComboItem ciNein;
        private DevComponents.DotNetBar.Controls.TextBoxX txtBezeichnung;
        private DevComponents.DotNetBar.LabelX labelX10;
        private DevComponents.DotNetBar.LabelX labelX8;
        private DevComponents.DotNetBar.LabelX labelX6;
        private DevComponents.DotNetBar.LabelX labelX5;
        private DevComponents.DotNetBar.LabelX labelX4;
        private DevComponents.DotNetBar.LabelX labelX3;
        private DevComponents.DotNetBar.LabelX labelX2;
        private DevComponents.DotNetBar.ButtonX btnDats;
        private DevComponents.DotNetBar.ButtonX btnRename;
        private DevComponents.DotNetBar.ButtonX btnWeg;
        private DevComponents.DotNetBar.ButtonX btnNeu;
        private DevComponents.DotNetBar.ButtonX btnUp;
        private DevComponents.DotNetBar.ButtonX btnDown;
        private DevComponents.DotNetBar.Controls.ComboBoxEx cboAutoEingabe;
        private System.Windows.Forms.ListBox lbxDataFields;
        private DevComponents.DotNetBar.ButtonX btnAutoWerte;
        private DevComponents.DotNetBar.Controls.TextBoxX textBoxDefaultData;
        private DevComponents.DotNetBar.LabelX labelX9;
        private DevComponents.DotNetBar.LabelX labelX7;
        private DevComponents.DotNetBar.Validator.SuperValidator superValidator1;
        private System.Windows.Forms.ErrorProvider errorProvider1;
        private DevComponents.DotNetBar.Validator.Highlighter highlighter1;
        private DevComponents.DotNetBar.Validator.RangeValidator rangeValidatorFieldNo;
        private DevComponents.Editors.IntegerInput integerInputMinLength;
        private DevComponents.DotNetBar.Validator.RangeValidator rangeValidatorMinLength;
        private DevComponents.Editors.IntegerInput integerInputFieldNo;
        private DevComponents.Editors.IntegerInput integerInputMaxLength;
        private DevComponents.DotNetBar.Validator.RangeValidator rangeValidatorMaxLength;
        private DevComponents.DotNetBar.Validator.CustomValidator customValidatorDefaultData;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelDataFields;
    }
}
