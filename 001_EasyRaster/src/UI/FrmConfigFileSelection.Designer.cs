namespace EasyRaster.UI {
    partial class FrmConfigFileSelection {
        private System.ComponentModel.IContainer components = null;
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmConfigFileSelection));
            this.folderBrowserDialog1 = new System.Windows.Forms.FolderBrowserDialog();
            this.panelEx1 = new DevComponents.DotNetBar.PanelEx();
            this.buttonOK = new DevComponents.DotNetBar.ButtonX();
            this.buttonCancel = new DevComponents.DotNetBar.ButtonX();
            this.groupPanelMoveTo = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.checkBoxOverwriteMovedFiles = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.buttonMoveTo = new DevComponents.DotNetBar.ButtonX();
            this.textBoxMoveTo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.groupPanelTarget2 = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.labelQuality2 = new DevComponents.DotNetBar.LabelX();
            this.sliderQuality2 = new DevComponents.DotNetBar.Controls.Slider();
            this.labelFormat2 = new DevComponents.DotNetBar.LabelX();
            this.comboBoxFormat2 = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.buttonTarget2 = new DevComponents.DotNetBar.ButtonX();
            this.textBoxTarget2 = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.groupPanelTarget = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.labelQuality = new DevComponents.DotNetBar.LabelX();
            this.sliderQuality = new DevComponents.DotNetBar.Controls.Slider();
            this.labelFormat = new DevComponents.DotNetBar.LabelX();
            this.comboBoxFormat = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.checkBoxMultipleTargets = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.checkBoxOverwrite = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.buttonTarget = new DevComponents.DotNetBar.ButtonX();
            this.textBoxTarget = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.groupPanelSource = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.textBoxCounterStart = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelCounterStart = new DevComponents.DotNetBar.LabelX();
            this.textBoxPrefix = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelPrefix = new DevComponents.DotNetBar.LabelX();
            this.buttonSource = new DevComponents.DotNetBar.ButtonX();
            this.textBoxSource = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.groupPanelMode = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.radioButtonSpooler = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButtonSingle = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButtonDirectory = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.panelEx1.SuspendLayout();
            this.groupPanelMoveTo.SuspendLayout();
            this.groupPanelTarget2.SuspendLayout();
            this.groupPanelTarget.SuspendLayout();
            this.groupPanelSource.SuspendLayout();
            this.groupPanelMode.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelEx1
            // 
            this.panelEx1.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.panelEx1.Controls.Add(this.buttonOK);
            this.panelEx1.Controls.Add(this.buttonCancel);
            this.panelEx1.Controls.Add(this.groupPanelMoveTo);
            this.panelEx1.Controls.Add(this.groupPanelTarget2);
            this.panelEx1.Controls.Add(this.groupPanelTarget);
            this.panelEx1.Controls.Add(this.groupPanelSource);
            this.panelEx1.Controls.Add(this.groupPanelMode);
            this.panelEx1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelEx1.Location = new System.Drawing.Point(0, 0);
            this.panelEx1.Name = "panelEx1";
            this.panelEx1.Size = new System.Drawing.Size(480, 544);
            this.panelEx1.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.panelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.panelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.panelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.panelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.panelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.panelEx1.Style.GradientAngle = 90;
            this.panelEx1.TabIndex = 0;
            this.panelEx1.Text = "panelEx1";
            // 
            // buttonOK
            // 
            this.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground;
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOK.Location = new System.Drawing.Point(393, 509);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Size = new System.Drawing.Size(75, 23);
            this.buttonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonOK.TabIndex = 60;
            this.buttonOK.Text = "&OK";
            this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground;
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(312, 509);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(75, 23);
            this.buttonCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonCancel.TabIndex = 61;
            this.buttonCancel.Text = "&Abbrechen";
            // 
            // groupPanelMoveTo
            // 
            this.groupPanelMoveTo.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelMoveTo.BackColor = System.Drawing.Color.Transparent;
            this.groupPanelMoveTo.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelMoveTo.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelMoveTo.Controls.Add(this.checkBoxOverwriteMovedFiles);
            this.groupPanelMoveTo.Controls.Add(this.buttonMoveTo);
            this.groupPanelMoveTo.Controls.Add(this.textBoxMoveTo);
            this.groupPanelMoveTo.Location = new System.Drawing.Point(12, 413);
            this.groupPanelMoveTo.Name = "groupPanelMoveTo";
            this.groupPanelMoveTo.Size = new System.Drawing.Size(456, 85);
            this.groupPanelMoveTo.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelMoveTo.Style.BackColorGradientAngle = 90;
            this.groupPanelMoveTo.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelMoveTo.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelMoveTo.Style.BorderBottomWidth = 1;
            this.groupPanelMoveTo.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelMoveTo.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelMoveTo.Style.BorderLeftWidth = 1;
            this.groupPanelMoveTo.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelMoveTo.Style.BorderRightWidth = 1;
            this.groupPanelMoveTo.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelMoveTo.Style.BorderTopWidth = 1;
            this.groupPanelMoveTo.Style.CornerDiameter = 4;
            this.groupPanelMoveTo.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelMoveTo.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelMoveTo.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelMoveTo.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelMoveTo.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelMoveTo.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelMoveTo.TabIndex = 5;
            this.groupPanelMoveTo.Text = "Verschieben der Datei nach";
            // 
            // checkBoxOverwriteMovedFiles
            // 
            this.checkBoxOverwriteMovedFiles.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxOverwriteMovedFiles.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxOverwriteMovedFiles.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.checkBoxOverwriteMovedFiles.Location = new System.Drawing.Point(4, 37);
            this.checkBoxOverwriteMovedFiles.Name = "checkBoxOverwriteMovedFiles";
            this.checkBoxOverwriteMovedFiles.Size = new System.Drawing.Size(208, 20);
            this.checkBoxOverwriteMovedFiles.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.checkBoxOverwriteMovedFiles.TabIndex = 53;
            this.checkBoxOverwriteMovedFiles.Text = "Vorhandene Dateien überschreiben";
            // 
            // buttonMoveTo
            // 
            this.buttonMoveTo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonMoveTo.BackColor = System.Drawing.SystemColors.Control;
            this.buttonMoveTo.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground;
            this.buttonMoveTo.Location = new System.Drawing.Point(420, 11);
            this.buttonMoveTo.Name = "buttonMoveTo";
            this.buttonMoveTo.Size = new System.Drawing.Size(27, 20);
            this.buttonMoveTo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonMoveTo.TabIndex = 52;
            this.buttonMoveTo.Text = "...";
            this.buttonMoveTo.Click += new System.EventHandler(this.buttonMoveTo_Click);
            // 
            // textBoxMoveTo
            // 
            this.textBoxMoveTo.BackColor = System.Drawing.Color.White;
            this.textBoxMoveTo.Border.Class = "TextBoxBorder";
            this.textBoxMoveTo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxMoveTo.ForeColor = System.Drawing.Color.Black;
            this.textBoxMoveTo.Location = new System.Drawing.Point(4, 11);
            this.textBoxMoveTo.Name = "textBoxMoveTo";
            this.textBoxMoveTo.Size = new System.Drawing.Size(410, 20);
            this.textBoxMoveTo.TabIndex = 51;
            // 
            // groupPanelTarget2
            // 
            this.groupPanelTarget2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelTarget2.BackColor = System.Drawing.Color.Transparent;
            this.groupPanelTarget2.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelTarget2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelTarget2.Controls.Add(this.labelQuality2);
            this.groupPanelTarget2.Controls.Add(this.sliderQuality2);
            this.groupPanelTarget2.Controls.Add(this.labelFormat2);
            this.groupPanelTarget2.Controls.Add(this.comboBoxFormat2);
            this.groupPanelTarget2.Controls.Add(this.buttonTarget2);
            this.groupPanelTarget2.Controls.Add(this.textBoxTarget2);
            this.groupPanelTarget2.Location = new System.Drawing.Point(12, 292);
            this.groupPanelTarget2.Name = "groupPanelTarget2";
            this.groupPanelTarget2.Size = new System.Drawing.Size(456, 115);
            this.groupPanelTarget2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelTarget2.Style.BackColorGradientAngle = 90;
            this.groupPanelTarget2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelTarget2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelTarget2.Style.BorderBottomWidth = 1;
            this.groupPanelTarget2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelTarget2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelTarget2.Style.BorderLeftWidth = 1;
            this.groupPanelTarget2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelTarget2.Style.BorderRightWidth = 1;
            this.groupPanelTarget2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelTarget2.Style.BorderTopWidth = 1;
            this.groupPanelTarget2.Style.CornerDiameter = 4;
            this.groupPanelTarget2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelTarget2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelTarget2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelTarget2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelTarget2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelTarget2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelTarget2.TabIndex = 4;
            this.groupPanelTarget2.Text = "Weiteres Ziel-Verzeichnis";
            // 
            // labelQuality2
            // 
            this.labelQuality2.BackColor = System.Drawing.Color.Transparent;
            this.labelQuality2.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
            this.labelQuality2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelQuality2.Location = new System.Drawing.Point(235, 62);
            this.labelQuality2.Name = "labelQuality2";
            this.labelQuality2.Size = new System.Drawing.Size(44, 20);
            this.labelQuality2.TabIndex = 45;
            this.labelQuality2.Text = "Qualität";
            // 
            // sliderQuality2
            // 
            this.sliderQuality2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.sliderQuality2.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top;
            this.sliderQuality2.LabelWidth = 32;
            this.sliderQuality2.Location = new System.Drawing.Point(289, 62);
            this.sliderQuality2.Name = "sliderQuality2";
            this.sliderQuality2.Size = new System.Drawing.Size(158, 23);
            this.sliderQuality2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.sliderQuality2.TabIndex = 44;
            this.sliderQuality2.Text = "50%";
            this.sliderQuality2.Value = 50;
            this.sliderQuality2.ValueChanged += new System.EventHandler(this.sliderQuality2_ValueChanged);
            // 
            // labelFormat2
            // 
            this.labelFormat2.BackColor = System.Drawing.Color.Transparent;
            this.labelFormat2.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
            this.labelFormat2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelFormat2.Location = new System.Drawing.Point(235, 37);
            this.labelFormat2.Name = "labelFormat2";
            this.labelFormat2.Size = new System.Drawing.Size(44, 20);
            this.labelFormat2.TabIndex = 6;
            this.labelFormat2.Text = "Format";
            // 
            // comboBoxFormat2
            // 
            this.comboBoxFormat2.DisplayMember = "Text";
            this.comboBoxFormat2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboBoxFormat2.FormattingEnabled = true;
            this.comboBoxFormat2.ItemHeight = 14;
            this.comboBoxFormat2.Location = new System.Drawing.Point(293, 37);
            this.comboBoxFormat2.Name = "comboBoxFormat2";
            this.comboBoxFormat2.Size = new System.Drawing.Size(121, 20);
            this.comboBoxFormat2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.comboBoxFormat2.TabIndex = 43;
            this.comboBoxFormat2.SelectedIndexChanged += new System.EventHandler(this.comboBoxFormat2_SelectedIndexChanged);
            // 
            // buttonTarget2
            // 
            this.buttonTarget2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonTarget2.BackColor = System.Drawing.SystemColors.Control;
            this.buttonTarget2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground;
            this.buttonTarget2.Location = new System.Drawing.Point(420, 11);
            this.buttonTarget2.Name = "buttonTarget2";
            this.buttonTarget2.Size = new System.Drawing.Size(27, 20);
            this.buttonTarget2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonTarget2.TabIndex = 42;
            this.buttonTarget2.Text = "...";
            this.buttonTarget2.Click += new System.EventHandler(this.buttonTarget2_Click);
            // 
            // textBoxTarget2
            // 
            this.textBoxTarget2.BackColor = System.Drawing.Color.White;
            this.textBoxTarget2.Border.Class = "TextBoxBorder";
            this.textBoxTarget2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxTarget2.ForeColor = System.Drawing.Color.Black;
            this.textBoxTarget2.Location = new System.Drawing.Point(3, 11);
            this.textBoxTarget2.Name = "textBoxTarget2";
            this.textBoxTarget2.Size = new System.Drawing.Size(411, 20);
            this.textBoxTarget2.TabIndex = 41;
            // 
            // groupPanelTarget
            // 
            this.groupPanelTarget.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelTarget.BackColor = System.Drawing.Color.Transparent;
            this.groupPanelTarget.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelTarget.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelTarget.Controls.Add(this.labelQuality);
            this.groupPanelTarget.Controls.Add(this.sliderQuality);
            this.groupPanelTarget.Controls.Add(this.labelFormat);
            this.groupPanelTarget.Controls.Add(this.comboBoxFormat);
            this.groupPanelTarget.Controls.Add(this.checkBoxMultipleTargets);
            this.groupPanelTarget.Controls.Add(this.checkBoxOverwrite);
            this.groupPanelTarget.Controls.Add(this.buttonTarget);
            this.groupPanelTarget.Controls.Add(this.textBoxTarget);
            this.groupPanelTarget.Location = new System.Drawing.Point(12, 171);
            this.groupPanelTarget.Name = "groupPanelTarget";
            this.groupPanelTarget.Size = new System.Drawing.Size(456, 115);
            this.groupPanelTarget.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelTarget.Style.BackColorGradientAngle = 90;
            this.groupPanelTarget.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelTarget.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelTarget.Style.BorderBottomWidth = 1;
            this.groupPanelTarget.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelTarget.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelTarget.Style.BorderLeftWidth = 1;
            this.groupPanelTarget.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelTarget.Style.BorderRightWidth = 1;
            this.groupPanelTarget.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelTarget.Style.BorderTopWidth = 1;
            this.groupPanelTarget.Style.CornerDiameter = 4;
            this.groupPanelTarget.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelTarget.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelTarget.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelTarget.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelTarget.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelTarget.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelTarget.TabIndex = 3;
            this.groupPanelTarget.Text = "Ziel-Verzeichnis";
            // 
            // labelQuality
            // 
            this.labelQuality.BackColor = System.Drawing.Color.Transparent;
            this.labelQuality.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
            this.labelQuality.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelQuality.Location = new System.Drawing.Point(235, 64);
            this.labelQuality.Name = "labelQuality";
            this.labelQuality.Size = new System.Drawing.Size(44, 20);
            this.labelQuality.TabIndex = 37;
            this.labelQuality.Text = "Qualität";
            // 
            // sliderQuality
            // 
            this.sliderQuality.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.sliderQuality.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top;
            this.sliderQuality.LabelWidth = 32;
            this.sliderQuality.Location = new System.Drawing.Point(289, 64);
            this.sliderQuality.Name = "sliderQuality";
            this.sliderQuality.Size = new System.Drawing.Size(158, 23);
            this.sliderQuality.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.sliderQuality.TabIndex = 36;
            this.sliderQuality.Text = "50%";
            this.sliderQuality.Value = 50;
            this.sliderQuality.ValueChanged += new System.EventHandler(this.sliderQuality_ValueChanged);
            // 
            // labelFormat
            // 
            this.labelFormat.BackColor = System.Drawing.Color.Transparent;
            this.labelFormat.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
            this.labelFormat.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelFormat.Location = new System.Drawing.Point(235, 38);
            this.labelFormat.Name = "labelFormat";
            this.labelFormat.Size = new System.Drawing.Size(44, 20);
            this.labelFormat.TabIndex = 6;
            this.labelFormat.Text = "Format";
            // 
            // comboBoxFormat
            // 
            this.comboBoxFormat.DisplayMember = "Text";
            this.comboBoxFormat.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboBoxFormat.FormattingEnabled = true;
            this.comboBoxFormat.ItemHeight = 14;
            this.comboBoxFormat.Location = new System.Drawing.Point(293, 38);
            this.comboBoxFormat.Name = "comboBoxFormat";
            this.comboBoxFormat.Size = new System.Drawing.Size(121, 20);
            this.comboBoxFormat.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.comboBoxFormat.TabIndex = 35;
            this.comboBoxFormat.SelectedIndexChanged += new System.EventHandler(this.comboBoxFormat_SelectedIndexChanged);
            // 
            // checkBoxMultipleTargets
            // 
            this.checkBoxMultipleTargets.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMultipleTargets.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMultipleTargets.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.checkBoxMultipleTargets.Location = new System.Drawing.Point(3, 64);
            this.checkBoxMultipleTargets.Name = "checkBoxMultipleTargets";
            this.checkBoxMultipleTargets.Size = new System.Drawing.Size(208, 20);
            this.checkBoxMultipleTargets.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.checkBoxMultipleTargets.TabIndex = 33;
            this.checkBoxMultipleTargets.Text = "Mehrere Ziel-Verzeichnisse";
            this.checkBoxMultipleTargets.CheckedChanged += new System.EventHandler(this.checkBoxMultipleTargets_CheckedChanged);
            // 
            // checkBoxOverwrite
            // 
            this.checkBoxOverwrite.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxOverwrite.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxOverwrite.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.checkBoxOverwrite.Location = new System.Drawing.Point(3, 38);
            this.checkBoxOverwrite.Name = "checkBoxOverwrite";
            this.checkBoxOverwrite.Size = new System.Drawing.Size(208, 20);
            this.checkBoxOverwrite.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.checkBoxOverwrite.TabIndex = 34;
            this.checkBoxOverwrite.Text = "Vorhandene Dateien überschreiben";
            // 
            // buttonTarget
            // 
            this.buttonTarget.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonTarget.BackColor = System.Drawing.SystemColors.Control;
            this.buttonTarget.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground;
            this.buttonTarget.Location = new System.Drawing.Point(420, 12);
            this.buttonTarget.Name = "buttonTarget";
            this.buttonTarget.Size = new System.Drawing.Size(27, 20);
            this.buttonTarget.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonTarget.TabIndex = 32;
            this.buttonTarget.Text = "...";
            this.buttonTarget.Click += new System.EventHandler(this.buttonTarget_Click);
            // 
            // textBoxTarget
            // 
            this.textBoxTarget.BackColor = System.Drawing.Color.White;
            this.textBoxTarget.Border.Class = "TextBoxBorder";
            this.textBoxTarget.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxTarget.ForeColor = System.Drawing.Color.Black;
            this.textBoxTarget.Location = new System.Drawing.Point(3, 12);
            this.textBoxTarget.Name = "textBoxTarget";
            this.textBoxTarget.Size = new System.Drawing.Size(411, 20);
            this.textBoxTarget.TabIndex = 31;
            // 
            // groupPanelSource
            // 
            this.groupPanelSource.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelSource.BackColor = System.Drawing.Color.Transparent;
            this.groupPanelSource.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelSource.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelSource.Controls.Add(this.textBoxCounterStart);
            this.groupPanelSource.Controls.Add(this.labelCounterStart);
            this.groupPanelSource.Controls.Add(this.textBoxPrefix);
            this.groupPanelSource.Controls.Add(this.labelPrefix);
            this.groupPanelSource.Controls.Add(this.buttonSource);
            this.groupPanelSource.Controls.Add(this.textBoxSource);
            this.groupPanelSource.Location = new System.Drawing.Point(12, 77);
            this.groupPanelSource.Name = "groupPanelSource";
            this.groupPanelSource.Size = new System.Drawing.Size(456, 88);
            this.groupPanelSource.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelSource.Style.BackColorGradientAngle = 90;
            this.groupPanelSource.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelSource.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelSource.Style.BorderBottomWidth = 1;
            this.groupPanelSource.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelSource.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelSource.Style.BorderLeftWidth = 1;
            this.groupPanelSource.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelSource.Style.BorderRightWidth = 1;
            this.groupPanelSource.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelSource.Style.BorderTopWidth = 1;
            this.groupPanelSource.Style.CornerDiameter = 4;
            this.groupPanelSource.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelSource.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelSource.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelSource.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelSource.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelSource.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelSource.TabIndex = 2;
            this.groupPanelSource.Text = "Quell-Verzeichnis";
            // 
            // textBoxCounterStart
            // 
            this.textBoxCounterStart.BackColor = System.Drawing.Color.White;
            this.textBoxCounterStart.Border.Class = "TextBoxBorder";
            this.textBoxCounterStart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxCounterStart.ForeColor = System.Drawing.Color.Black;
            this.textBoxCounterStart.Location = new System.Drawing.Point(342, 35);
            this.textBoxCounterStart.Name = "textBoxCounterStart";
            this.textBoxCounterStart.Size = new System.Drawing.Size(72, 20);
            this.textBoxCounterStart.TabIndex = 25;
            // 
            // labelCounterStart
            // 
            this.labelCounterStart.BackColor = System.Drawing.Color.Transparent;
            this.labelCounterStart.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
            this.labelCounterStart.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelCounterStart.Location = new System.Drawing.Point(289, 35);
            this.labelCounterStart.Name = "labelCounterStart";
            this.labelCounterStart.Size = new System.Drawing.Size(47, 20);
            this.labelCounterStart.TabIndex = 6;
            this.labelCounterStart.Text = "Zähler";
            this.labelCounterStart.TextAlignment = System.Drawing.StringAlignment.Far;
            // 
            // textBoxPrefix
            // 
            this.textBoxPrefix.BackColor = System.Drawing.Color.White;
            this.textBoxPrefix.Border.Class = "TextBoxBorder";
            this.textBoxPrefix.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxPrefix.ForeColor = System.Drawing.Color.Black;
            this.textBoxPrefix.Location = new System.Drawing.Point(175, 35);
            this.textBoxPrefix.Name = "textBoxPrefix";
            this.textBoxPrefix.Size = new System.Drawing.Size(100, 20);
            this.textBoxPrefix.TabIndex = 24;
            // 
            // labelPrefix
            // 
            this.labelPrefix.BackColor = System.Drawing.Color.Transparent;
            this.labelPrefix.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
            this.labelPrefix.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelPrefix.Location = new System.Drawing.Point(121, 35);
            this.labelPrefix.Name = "labelPrefix";
            this.labelPrefix.Size = new System.Drawing.Size(48, 20);
            this.labelPrefix.TabIndex = 4;
            this.labelPrefix.Text = "Präfix";
            this.labelPrefix.TextAlignment = System.Drawing.StringAlignment.Far;
            // 
            // buttonSource
            // 
            this.buttonSource.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonSource.BackColor = System.Drawing.SystemColors.Control;
            this.buttonSource.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground;
            this.buttonSource.Location = new System.Drawing.Point(420, 9);
            this.buttonSource.Name = "buttonSource";
            this.buttonSource.Size = new System.Drawing.Size(27, 20);
            this.buttonSource.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonSource.TabIndex = 22;
            this.buttonSource.Text = "...";
            this.buttonSource.Click += new System.EventHandler(this.buttonSource_Click);
            // 
            // textBoxSource
            // 
            this.textBoxSource.BackColor = System.Drawing.Color.White;
            this.textBoxSource.Border.Class = "TextBoxBorder";
            this.textBoxSource.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxSource.ForeColor = System.Drawing.Color.Black;
            this.textBoxSource.Location = new System.Drawing.Point(3, 9);
            this.textBoxSource.Name = "textBoxSource";
            this.textBoxSource.Size = new System.Drawing.Size(411, 20);
            this.textBoxSource.TabIndex = 21;
            // 
            // groupPanelMode
            // 
            this.groupPanelMode.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelMode.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelMode.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelMode.Controls.Add(this.radioButtonSpooler);
            this.groupPanelMode.Controls.Add(this.radioButtonSingle);
            this.groupPanelMode.Controls.Add(this.radioButtonDirectory);
            this.groupPanelMode.Location = new System.Drawing.Point(12, 12);
            this.groupPanelMode.Name = "groupPanelMode";
            this.groupPanelMode.Size = new System.Drawing.Size(456, 59);
            this.groupPanelMode.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelMode.Style.BackColorGradientAngle = 90;
            this.groupPanelMode.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelMode.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelMode.Style.BorderBottomWidth = 1;
            this.groupPanelMode.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelMode.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelMode.Style.BorderLeftWidth = 1;
            this.groupPanelMode.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelMode.Style.BorderRightWidth = 1;
            this.groupPanelMode.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelMode.Style.BorderTopWidth = 1;
            this.groupPanelMode.Style.CornerDiameter = 4;
            this.groupPanelMode.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelMode.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelMode.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelMode.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelMode.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelMode.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelMode.TabIndex = 1;
            this.groupPanelMode.Text = "Auswahl-Modus";
            // 
            // radioButtonSpooler
            // 
            this.radioButtonSpooler.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonSpooler.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonSpooler.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonSpooler.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonSpooler.Location = new System.Drawing.Point(342, 4);
            this.radioButtonSpooler.Name = "radioButtonSpooler";
            this.radioButtonSpooler.Size = new System.Drawing.Size(100, 23);
            this.radioButtonSpooler.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.radioButtonSpooler.TabIndex = 13;
            this.radioButtonSpooler.Text = "Spooler";
            this.radioButtonSpooler.CheckedChanged += new System.EventHandler(this.radioButtonSpooler_CheckedChanged);
            // 
            // radioButtonSingle
            // 
            this.radioButtonSingle.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonSingle.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonSingle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonSingle.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonSingle.Location = new System.Drawing.Point(168, 4);
            this.radioButtonSingle.Name = "radioButtonSingle";
            this.radioButtonSingle.Size = new System.Drawing.Size(119, 23);
            this.radioButtonSingle.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.radioButtonSingle.TabIndex = 12;
            this.radioButtonSingle.Text = "Einzelne Dateien";
            this.radioButtonSingle.CheckedChanged += new System.EventHandler(this.radioButtonSingle_CheckedChanged);
            // 
            // radioButtonDirectory
            // 
            this.radioButtonDirectory.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonDirectory.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonDirectory.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonDirectory.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonDirectory.Location = new System.Drawing.Point(22, 4);
            this.radioButtonDirectory.Name = "radioButtonDirectory";
            this.radioButtonDirectory.Size = new System.Drawing.Size(100, 23);
            this.radioButtonDirectory.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.radioButtonDirectory.TabIndex = 11;
            this.radioButtonDirectory.Text = "Verzeichnis";
            this.radioButtonDirectory.CheckedChanged += new System.EventHandler(this.radioButtonDirectory_CheckedChanged);
            // 
            // FrmConfigFileSelection
            // 
            this.AcceptButton = this.buttonOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(480, 544);
            this.Controls.Add(this.panelEx1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmConfigFileSelection";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Dateien auswählen";
            this.panelEx1.ResumeLayout(false);
            this.groupPanelMoveTo.ResumeLayout(false);
            this.groupPanelTarget2.ResumeLayout(false);
            this.groupPanelTarget.ResumeLayout(false);
            this.groupPanelSource.ResumeLayout(false);
            this.groupPanelMode.ResumeLayout(false);
            this.ResumeLayout(false);

        }



        private System.Windows.Forms.FolderBrowserDialog folderBrowserDialog1;
        private DevComponents.DotNetBar.PanelEx panelEx1;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelMode;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonSpooler;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonSingle;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonDirectory;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelSource;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelTarget;
        private DevComponents.DotNetBar.Controls.TextBoxX textBoxCounterStart;
        private DevComponents.DotNetBar.LabelX labelCounterStart;
        private DevComponents.DotNetBar.Controls.TextBoxX textBoxPrefix;
        private DevComponents.DotNetBar.LabelX labelPrefix;
        private DevComponents.DotNetBar.ButtonX buttonSource;
        private DevComponents.DotNetBar.Controls.TextBoxX textBoxSource;
        private DevComponents.DotNetBar.Controls.CheckBoxX checkBoxOverwrite;
        private DevComponents.DotNetBar.ButtonX buttonTarget;
        private DevComponents.DotNetBar.Controls.TextBoxX textBoxTarget;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelTarget2;
        private DevComponents.DotNetBar.LabelX labelFormat2;
        private DevComponents.DotNetBar.Controls.ComboBoxEx comboBoxFormat2;
        private DevComponents.DotNetBar.ButtonX buttonTarget2;
        private DevComponents.DotNetBar.Controls.TextBoxX textBoxTarget2;
        private DevComponents.DotNetBar.LabelX labelFormat;
        private DevComponents.DotNetBar.Controls.ComboBoxEx comboBoxFormat;
        private DevComponents.DotNetBar.Controls.CheckBoxX checkBoxMultipleTargets;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelMoveTo;
        private DevComponents.DotNetBar.ButtonX buttonMoveTo;
        private DevComponents.DotNetBar.Controls.TextBoxX textBoxMoveTo;
        private DevComponents.DotNetBar.Controls.Slider sliderQuality;
        private DevComponents.DotNetBar.LabelX labelQuality2;
        private DevComponents.DotNetBar.Controls.Slider sliderQuality2;
        private DevComponents.DotNetBar.LabelX labelQuality;
        private DevComponents.DotNetBar.ButtonX buttonOK;
        private DevComponents.DotNetBar.ButtonX buttonCancel;
        private DevComponents.DotNetBar.Controls.CheckBoxX checkBoxOverwriteMovedFiles;
    
    }
}
