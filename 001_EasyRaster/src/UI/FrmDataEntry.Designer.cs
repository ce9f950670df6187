namespace EasyRaster.UI {
    partial class FrmDataEntry {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmDataEntry));
            this.panelExClientArea = new DevComponents.DotNetBar.PanelEx();
            this.buttonOpenDataFile = new DevComponents.DotNetBar.ButtonX();
            this.groupPanelFileName = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.textBoxFileNameOrg = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelFileNameNew = new DevComponents.DotNetBar.LabelX();
            this.textBoxFileNameNew = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelFileNameOrg = new DevComponents.DotNetBar.LabelX();
            this.buttonCancel = new DevComponents.DotNetBar.ButtonX();
            this.buttonOK = new DevComponents.DotNetBar.ButtonX();
            this.groupPanelDataFields = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.superValidator1 = new DevComponents.DotNetBar.Validator.SuperValidator();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.highlighter1 = new DevComponents.DotNetBar.Validator.Highlighter();
            this.panelExClientArea.SuspendLayout();
            this.groupPanelFileName.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // panelExClientArea
            // 
            this.panelExClientArea.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelExClientArea.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.panelExClientArea.Controls.Add(this.buttonOpenDataFile);
            this.panelExClientArea.Controls.Add(this.groupPanelFileName);
            this.panelExClientArea.Controls.Add(this.buttonCancel);
            this.panelExClientArea.Controls.Add(this.buttonOK);
            this.panelExClientArea.Controls.Add(this.groupPanelDataFields);
            this.panelExClientArea.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelExClientArea.Location = new System.Drawing.Point(0, 0);
            this.panelExClientArea.Name = "panelExClientArea";
            this.panelExClientArea.Size = new System.Drawing.Size(352, 357);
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
            // buttonOpenDataFile
            // 
            this.buttonOpenDataFile.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonOpenDataFile.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.buttonOpenDataFile.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonOpenDataFile.Location = new System.Drawing.Point(12, 322);
            this.buttonOpenDataFile.Name = "buttonOpenDataFile";
            this.buttonOpenDataFile.Size = new System.Drawing.Size(163, 23);
            this.buttonOpenDataFile.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonOpenDataFile.TabIndex = 62;
            this.buttonOpenDataFile.Text = "Erfassungs-Datei öffnen";
            this.buttonOpenDataFile.Click += new System.EventHandler(this.buttonOpenDataFile_Click);
            // 
            // groupPanelFileName
            // 
            this.groupPanelFileName.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelFileName.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelFileName.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelFileName.Controls.Add(this.textBoxFileNameOrg);
            this.groupPanelFileName.Controls.Add(this.labelFileNameNew);
            this.groupPanelFileName.Controls.Add(this.textBoxFileNameNew);
            this.groupPanelFileName.Controls.Add(this.labelFileNameOrg);
            this.groupPanelFileName.Location = new System.Drawing.Point(12, 218);
            this.groupPanelFileName.Name = "groupPanelFileName";
            this.groupPanelFileName.Size = new System.Drawing.Size(328, 91);
            this.groupPanelFileName.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelFileName.Style.BackColorGradientAngle = 90;
            this.groupPanelFileName.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelFileName.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelFileName.Style.BorderBottomWidth = 1;
            this.groupPanelFileName.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelFileName.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelFileName.Style.BorderLeftWidth = 1;
            this.groupPanelFileName.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelFileName.Style.BorderRightWidth = 1;
            this.groupPanelFileName.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelFileName.Style.BorderTopWidth = 1;
            this.groupPanelFileName.Style.CornerDiameter = 4;
            this.groupPanelFileName.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelFileName.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelFileName.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelFileName.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelFileName.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelFileName.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelFileName.TabIndex = 2;
            this.groupPanelFileName.Text = "Dateiname";
            // 
            // textBoxFileNameOrg
            // 
            this.textBoxFileNameOrg.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxFileNameOrg.Border.Class = "TextBoxBorder";
            this.textBoxFileNameOrg.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxFileNameOrg.Location = new System.Drawing.Point(114, 9);
            this.textBoxFileNameOrg.Name = "textBoxFileNameOrg";
            this.textBoxFileNameOrg.ReadOnly = true;
            this.textBoxFileNameOrg.Size = new System.Drawing.Size(187, 20);
            this.textBoxFileNameOrg.TabIndex = 51;
            // 
            // labelFileNameNew
            // 
            this.labelFileNameNew.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelFileNameNew.Location = new System.Drawing.Point(20, 35);
            this.labelFileNameNew.Name = "labelFileNameNew";
            this.labelFileNameNew.Size = new System.Drawing.Size(88, 23);
            this.labelFileNameNew.TabIndex = 6;
            this.labelFileNameNew.Text = "Neu";
            // 
            // textBoxFileNameNew
            // 
            this.textBoxFileNameNew.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxFileNameNew.Border.Class = "TextBoxBorder";
            this.textBoxFileNameNew.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxFileNameNew.Location = new System.Drawing.Point(114, 38);
            this.textBoxFileNameNew.Name = "textBoxFileNameNew";
            this.textBoxFileNameNew.ReadOnly = true;
            this.textBoxFileNameNew.Size = new System.Drawing.Size(187, 20);
            this.textBoxFileNameNew.TabIndex = 52;
            // 
            // labelFileNameOrg
            // 
            this.labelFileNameOrg.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelFileNameOrg.Location = new System.Drawing.Point(20, 9);
            this.labelFileNameOrg.Name = "labelFileNameOrg";
            this.labelFileNameOrg.Size = new System.Drawing.Size(88, 23);
            this.labelFileNameOrg.TabIndex = 4;
            this.labelFileNameOrg.Text = "Urspünglich";
            // 
            // buttonCancel
            // 
            this.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(181, 322);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(75, 23);
            this.buttonCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonCancel.TabIndex = 61;
            this.buttonCancel.Text = "Abbrechen";
            this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            // 
            // buttonOK
            // 
            this.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOK.Location = new System.Drawing.Point(262, 322);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Size = new System.Drawing.Size(75, 23);
            this.buttonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonOK.TabIndex = 60;
            this.buttonOK.Text = "OK";
            this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
            // 
            // groupPanelDataFields
            // 
            this.groupPanelDataFields.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelDataFields.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelDataFields.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelDataFields.Location = new System.Drawing.Point(12, 11);
            this.groupPanelDataFields.Name = "groupPanelDataFields";
            this.groupPanelDataFields.Size = new System.Drawing.Size(328, 201);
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
            // superValidator1
            // 
            this.superValidator1.ContainerControl = this;
            this.superValidator1.ErrorProvider = this.errorProvider1;
            this.superValidator1.Highlighter = this.highlighter1;
            this.superValidator1.LicenseKey = "LICENSE-KEY-PLACEHOLDER";
            this.superValidator1.ValidationType = DevComponents.DotNetBar.Validator.eValidationType.ValidatingEventPerControl;
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            this.errorProvider1.Icon = ((System.Drawing.Icon)(resources.GetObject("errorProvider1.Icon")));
            // 
            // highlighter1
            // 
            this.highlighter1.ContainerControl = this;
            this.highlighter1.LicenseKey = "LICENSE-KEY-PLACEHOLDER";
            // 
            // FrmDataEntry
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(352, 357);
            this.Controls.Add(this.panelExClientArea);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FrmDataEntry";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "FrmDataEntry";
            this.Shown += new System.EventHandler(this.FrmDataEntry_Shown);
            this.panelExClientArea.ResumeLayout(false);
            this.groupPanelFileName.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private DevComponents.DotNetBar.PanelEx panelExClientArea;
        private DevComponents.DotNetBar.ButtonX buttonCancel;
        private DevComponents.DotNetBar.ButtonX buttonOK;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelDataFields;
        private DevComponents.DotNetBar.Validator.SuperValidator superValidator1;
        private System.Windows.Forms.ErrorProvider errorProvider1;
        private DevComponents.DotNetBar.Validator.Highlighter highlighter1;
        private DevComponents.DotNetBar.Controls.TextBoxX textBoxFileNameNew;
        private DevComponents.DotNetBar.LabelX labelFileNameNew;
        private DevComponents.DotNetBar.Controls.TextBoxX textBoxFileNameOrg;
        private DevComponents.DotNetBar.LabelX labelFileNameOrg;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelFileName;
        private DevComponents.DotNetBar.ButtonX buttonOpenDataFile;
    }
}
