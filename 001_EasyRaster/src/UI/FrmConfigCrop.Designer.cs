namespace EasyRaster.UI
{
    partial class FrmConfigCrop
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmConfigCrop));
            this.panelEx1 = new DevComponents.DotNetBar.PanelEx();
            this.groupPanelManual = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.buttonConfigZoom = new DevComponents.DotNetBar.ButtonX();
            this.comboBoxPickPoint2 = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.comboBoxPickPoint1 = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.labelPickPoint2 = new DevComponents.DotNetBar.LabelX();
            this.labelPickPoint1 = new DevComponents.DotNetBar.LabelX();
            this.checkBoxUsePickPoints = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.buttonOK = new DevComponents.DotNetBar.ButtonX();
            this.buttonCancel = new DevComponents.DotNetBar.ButtonX();
            this.groupPanelFrame = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.comboBoxFrame = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.checkBoxUseFrame = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.groupPanelAuto = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.checkBoxPreZoomAll = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.checkBoxUseAutoFrame = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.panelEx1.SuspendLayout();
            this.groupPanelManual.SuspendLayout();
            this.groupPanelFrame.SuspendLayout();
            this.groupPanelAuto.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelEx1
            // 
            this.panelEx1.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.panelEx1.Controls.Add(this.groupPanelManual);
            this.panelEx1.Controls.Add(this.buttonOK);
            this.panelEx1.Controls.Add(this.buttonCancel);
            this.panelEx1.Controls.Add(this.groupPanelFrame);
            this.panelEx1.Controls.Add(this.groupPanelAuto);
            this.panelEx1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelEx1.Location = new System.Drawing.Point(0, 0);
            this.panelEx1.Name = "panelEx1";
            this.panelEx1.Size = new System.Drawing.Size(277, 321);
            this.panelEx1.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.panelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.panelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.panelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.panelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.panelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.panelEx1.Style.GradientAngle = 90;
            this.panelEx1.TabIndex = 7;
            // 
            // groupPanelManual
            // 
            this.groupPanelManual.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelManual.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelManual.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelManual.Controls.Add(this.buttonConfigZoom);
            this.groupPanelManual.Controls.Add(this.comboBoxPickPoint2);
            this.groupPanelManual.Controls.Add(this.comboBoxPickPoint1);
            this.groupPanelManual.Controls.Add(this.labelPickPoint2);
            this.groupPanelManual.Controls.Add(this.labelPickPoint1);
            this.groupPanelManual.Controls.Add(this.checkBoxUsePickPoints);
            this.groupPanelManual.Location = new System.Drawing.Point(12, 12);
            this.groupPanelManual.Name = "groupPanelManual";
            this.groupPanelManual.Size = new System.Drawing.Size(253, 128);
            this.groupPanelManual.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelManual.Style.BackColorGradientAngle = 90;
            this.groupPanelManual.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelManual.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelManual.Style.BorderBottomWidth = 1;
            this.groupPanelManual.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelManual.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelManual.Style.BorderLeftWidth = 1;
            this.groupPanelManual.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelManual.Style.BorderRightWidth = 1;
            this.groupPanelManual.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelManual.Style.BorderTopWidth = 1;
            this.groupPanelManual.Style.CornerDiameter = 4;
            this.groupPanelManual.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelManual.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelManual.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelManual.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelManual.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelManual.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelManual.TabIndex = 1;
            this.groupPanelManual.Text = "Manuell";
            // 
            // buttonConfigZoom
            // 
            this.buttonConfigZoom.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonConfigZoom.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonConfigZoom.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonConfigZoom.Location = new System.Drawing.Point(123, 81);
            this.buttonConfigZoom.Name = "buttonConfigZoom";
            this.buttonConfigZoom.Size = new System.Drawing.Size(121, 23);
            this.buttonConfigZoom.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonConfigZoom.TabIndex = 4;
            this.buttonConfigZoom.Text = "Zoom...";
            this.buttonConfigZoom.Click += new System.EventHandler(this.buttonConfigZoom_Click);
            // 
            // comboBoxPickPoint2
            // 
            this.comboBoxPickPoint2.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.comboBoxPickPoint2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboBoxPickPoint2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxPickPoint2.FormattingEnabled = true;
            this.comboBoxPickPoint2.ItemHeight = 14;
            this.comboBoxPickPoint2.Location = new System.Drawing.Point(123, 55);
            this.comboBoxPickPoint2.Name = "comboBoxPickPoint2";
            this.comboBoxPickPoint2.Size = new System.Drawing.Size(121, 20);
            this.comboBoxPickPoint2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.comboBoxPickPoint2.TabIndex = 3;
            // 
            // comboBoxPickPoint1
            // 
            this.comboBoxPickPoint1.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.comboBoxPickPoint1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboBoxPickPoint1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxPickPoint1.FormattingEnabled = true;
            this.comboBoxPickPoint1.ItemHeight = 14;
            this.comboBoxPickPoint1.Location = new System.Drawing.Point(123, 29);
            this.comboBoxPickPoint1.Name = "comboBoxPickPoint1";
            this.comboBoxPickPoint1.Size = new System.Drawing.Size(121, 20);
            this.comboBoxPickPoint1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.comboBoxPickPoint1.TabIndex = 2;
            // 
            // labelPickPoint2
            // 
            this.labelPickPoint2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelPickPoint2.Location = new System.Drawing.Point(23, 55);
            this.labelPickPoint2.Name = "labelPickPoint2";
            this.labelPickPoint2.Size = new System.Drawing.Size(94, 20);
            this.labelPickPoint2.TabIndex = 14;
            this.labelPickPoint2.Text = "Punkt 2";
            // 
            // labelPickPoint1
            // 
            this.labelPickPoint1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelPickPoint1.Location = new System.Drawing.Point(23, 29);
            this.labelPickPoint1.Name = "labelPickPoint1";
            this.labelPickPoint1.Size = new System.Drawing.Size(94, 20);
            this.labelPickPoint1.TabIndex = 13;
            this.labelPickPoint1.Text = "Punkt 1";
            // 
            // checkBoxUsePickPoints
            // 
            this.checkBoxUsePickPoints.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.checkBoxUsePickPoints.Location = new System.Drawing.Point(3, 3);
            this.checkBoxUsePickPoints.Name = "checkBoxUsePickPoints";
            this.checkBoxUsePickPoints.Size = new System.Drawing.Size(241, 20);
            this.checkBoxUsePickPoints.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.checkBoxUsePickPoints.TabIndex = 1;
            this.checkBoxUsePickPoints.Text = "Über Eckpunkte";
            this.checkBoxUsePickPoints.CheckedChanged += new System.EventHandler(this.checkBoxUsePickPoints_CheckedChanged);
            // 
            // buttonOK
            // 
            this.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOK.Location = new System.Drawing.Point(190, 286);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Size = new System.Drawing.Size(75, 23);
            this.buttonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonOK.TabIndex = 9;
            this.buttonOK.Text = "&OK";
            this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(109, 286);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(75, 23);
            this.buttonCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonCancel.TabIndex = 10;
            this.buttonCancel.Text = "&Abbrechen";
            // 
            // groupPanelFrame
            // 
            this.groupPanelFrame.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelFrame.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelFrame.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelFrame.Controls.Add(this.comboBoxFrame);
            this.groupPanelFrame.Controls.Add(this.checkBoxUseFrame);
            this.groupPanelFrame.Location = new System.Drawing.Point(12, 225);
            this.groupPanelFrame.Name = "groupPanelFrame";
            this.groupPanelFrame.Size = new System.Drawing.Size(253, 47);
            this.groupPanelFrame.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelFrame.Style.BackColorGradientAngle = 90;
            this.groupPanelFrame.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelFrame.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelFrame.Style.BorderBottomWidth = 1;
            this.groupPanelFrame.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelFrame.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelFrame.Style.BorderLeftWidth = 1;
            this.groupPanelFrame.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelFrame.Style.BorderRightWidth = 1;
            this.groupPanelFrame.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelFrame.Style.BorderTopWidth = 1;
            this.groupPanelFrame.Style.CornerDiameter = 4;
            this.groupPanelFrame.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelFrame.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelFrame.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelFrame.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelFrame.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelFrame.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelFrame.TabIndex = 3;
            this.groupPanelFrame.Text = "Rahmen";
            this.groupPanelFrame.TitleImagePosition = DevComponents.DotNetBar.eTitleImagePosition.Center;
            // 
            // comboBoxFrame
            // 
            this.comboBoxFrame.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.comboBoxFrame.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboBoxFrame.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxFrame.FormattingEnabled = true;
            this.comboBoxFrame.ItemHeight = 14;
            this.comboBoxFrame.Location = new System.Drawing.Point(123, 3);
            this.comboBoxFrame.Name = "comboBoxFrame";
            this.comboBoxFrame.Size = new System.Drawing.Size(121, 20);
            this.comboBoxFrame.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.comboBoxFrame.TabIndex = 8;
            // 
            // checkBoxUseFrame
            // 
            this.checkBoxUseFrame.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.checkBoxUseFrame.Location = new System.Drawing.Point(3, 3);
            this.checkBoxUseFrame.Name = "checkBoxUseFrame";
            this.checkBoxUseFrame.Size = new System.Drawing.Size(114, 20);
            this.checkBoxUseFrame.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.checkBoxUseFrame.TabIndex = 7;
            this.checkBoxUseFrame.Text = "Rahmen angeben";
            this.checkBoxUseFrame.CheckedChanged += new System.EventHandler(this.checkBoxUseFrame_CheckedChanged);
            // 
            // groupPanelAuto
            // 
            this.groupPanelAuto.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelAuto.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelAuto.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelAuto.Controls.Add(this.checkBoxPreZoomAll);
            this.groupPanelAuto.Controls.Add(this.checkBoxUseAutoFrame);
            this.groupPanelAuto.Location = new System.Drawing.Point(12, 146);
            this.groupPanelAuto.Name = "groupPanelAuto";
            this.groupPanelAuto.Size = new System.Drawing.Size(253, 73);
            this.groupPanelAuto.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelAuto.Style.BackColorGradientAngle = 90;
            this.groupPanelAuto.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelAuto.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelAuto.Style.BorderBottomWidth = 1;
            this.groupPanelAuto.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelAuto.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelAuto.Style.BorderLeftWidth = 1;
            this.groupPanelAuto.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelAuto.Style.BorderRightWidth = 1;
            this.groupPanelAuto.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelAuto.Style.BorderTopWidth = 1;
            this.groupPanelAuto.Style.CornerDiameter = 4;
            this.groupPanelAuto.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelAuto.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelAuto.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelAuto.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelAuto.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelAuto.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelAuto.TabIndex = 2;
            this.groupPanelAuto.Text = "Automatisch";
            // 
            // checkBoxPreZoomAll
            // 
            this.checkBoxPreZoomAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.checkBoxPreZoomAll.Location = new System.Drawing.Point(18, 29);
            this.checkBoxPreZoomAll.Name = "checkBoxPreZoomAll";
            this.checkBoxPreZoomAll.Size = new System.Drawing.Size(226, 20);
            this.checkBoxPreZoomAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.checkBoxPreZoomAll.TabIndex = 6;
            this.checkBoxPreZoomAll.Text = "Vorher Zoom 100%";
            // 
            // checkBoxUseAutoFrame
            // 
            this.checkBoxUseAutoFrame.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.checkBoxUseAutoFrame.Location = new System.Drawing.Point(3, 3);
            this.checkBoxUseAutoFrame.Name = "checkBoxUseAutoFrame";
            this.checkBoxUseAutoFrame.Size = new System.Drawing.Size(241, 20);
            this.checkBoxUseAutoFrame.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.checkBoxUseAutoFrame.TabIndex = 5;
            this.checkBoxUseAutoFrame.Text = "Rahmen finden";
            this.checkBoxUseAutoFrame.CheckedChanged += new System.EventHandler(this.checkBoxUseAutoFrame_CheckedChanged);
            // 
            // FrmConfigCrop
            // 
            this.AcceptButton = this.buttonOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(277, 321);
            this.Controls.Add(this.panelEx1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmConfigCrop";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Beschneiden";
            this.panelEx1.ResumeLayout(false);
            this.groupPanelManual.ResumeLayout(false);
            this.groupPanelFrame.ResumeLayout(false);
            this.groupPanelAuto.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private DevComponents.DotNetBar.PanelEx panelEx1;
        private DevComponents.DotNetBar.ButtonX buttonOK;
        private DevComponents.DotNetBar.ButtonX buttonCancel;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelFrame;
        private DevComponents.DotNetBar.Controls.ComboBoxEx comboBoxFrame;
        private DevComponents.DotNetBar.Controls.CheckBoxX checkBoxUseFrame;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelAuto;
        private DevComponents.DotNetBar.Controls.CheckBoxX checkBoxPreZoomAll;
        private DevComponents.DotNetBar.Controls.CheckBoxX checkBoxUseAutoFrame;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelManual;
        private DevComponents.DotNetBar.ButtonX buttonConfigZoom;
        private DevComponents.DotNetBar.Controls.ComboBoxEx comboBoxPickPoint2;
        private DevComponents.DotNetBar.Controls.ComboBoxEx comboBoxPickPoint1;
        private DevComponents.DotNetBar.LabelX labelPickPoint2;
        private DevComponents.DotNetBar.LabelX labelPickPoint1;
        private DevComponents.DotNetBar.Controls.CheckBoxX checkBoxUsePickPoints;
    }
}
