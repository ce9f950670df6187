namespace EasyRaster.UI
{
    partial class FrmImageFileLoadOptions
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

        private void InitializeComponent()
        {
            this.panelEx1 = new DevComponents.DotNetBar.PanelEx();
            this.groupPanelOptionsVec = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.integerInputRasterizeResolutionVec = new DevComponents.Editors.IntegerInput();
            this.labelRasterizeResolutionVec = new DevComponents.DotNetBar.LabelX();
            this.groupPanelOptionsDoc = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.integerInputRasterizeResolutionDoc = new DevComponents.Editors.IntegerInput();
            this.labelRasterizeResolutionDoc = new DevComponents.DotNetBar.LabelX();
            this.buttonOK = new DevComponents.DotNetBar.ButtonX();
            this.buttonCancel = new DevComponents.DotNetBar.ButtonX();
            this.groupPanelMultiPageOptions = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.checkBoxMaxPages = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.integerInputMaxPages = new DevComponents.Editors.IntegerInput();
            this.panelEx1.SuspendLayout();
            this.groupPanelOptionsVec.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.integerInputRasterizeResolutionVec)).BeginInit();
            this.groupPanelOptionsDoc.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.integerInputRasterizeResolutionDoc)).BeginInit();
            this.groupPanelMultiPageOptions.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.integerInputMaxPages)).BeginInit();
            this.SuspendLayout();
            // 
            // panelEx1
            // 
            this.panelEx1.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.panelEx1.Controls.Add(this.groupPanelOptionsVec);
            this.panelEx1.Controls.Add(this.groupPanelOptionsDoc);
            this.panelEx1.Controls.Add(this.buttonOK);
            this.panelEx1.Controls.Add(this.buttonCancel);
            this.panelEx1.Controls.Add(this.groupPanelMultiPageOptions);
            this.panelEx1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelEx1.Location = new System.Drawing.Point(0, 0);
            this.panelEx1.Name = "panelEx1";
            this.panelEx1.Size = new System.Drawing.Size(316, 274);
            this.panelEx1.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.panelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.panelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.panelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.panelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.panelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.panelEx1.Style.GradientAngle = 90;
            this.panelEx1.TabIndex = 0;
            // 
            // groupPanelOptionsVec
            // 
            this.groupPanelOptionsVec.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelOptionsVec.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelOptionsVec.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelOptionsVec.Controls.Add(this.integerInputRasterizeResolutionVec);
            this.groupPanelOptionsVec.Controls.Add(this.labelRasterizeResolutionVec);
            this.groupPanelOptionsVec.Location = new System.Drawing.Point(12, 158);
            this.groupPanelOptionsVec.Name = "groupPanelOptionsVec";
            this.groupPanelOptionsVec.Size = new System.Drawing.Size(292, 67);
            this.groupPanelOptionsVec.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelOptionsVec.Style.BackColorGradientAngle = 90;
            this.groupPanelOptionsVec.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelOptionsVec.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelOptionsVec.Style.BorderBottomWidth = 1;
            this.groupPanelOptionsVec.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelOptionsVec.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelOptionsVec.Style.BorderLeftWidth = 1;
            this.groupPanelOptionsVec.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelOptionsVec.Style.BorderRightWidth = 1;
            this.groupPanelOptionsVec.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelOptionsVec.Style.BorderTopWidth = 1;
            this.groupPanelOptionsVec.Style.CornerDiameter = 4;
            this.groupPanelOptionsVec.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelOptionsVec.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelOptionsVec.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelOptionsVec.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelOptionsVec.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelOptionsVec.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelOptionsVec.TabIndex = 3;
            this.groupPanelOptionsVec.Text = "PLT / PCL";
            // 
            // integerInputRasterizeResolutionVec
            // 
            this.integerInputRasterizeResolutionVec.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.integerInputRasterizeResolutionVec.BackgroundStyle.Class = "DateTimeInputBackground";
            this.integerInputRasterizeResolutionVec.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.integerInputRasterizeResolutionVec.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.integerInputRasterizeResolutionVec.Location = new System.Drawing.Point(203, 13);
            this.integerInputRasterizeResolutionVec.MaxValue = 600;
            this.integerInputRasterizeResolutionVec.MinValue = 100;
            this.integerInputRasterizeResolutionVec.Name = "integerInputRasterizeResolutionVec";
            this.integerInputRasterizeResolutionVec.ShowUpDown = true;
            this.integerInputRasterizeResolutionVec.Size = new System.Drawing.Size(70, 20);
            this.integerInputRasterizeResolutionVec.TabIndex = 31;
            this.integerInputRasterizeResolutionVec.Value = 100;
            // 
            // labelRasterizeResolutionVec
            // 
            this.labelRasterizeResolutionVec.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelRasterizeResolutionVec.Location = new System.Drawing.Point(13, 10);
            this.labelRasterizeResolutionVec.Name = "labelRasterizeResolutionVec";
            this.labelRasterizeResolutionVec.Size = new System.Drawing.Size(184, 23);
            this.labelRasterizeResolutionVec.TabIndex = 1;
            this.labelRasterizeResolutionVec.Text = "Rasterisieren mit DPI";
            // 
            // groupPanelOptionsDoc
            // 
            this.groupPanelOptionsDoc.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelOptionsDoc.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelOptionsDoc.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelOptionsDoc.Controls.Add(this.integerInputRasterizeResolutionDoc);
            this.groupPanelOptionsDoc.Controls.Add(this.labelRasterizeResolutionDoc);
            this.groupPanelOptionsDoc.Location = new System.Drawing.Point(12, 85);
            this.groupPanelOptionsDoc.Name = "groupPanelOptionsDoc";
            this.groupPanelOptionsDoc.Size = new System.Drawing.Size(292, 67);
            this.groupPanelOptionsDoc.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelOptionsDoc.Style.BackColorGradientAngle = 90;
            this.groupPanelOptionsDoc.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelOptionsDoc.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelOptionsDoc.Style.BorderBottomWidth = 1;
            this.groupPanelOptionsDoc.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelOptionsDoc.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelOptionsDoc.Style.BorderLeftWidth = 1;
            this.groupPanelOptionsDoc.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelOptionsDoc.Style.BorderRightWidth = 1;
            this.groupPanelOptionsDoc.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelOptionsDoc.Style.BorderTopWidth = 1;
            this.groupPanelOptionsDoc.Style.CornerDiameter = 4;
            this.groupPanelOptionsDoc.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelOptionsDoc.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelOptionsDoc.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelOptionsDoc.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelOptionsDoc.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelOptionsDoc.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelOptionsDoc.TabIndex = 2;
            this.groupPanelOptionsDoc.Text = "PDF";
            // 
            // integerInputRasterizeResolutionDoc
            // 
            this.integerInputRasterizeResolutionDoc.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.integerInputRasterizeResolutionDoc.BackgroundStyle.Class = "DateTimeInputBackground";
            this.integerInputRasterizeResolutionDoc.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.integerInputRasterizeResolutionDoc.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.integerInputRasterizeResolutionDoc.Location = new System.Drawing.Point(203, 13);
            this.integerInputRasterizeResolutionDoc.MaxValue = 600;
            this.integerInputRasterizeResolutionDoc.MinValue = 100;
            this.integerInputRasterizeResolutionDoc.Name = "integerInputRasterizeResolutionDoc";
            this.integerInputRasterizeResolutionDoc.ShowUpDown = true;
            this.integerInputRasterizeResolutionDoc.Size = new System.Drawing.Size(70, 20);
            this.integerInputRasterizeResolutionDoc.TabIndex = 21;
            this.integerInputRasterizeResolutionDoc.Value = 100;
            // 
            // labelRasterizeResolutionDoc
            // 
            this.labelRasterizeResolutionDoc.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelRasterizeResolutionDoc.Location = new System.Drawing.Point(13, 10);
            this.labelRasterizeResolutionDoc.Name = "labelRasterizeResolutionDoc";
            this.labelRasterizeResolutionDoc.Size = new System.Drawing.Size(184, 23);
            this.labelRasterizeResolutionDoc.TabIndex = 1;
            this.labelRasterizeResolutionDoc.Text = "Rasterisieren mit DPI";
            // 
            // buttonOK
            // 
            this.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOK.Location = new System.Drawing.Point(229, 239);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Size = new System.Drawing.Size(75, 23);
            this.buttonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonOK.TabIndex = 61;
            this.buttonOK.Text = "&OK";
            // 
            // buttonCancel
            // 
            this.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(148, 239);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(75, 23);
            this.buttonCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonCancel.TabIndex = 62;
            this.buttonCancel.Text = "&Abbrechen";
            // 
            // groupPanelMultiPageOptions
            // 
            this.groupPanelMultiPageOptions.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelMultiPageOptions.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelMultiPageOptions.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelMultiPageOptions.Controls.Add(this.checkBoxMaxPages);
            this.groupPanelMultiPageOptions.Controls.Add(this.integerInputMaxPages);
            this.groupPanelMultiPageOptions.Location = new System.Drawing.Point(12, 12);
            this.groupPanelMultiPageOptions.Name = "groupPanelMultiPageOptions";
            this.groupPanelMultiPageOptions.Size = new System.Drawing.Size(292, 67);
            this.groupPanelMultiPageOptions.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelMultiPageOptions.Style.BackColorGradientAngle = 90;
            this.groupPanelMultiPageOptions.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelMultiPageOptions.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelMultiPageOptions.Style.BorderBottomWidth = 1;
            this.groupPanelMultiPageOptions.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelMultiPageOptions.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelMultiPageOptions.Style.BorderLeftWidth = 1;
            this.groupPanelMultiPageOptions.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelMultiPageOptions.Style.BorderRightWidth = 1;
            this.groupPanelMultiPageOptions.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelMultiPageOptions.Style.BorderTopWidth = 1;
            this.groupPanelMultiPageOptions.Style.CornerDiameter = 4;
            this.groupPanelMultiPageOptions.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelMultiPageOptions.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelMultiPageOptions.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelMultiPageOptions.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelMultiPageOptions.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelMultiPageOptions.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelMultiPageOptions.TabIndex = 1;
            this.groupPanelMultiPageOptions.Text = "Mehrseitige Bilddateien";
            // 
            // checkBoxMaxPages
            // 
            this.checkBoxMaxPages.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMaxPages.BackgroundStyle.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMaxPages.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.checkBoxMaxPages.Location = new System.Drawing.Point(13, 13);
            this.checkBoxMaxPages.Name = "checkBoxMaxPages";
            this.checkBoxMaxPages.Size = new System.Drawing.Size(184, 20);
            this.checkBoxMaxPages.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.checkBoxMaxPages.TabIndex = 11;
            this.checkBoxMaxPages.Text = "Seitenzahl begrenzen auf";
            this.checkBoxMaxPages.CheckedChanged += new System.EventHandler(this.checkBoxMaxPages_CheckedChanged);
            // 
            // integerInputMaxPages
            // 
            this.integerInputMaxPages.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.integerInputMaxPages.BackgroundStyle.Class = "DateTimeInputBackground";
            this.integerInputMaxPages.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.integerInputMaxPages.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.integerInputMaxPages.Location = new System.Drawing.Point(203, 13);
            this.integerInputMaxPages.Name = "integerInputMaxPages";
            this.integerInputMaxPages.ShowUpDown = true;
            this.integerInputMaxPages.Size = new System.Drawing.Size(70, 20);
            this.integerInputMaxPages.TabIndex = 12;
            // 
            // FrmImageFileLoadOptions
            // 
            this.AcceptButton = this.buttonOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(316, 274);
            this.Controls.Add(this.panelEx1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmImageFileLoadOptions";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Laden Optionen";
            this.panelEx1.ResumeLayout(false);
            this.groupPanelOptionsVec.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.integerInputRasterizeResolutionVec)).EndInit();
            this.groupPanelOptionsDoc.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.integerInputRasterizeResolutionDoc)).EndInit();
            this.groupPanelMultiPageOptions.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.integerInputMaxPages)).EndInit();
            this.ResumeLayout(false);
        }

        private DevComponents.DotNetBar.PanelEx panelEx1;
        private DevComponents.DotNetBar.ButtonX buttonOK;
        private DevComponents.DotNetBar.ButtonX buttonCancel;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelMultiPageOptions;
        private DevComponents.Editors.IntegerInput integerInputMaxPages;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelOptionsDoc;
        private DevComponents.Editors.IntegerInput integerInputRasterizeResolutionDoc;
        private DevComponents.DotNetBar.LabelX labelRasterizeResolutionDoc;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelOptionsVec;
        private DevComponents.Editors.IntegerInput integerInputRasterizeResolutionVec;
        private DevComponents.DotNetBar.LabelX labelRasterizeResolutionVec;
        private DevComponents.DotNetBar.Controls.CheckBoxX checkBoxMaxPages;
    }
}
