namespace EasyRaster.UI
{
    partial class FrmConfigZooms
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen geloescht werden sollen.</param>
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmConfigZooms));
            this.panelClientArea = new DevComponents.DotNetBar.PanelEx();
            this.panelTop = new DevComponents.DotNetBar.PanelEx();
            this.labelX1 = new DevComponents.DotNetBar.LabelX();
            this.panelBottom = new DevComponents.DotNetBar.PanelEx();
            this.groupPanelZoomCoordinates = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.labelX9 = new DevComponents.DotNetBar.LabelX();
            this.labelX8 = new DevComponents.DotNetBar.LabelX();
            this.labelX7 = new DevComponents.DotNetBar.LabelX();
            this.labelX6 = new DevComponents.DotNetBar.LabelX();
            this.labelX2 = new DevComponents.DotNetBar.LabelX();
            this.textBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.textBoxY = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.textBoxWidth = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.textBoxHeight = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelX4 = new DevComponents.DotNetBar.LabelX();
            this.labelX3 = new DevComponents.DotNetBar.LabelX();
            this.labelX5 = new DevComponents.DotNetBar.LabelX();
            this.groupPanelLabelZoom = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.comboBoxLabelZoom = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.buttonOK = new DevComponents.DotNetBar.ButtonX();
            this.buttonCancel = new DevComponents.DotNetBar.ButtonX();
            this.groupPanelActiveLabelZoom = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.radioButtonZoom4 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButtonZoom3 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButtonZoom2 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.radioButtonZoom1 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.labelZoomRegion = new DevComponents.DotNetBar.LabelX();
            this.panelClientArea.SuspendLayout();
            this.panelTop.SuspendLayout();
            this.panelBottom.SuspendLayout();
            this.groupPanelZoomCoordinates.SuspendLayout();
            this.groupPanelLabelZoom.SuspendLayout();
            this.groupPanelActiveLabelZoom.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelClientArea
            // 
            this.panelClientArea.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelClientArea.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.panelClientArea.Controls.Add(this.panelTop);
            this.panelClientArea.Controls.Add(this.panelBottom);
            this.panelClientArea.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelClientArea.Location = new System.Drawing.Point(0, 0);
            this.panelClientArea.Name = "panelClientArea";
            this.panelClientArea.Size = new System.Drawing.Size(561, 588);
            this.panelClientArea.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.panelClientArea.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.panelClientArea.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.panelClientArea.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.panelClientArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.panelClientArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.panelClientArea.Style.GradientAngle = 90;
            this.panelClientArea.TabIndex = 0;
            // 
            // panelTop
            // 
            this.panelTop.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.panelTop.Controls.Add(this.labelX1);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Location = new System.Drawing.Point(0, 0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(561, 35);
            this.panelTop.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.panelTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.panelTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.panelTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.panelTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.panelTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.panelTop.Style.GradientAngle = 90;
            this.panelTop.TabIndex = 1;
            // 
            // labelX1
            // 
            this.labelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX1.Location = new System.Drawing.Point(11, 7);
            this.labelX1.Name = "labelX1";
            this.labelX1.Size = new System.Drawing.Size(535, 23);
            this.labelX1.TabIndex = 0;
            this.labelX1.Text = "Spannen Sie mit der Maus ein Rechteck auf. Dieses Rechteck ist Ihr Zoom-Bereich.";
            // 
            // panelBottom
            // 
            this.panelBottom.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelBottom.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.panelBottom.Controls.Add(this.groupPanelZoomCoordinates);
            this.panelBottom.Controls.Add(this.groupPanelLabelZoom);
            this.panelBottom.Controls.Add(this.buttonOK);
            this.panelBottom.Controls.Add(this.buttonCancel);
            this.panelBottom.Controls.Add(this.groupPanelActiveLabelZoom);
            this.panelBottom.Controls.Add(this.labelZoomRegion);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 371);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(561, 217);
            this.panelBottom.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.panelBottom.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.panelBottom.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.panelBottom.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.panelBottom.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.panelBottom.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.panelBottom.Style.GradientAngle = 90;
            this.panelBottom.TabIndex = 0;
            // 
            // groupPanelZoomCoordinates
            // 
            this.groupPanelZoomCoordinates.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelZoomCoordinates.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelZoomCoordinates.Controls.Add(this.labelX9);
            this.groupPanelZoomCoordinates.Controls.Add(this.labelX8);
            this.groupPanelZoomCoordinates.Controls.Add(this.labelX7);
            this.groupPanelZoomCoordinates.Controls.Add(this.labelX6);
            this.groupPanelZoomCoordinates.Controls.Add(this.labelX2);
            this.groupPanelZoomCoordinates.Controls.Add(this.textBoxX);
            this.groupPanelZoomCoordinates.Controls.Add(this.textBoxY);
            this.groupPanelZoomCoordinates.Controls.Add(this.textBoxWidth);
            this.groupPanelZoomCoordinates.Controls.Add(this.textBoxHeight);
            this.groupPanelZoomCoordinates.Controls.Add(this.labelX4);
            this.groupPanelZoomCoordinates.Controls.Add(this.labelX3);
            this.groupPanelZoomCoordinates.Controls.Add(this.labelX5);
            this.groupPanelZoomCoordinates.Location = new System.Drawing.Point(12, 29);
            this.groupPanelZoomCoordinates.Name = "groupPanelZoomCoordinates";
            this.groupPanelZoomCoordinates.Size = new System.Drawing.Size(227, 130);
            this.groupPanelZoomCoordinates.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelZoomCoordinates.Style.BackColorGradientAngle = 90;
            this.groupPanelZoomCoordinates.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelZoomCoordinates.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelZoomCoordinates.Style.BorderBottomWidth = 1;
            this.groupPanelZoomCoordinates.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelZoomCoordinates.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelZoomCoordinates.Style.BorderLeftWidth = 1;
            this.groupPanelZoomCoordinates.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelZoomCoordinates.Style.BorderRightWidth = 1;
            this.groupPanelZoomCoordinates.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelZoomCoordinates.Style.BorderTopWidth = 1;
            this.groupPanelZoomCoordinates.Style.CornerDiameter = 4;
            this.groupPanelZoomCoordinates.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelZoomCoordinates.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelZoomCoordinates.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelZoomCoordinates.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelZoomCoordinates.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelZoomCoordinates.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelZoomCoordinates.TabIndex = 3;
            this.groupPanelZoomCoordinates.Text = "Zoom-Koordinaten";
            // 
            // labelX9
            // 
            this.labelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX9.Location = new System.Drawing.Point(148, 84);
            this.labelX9.Name = "labelX9";
            this.labelX9.Size = new System.Drawing.Size(16, 20);
            this.labelX9.TabIndex = 12;
            this.labelX9.Text = "%";
            // 
            // labelX8
            // 
            this.labelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX8.Location = new System.Drawing.Point(149, 58);
            this.labelX8.Name = "labelX8";
            this.labelX8.Size = new System.Drawing.Size(16, 20);
            this.labelX8.TabIndex = 11;
            this.labelX8.Text = "%";
            // 
            // labelX7
            // 
            this.labelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX7.Location = new System.Drawing.Point(149, 31);
            this.labelX7.Name = "labelX7";
            this.labelX7.Size = new System.Drawing.Size(16, 20);
            this.labelX7.TabIndex = 10;
            this.labelX7.Text = "%";
            // 
            // labelX6
            // 
            this.labelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX6.Location = new System.Drawing.Point(149, 5);
            this.labelX6.Name = "labelX6";
            this.labelX6.Size = new System.Drawing.Size(16, 20);
            this.labelX6.TabIndex = 9;
            this.labelX6.Text = "%";
            // 
            // labelX2
            // 
            this.labelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX2.Location = new System.Drawing.Point(63, 6);
            this.labelX2.Name = "labelX2";
            this.labelX2.Size = new System.Drawing.Size(36, 20);
            this.labelX2.TabIndex = 1;
            this.labelX2.Text = "X";
            // 
            // textBoxX
            // 
            this.textBoxX.Border.Class = "TextBoxBorder";
            this.textBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxX.Enabled = false;
            this.textBoxX.Location = new System.Drawing.Point(105, 6);
            this.textBoxX.Name = "textBoxX";
            this.textBoxX.ReadOnly = true;
            this.textBoxX.Size = new System.Drawing.Size(38, 20);
            this.textBoxX.TabIndex = 31;
            // 
            // textBoxY
            // 
            this.textBoxY.Border.Class = "TextBoxBorder";
            this.textBoxY.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxY.Enabled = false;
            this.textBoxY.Location = new System.Drawing.Point(105, 32);
            this.textBoxY.Name = "textBoxY";
            this.textBoxY.ReadOnly = true;
            this.textBoxY.Size = new System.Drawing.Size(38, 20);
            this.textBoxY.TabIndex = 32;
            // 
            // textBoxWidth
            // 
            this.textBoxWidth.Border.Class = "TextBoxBorder";
            this.textBoxWidth.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxWidth.Enabled = false;
            this.textBoxWidth.Location = new System.Drawing.Point(104, 58);
            this.textBoxWidth.Name = "textBoxWidth";
            this.textBoxWidth.ReadOnly = true;
            this.textBoxWidth.Size = new System.Drawing.Size(38, 20);
            this.textBoxWidth.TabIndex = 34;
            // 
            // textBoxHeight
            // 
            this.textBoxHeight.BackColor = System.Drawing.SystemColors.Control;
            this.textBoxHeight.Border.Class = "TextBoxBorder";
            this.textBoxHeight.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxHeight.Enabled = false;
            this.textBoxHeight.Location = new System.Drawing.Point(104, 84);
            this.textBoxHeight.Name = "textBoxHeight";
            this.textBoxHeight.ReadOnly = true;
            this.textBoxHeight.Size = new System.Drawing.Size(38, 20);
            this.textBoxHeight.TabIndex = 35;
            // 
            // labelX4
            // 
            this.labelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX4.Location = new System.Drawing.Point(62, 84);
            this.labelX4.Name = "labelX4";
            this.labelX4.Size = new System.Drawing.Size(36, 20);
            this.labelX4.TabIndex = 6;
            this.labelX4.Text = "Höhe";
            // 
            // labelX3
            // 
            this.labelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX3.Location = new System.Drawing.Point(63, 32);
            this.labelX3.Name = "labelX3";
            this.labelX3.Size = new System.Drawing.Size(36, 20);
            this.labelX3.TabIndex = 2;
            this.labelX3.Text = "Y";
            // 
            // labelX5
            // 
            this.labelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX5.Location = new System.Drawing.Point(62, 58);
            this.labelX5.Name = "labelX5";
            this.labelX5.Size = new System.Drawing.Size(36, 20);
            this.labelX5.TabIndex = 5;
            this.labelX5.Text = "Breite";
            // 
            // groupPanelLabelZoom
            // 
            this.groupPanelLabelZoom.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelLabelZoom.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelLabelZoom.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelLabelZoom.Controls.Add(this.comboBoxLabelZoom);
            this.groupPanelLabelZoom.Location = new System.Drawing.Point(270, 29);
            this.groupPanelLabelZoom.Name = "groupPanelLabelZoom";
            this.groupPanelLabelZoom.Size = new System.Drawing.Size(276, 57);
            this.groupPanelLabelZoom.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelLabelZoom.Style.BackColorGradientAngle = 90;
            this.groupPanelLabelZoom.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelLabelZoom.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelLabelZoom.Style.BorderBottomWidth = 1;
            this.groupPanelLabelZoom.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelLabelZoom.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelLabelZoom.Style.BorderLeftWidth = 1;
            this.groupPanelLabelZoom.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelLabelZoom.Style.BorderRightWidth = 1;
            this.groupPanelLabelZoom.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelLabelZoom.Style.BorderTopWidth = 1;
            this.groupPanelLabelZoom.Style.CornerDiameter = 4;
            this.groupPanelLabelZoom.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelLabelZoom.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelLabelZoom.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelLabelZoom.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelLabelZoom.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelLabelZoom.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelLabelZoom.TabIndex = 4;
            this.groupPanelLabelZoom.Text = "Schriftfeld-Zoom";
            // 
            // comboBoxLabelZoom
            // 
            this.comboBoxLabelZoom.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.comboBoxLabelZoom.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboBoxLabelZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxLabelZoom.FormattingEnabled = true;
            this.comboBoxLabelZoom.ItemHeight = 14;
            this.comboBoxLabelZoom.Location = new System.Drawing.Point(75, 6);
            this.comboBoxLabelZoom.Name = "comboBoxLabelZoom";
            this.comboBoxLabelZoom.Size = new System.Drawing.Size(121, 20);
            this.comboBoxLabelZoom.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.comboBoxLabelZoom.TabIndex = 41;
            this.comboBoxLabelZoom.SelectedIndexChanged += new System.EventHandler(this.comboBoxLabelZoom_SelectedIndexChanged);
            // 
            // buttonOK
            // 
            this.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOK.Location = new System.Drawing.Point(471, 182);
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
            this.buttonCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(390, 182);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(75, 23);
            this.buttonCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonCancel.TabIndex = 61;
            this.buttonCancel.Text = "&Abbrechen";
            // 
            // groupPanelActiveLabelZoom
            // 
            this.groupPanelActiveLabelZoom.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelActiveLabelZoom.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelActiveLabelZoom.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelActiveLabelZoom.Controls.Add(this.radioButtonZoom4);
            this.groupPanelActiveLabelZoom.Controls.Add(this.radioButtonZoom3);
            this.groupPanelActiveLabelZoom.Controls.Add(this.radioButtonZoom2);
            this.groupPanelActiveLabelZoom.Controls.Add(this.radioButtonZoom1);
            this.groupPanelActiveLabelZoom.Location = new System.Drawing.Point(270, 102);
            this.groupPanelActiveLabelZoom.Name = "groupPanelActiveLabelZoom";
            this.groupPanelActiveLabelZoom.Size = new System.Drawing.Size(276, 57);
            this.groupPanelActiveLabelZoom.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelActiveLabelZoom.Style.BackColorGradientAngle = 90;
            this.groupPanelActiveLabelZoom.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelActiveLabelZoom.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelActiveLabelZoom.Style.BorderBottomWidth = 1;
            this.groupPanelActiveLabelZoom.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelActiveLabelZoom.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelActiveLabelZoom.Style.BorderLeftWidth = 1;
            this.groupPanelActiveLabelZoom.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelActiveLabelZoom.Style.BorderRightWidth = 1;
            this.groupPanelActiveLabelZoom.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelActiveLabelZoom.Style.BorderTopWidth = 1;
            this.groupPanelActiveLabelZoom.Style.CornerDiameter = 4;
            this.groupPanelActiveLabelZoom.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelActiveLabelZoom.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelActiveLabelZoom.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelActiveLabelZoom.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelActiveLabelZoom.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelActiveLabelZoom.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelActiveLabelZoom.TabIndex = 5;
            this.groupPanelActiveLabelZoom.Text = "Aktiver Schriftfeld-Zoom";
            this.groupPanelActiveLabelZoom.Visible = false;
            // 
            // radioButtonZoom4
            // 
            this.radioButtonZoom4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonZoom4.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonZoom4.Location = new System.Drawing.Point(205, 3);
            this.radioButtonZoom4.Name = "radioButtonZoom4";
            this.radioButtonZoom4.Size = new System.Drawing.Size(62, 23);
            this.radioButtonZoom4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.radioButtonZoom4.TabIndex = 54;
            this.radioButtonZoom4.Text = "Zoom 4";
            // 
            // radioButtonZoom3
            // 
            this.radioButtonZoom3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonZoom3.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonZoom3.Location = new System.Drawing.Point(139, 3);
            this.radioButtonZoom3.Name = "radioButtonZoom3";
            this.radioButtonZoom3.Size = new System.Drawing.Size(62, 23);
            this.radioButtonZoom3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.radioButtonZoom3.TabIndex = 53;
            this.radioButtonZoom3.Text = "Zoom 3";
            // 
            // radioButtonZoom2
            // 
            this.radioButtonZoom2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonZoom2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonZoom2.Location = new System.Drawing.Point(71, 3);
            this.radioButtonZoom2.Name = "radioButtonZoom2";
            this.radioButtonZoom2.Size = new System.Drawing.Size(62, 23);
            this.radioButtonZoom2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.radioButtonZoom2.TabIndex = 52;
            this.radioButtonZoom2.Text = "Zoom 2";
            // 
            // radioButtonZoom1
            // 
            this.radioButtonZoom1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.radioButtonZoom1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.radioButtonZoom1.Location = new System.Drawing.Point(3, 3);
            this.radioButtonZoom1.Name = "radioButtonZoom1";
            this.radioButtonZoom1.Size = new System.Drawing.Size(62, 23);
            this.radioButtonZoom1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.radioButtonZoom1.TabIndex = 51;
            this.radioButtonZoom1.Text = "Zoom 1";
            // 
            // labelZoomRegion
            // 
            this.labelZoomRegion.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.labelZoomRegion.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelZoomRegion.Location = new System.Drawing.Point(0, 0);
            this.labelZoomRegion.Name = "labelZoomRegion";
            this.labelZoomRegion.Size = new System.Drawing.Size(561, 23);
            this.labelZoomRegion.TabIndex = 0;
            this.labelZoomRegion.Text = "Zoom-Bereich";
            this.labelZoomRegion.TextAlignment = System.Drawing.StringAlignment.Center;
            // 
            // FrmConfigZooms
            // 
            this.AcceptButton = this.buttonOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(561, 588);
            this.Controls.Add(this.panelClientArea);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmConfigZooms";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Zoom-Bereiche";
            this.Load += new System.EventHandler(this.FrmZooms_Load);
            this.panelClientArea.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.panelBottom.ResumeLayout(false);
            this.groupPanelZoomCoordinates.ResumeLayout(false);
            this.groupPanelLabelZoom.ResumeLayout(false);
            this.groupPanelActiveLabelZoom.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private DevComponents.DotNetBar.PanelEx panelClientArea;
        private DevComponents.DotNetBar.PanelEx panelTop;
        private DevComponents.DotNetBar.LabelX labelX1;
        private DevComponents.DotNetBar.PanelEx panelBottom;
        private DevComponents.DotNetBar.ButtonX buttonOK;
        private DevComponents.DotNetBar.ButtonX buttonCancel;
        private DevComponents.DotNetBar.Controls.ComboBoxEx comboBoxLabelZoom;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelActiveLabelZoom;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonZoom4;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonZoom3;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonZoom2;
        private DevComponents.DotNetBar.Controls.CheckBoxX radioButtonZoom1;
        private DevComponents.DotNetBar.Controls.TextBoxX textBoxHeight;
        private DevComponents.DotNetBar.Controls.TextBoxX textBoxWidth;
        private DevComponents.DotNetBar.LabelX labelX4;
        private DevComponents.DotNetBar.LabelX labelX5;
        private DevComponents.DotNetBar.Controls.TextBoxX textBoxY;
        private DevComponents.DotNetBar.Controls.TextBoxX textBoxX;
        private DevComponents.DotNetBar.LabelX labelX3;
        private DevComponents.DotNetBar.LabelX labelX2;
        private DevComponents.DotNetBar.LabelX labelZoomRegion;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelLabelZoom;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelZoomCoordinates;
        private DevComponents.DotNetBar.LabelX labelX9;
        private DevComponents.DotNetBar.LabelX labelX8;
        private DevComponents.DotNetBar.LabelX labelX7;
        private DevComponents.DotNetBar.LabelX labelX6;
    }
}
