using System;

namespace EasyRaster.UI
{
	partial class FrmConfigDeskew
	{
		System.ComponentModel.IContainer components = null;
		DevComponents.DotNetBar.PanelEx panelEx1;
		DevComponents.DotNetBar.ButtonX buttonOK;
		DevComponents.DotNetBar.ButtonX buttonCancel;
		DevComponents.DotNetBar.Controls.GroupPanel groupPanelManual;
		DevComponents.DotNetBar.ButtonX buttonConfigZoom;
		DevComponents.DotNetBar.Controls.ComboBoxEx comboBoxPickPoint2;
		DevComponents.DotNetBar.Controls.ComboBoxEx comboBoxPickPoint1;
		DevComponents.DotNetBar.LabelX labelPickPoint2;
		DevComponents.DotNetBar.LabelX labelPickPoint1;
		DevComponents.DotNetBar.Controls.CheckBoxX checkBoxUsePickPoints;
		DevComponents.DotNetBar.Controls.GroupPanel groupPanelAuto;
		DevComponents.DotNetBar.Controls.TextBoxX textBoxAngle;
		DevComponents.DotNetBar.Controls.CheckBoxX radioButtonAngle;
		DevComponents.DotNetBar.Controls.CheckBoxX radioButtonEstimateAngle;
		DevComponents.DotNetBar.Controls.CheckBoxX checkBoxAutoDeskew;


		protected override void Dispose(Boolean disposing)
		{
			if (disposing && (components != null))
				components.Dispose();
			base.Dispose(disposing);
		}


		#region Vom Windows Form-Designer generierter Code

		/// <summary>
		/// Erforderliche Methode für die Designerunterstützung.
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmConfigDeskew));
			this.panelEx1 = new DevComponents.DotNetBar.PanelEx();
			this.buttonOK = new DevComponents.DotNetBar.ButtonX();
			this.buttonCancel = new DevComponents.DotNetBar.ButtonX();
			this.groupPanelManual = new DevComponents.DotNetBar.Controls.GroupPanel();
			this.buttonConfigZoom = new DevComponents.DotNetBar.ButtonX();
			this.comboBoxPickPoint2 = new DevComponents.DotNetBar.Controls.ComboBoxEx();
			this.comboBoxPickPoint1 = new DevComponents.DotNetBar.Controls.ComboBoxEx();
			this.labelPickPoint2 = new DevComponents.DotNetBar.LabelX();
			this.labelPickPoint1 = new DevComponents.DotNetBar.LabelX();
			this.checkBoxUsePickPoints = new DevComponents.DotNetBar.Controls.CheckBoxX();
			this.groupPanelAuto = new DevComponents.DotNetBar.Controls.GroupPanel();
			this.textBoxAngle = new DevComponents.DotNetBar.Controls.TextBoxX();
			this.radioButtonAngle = new DevComponents.DotNetBar.Controls.CheckBoxX();
			this.radioButtonEstimateAngle = new DevComponents.DotNetBar.Controls.CheckBoxX();
			this.checkBoxAutoDeskew = new DevComponents.DotNetBar.Controls.CheckBoxX();
			this.panelEx1.SuspendLayout();
			this.groupPanelManual.SuspendLayout();
			this.groupPanelAuto.SuspendLayout();
			this.SuspendLayout();
			// 
			// panelEx1
			// 
			this.panelEx1.CanvasColor = System.Drawing.SystemColors.Control;
			this.panelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.panelEx1.Controls.Add(this.buttonOK);
			this.panelEx1.Controls.Add(this.buttonCancel);
			this.panelEx1.Controls.Add(this.groupPanelManual);
			this.panelEx1.Controls.Add(this.groupPanelAuto);
			this.panelEx1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelEx1.Location = new System.Drawing.Point(0, 0);
			this.panelEx1.Name = "panelEx1";
			this.panelEx1.Size = new System.Drawing.Size(285, 293);
			this.panelEx1.Style.Alignment = System.Drawing.StringAlignment.Center;
			this.panelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
			this.panelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
			this.panelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
			this.panelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.panelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.panelEx1.Style.GradientAngle = 90;
			this.panelEx1.TabIndex = 4;
			// 
			// buttonOK
			// 
			this.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
			this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonOK.Location = new System.Drawing.Point(198, 258);
			this.buttonOK.Name = "buttonOK";
			this.buttonOK.Size = new System.Drawing.Size(75, 23);
			this.buttonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonOK.TabIndex = 10;
			this.buttonOK.Text = "&OK";
			this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
			// 
			// buttonCancel
			// 
			this.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Location = new System.Drawing.Point(117, 258);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(75, 23);
			this.buttonCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonCancel.TabIndex = 11;
			this.buttonCancel.Text = "&Abbrechen";
			// 
			// groupPanelManual
			// 
			this.groupPanelManual.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
			this.groupPanelManual.CanvasColor = System.Drawing.SystemColors.Control;
			this.groupPanelManual.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
			this.groupPanelManual.Controls.Add(this.buttonConfigZoom);
			this.groupPanelManual.Controls.Add(this.comboBoxPickPoint2);
			this.groupPanelManual.Controls.Add(this.comboBoxPickPoint1);
			this.groupPanelManual.Controls.Add(this.labelPickPoint2);
			this.groupPanelManual.Controls.Add(this.labelPickPoint1);
			this.groupPanelManual.Controls.Add(this.checkBoxUsePickPoints);
			this.groupPanelManual.Location = new System.Drawing.Point(12, 117);
			this.groupPanelManual.Name = "groupPanelManual";
			this.groupPanelManual.Size = new System.Drawing.Size(261, 128);
			// 
			// 
			// 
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
			// 
			// 
			// 
			this.groupPanelManual.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// 
			// 
			this.groupPanelManual.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.groupPanelManual.TabIndex = 1;
			this.groupPanelManual.Text = "Manuell";
			// 
			// buttonConfigZoom
			// 
			this.buttonConfigZoom.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonConfigZoom.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonConfigZoom.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
			this.buttonConfigZoom.Location = new System.Drawing.Point(131, 81);
			this.buttonConfigZoom.Name = "buttonConfigZoom";
			this.buttonConfigZoom.Size = new System.Drawing.Size(121, 23);
			this.buttonConfigZoom.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonConfigZoom.TabIndex = 9;
			this.buttonConfigZoom.Text = "Zoom...";
			this.buttonConfigZoom.Click += new System.EventHandler(this.buttonConfigZoom_Click);
			// 
			// comboBoxPickPoint2
			// 
			this.comboBoxPickPoint2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.comboBoxPickPoint2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
			this.comboBoxPickPoint2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxPickPoint2.FormattingEnabled = true;
			this.comboBoxPickPoint2.ItemHeight = 14;
			this.comboBoxPickPoint2.Location = new System.Drawing.Point(131, 55);
			this.comboBoxPickPoint2.Name = "comboBoxPickPoint2";
			this.comboBoxPickPoint2.Size = new System.Drawing.Size(121, 20);
			this.comboBoxPickPoint2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.comboBoxPickPoint2.TabIndex = 8;
			// 
			// comboBoxPickPoint1
			// 
			this.comboBoxPickPoint1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.comboBoxPickPoint1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
			this.comboBoxPickPoint1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxPickPoint1.FormattingEnabled = true;
			this.comboBoxPickPoint1.ItemHeight = 14;
			this.comboBoxPickPoint1.Location = new System.Drawing.Point(131, 29);
			this.comboBoxPickPoint1.Name = "comboBoxPickPoint1";
			this.comboBoxPickPoint1.Size = new System.Drawing.Size(121, 20);
			this.comboBoxPickPoint1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.comboBoxPickPoint1.TabIndex = 7;
			// 
			// labelPickPoint2
			// 
			// 
			// 
			// 
			this.labelPickPoint2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelPickPoint2.Location = new System.Drawing.Point(23, 55);
			this.labelPickPoint2.Name = "labelPickPoint2";
			this.labelPickPoint2.Size = new System.Drawing.Size(75, 20);
			this.labelPickPoint2.TabIndex = 2;
			this.labelPickPoint2.Text = "Punkt 2";
			// 
			// labelPickPoint1
			// 
			// 
			// 
			// 
			this.labelPickPoint1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelPickPoint1.Location = new System.Drawing.Point(23, 29);
			this.labelPickPoint1.Name = "labelPickPoint1";
			this.labelPickPoint1.Size = new System.Drawing.Size(75, 20);
			this.labelPickPoint1.TabIndex = 1;
			this.labelPickPoint1.Text = "Punkt 1";
			// 
			// checkBoxUsePickPoints
			// 
			// 
			// 
			// 
			this.checkBoxUsePickPoints.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.checkBoxUsePickPoints.Location = new System.Drawing.Point(3, 3);
			this.checkBoxUsePickPoints.Name = "checkBoxUsePickPoints";
			this.checkBoxUsePickPoints.Size = new System.Drawing.Size(249, 20);
			this.checkBoxUsePickPoints.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.checkBoxUsePickPoints.TabIndex = 6;
			this.checkBoxUsePickPoints.Text = "Über 2 Punkte ausrichten";
			this.checkBoxUsePickPoints.CheckedChanged += new System.EventHandler(this.checkBoxUsePickPoints_CheckedChanged);
			// 
			// groupPanelAuto
			// 
			this.groupPanelAuto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
			this.groupPanelAuto.CanvasColor = System.Drawing.SystemColors.Control;
			this.groupPanelAuto.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
			this.groupPanelAuto.Controls.Add(this.textBoxAngle);
			this.groupPanelAuto.Controls.Add(this.radioButtonAngle);
			this.groupPanelAuto.Controls.Add(this.radioButtonEstimateAngle);
			this.groupPanelAuto.Controls.Add(this.checkBoxAutoDeskew);
			this.groupPanelAuto.Location = new System.Drawing.Point(12, 12);
			this.groupPanelAuto.Name = "groupPanelAuto";
			this.groupPanelAuto.Size = new System.Drawing.Size(261, 99);
			// 
			// 
			// 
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
			// 
			// 
			// 
			this.groupPanelAuto.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// 
			// 
			this.groupPanelAuto.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.groupPanelAuto.TabIndex = 0;
			this.groupPanelAuto.Text = "Automatisch";
			// 
			// textBoxAngle
			// 
			this.textBoxAngle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Right)));
			// 
			// 
			// 
			this.textBoxAngle.Border.Class = "TextBoxBorder";
			this.textBoxAngle.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.textBoxAngle.Location = new System.Drawing.Point(183, 55);
			this.textBoxAngle.Name = "textBoxAngle";
			this.textBoxAngle.Size = new System.Drawing.Size(69, 20);
			this.textBoxAngle.TabIndex = 5;
			// 
			// radioButtonAngle
			// 
			// 
			// 
			// 
			this.radioButtonAngle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.radioButtonAngle.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
			this.radioButtonAngle.Location = new System.Drawing.Point(17, 55);
			this.radioButtonAngle.Name = "radioButtonAngle";
			this.radioButtonAngle.Size = new System.Drawing.Size(160, 20);
			this.radioButtonAngle.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.radioButtonAngle.TabIndex = 4;
			this.radioButtonAngle.Text = "Winkel festlegen in Grad";
			this.radioButtonAngle.CheckedChanged += new System.EventHandler(this.radioButtonAngle_CheckedChanged);
			// 
			// radioButtonEstimateAngle
			// 
			// 
			// 
			// 
			this.radioButtonEstimateAngle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.radioButtonEstimateAngle.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
			this.radioButtonEstimateAngle.Location = new System.Drawing.Point(17, 29);
			this.radioButtonEstimateAngle.Name = "radioButtonEstimateAngle";
			this.radioButtonEstimateAngle.Size = new System.Drawing.Size(174, 20);
			this.radioButtonEstimateAngle.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.radioButtonEstimateAngle.TabIndex = 3;
			this.radioButtonEstimateAngle.Text = "Winkel schätzen";
			this.radioButtonEstimateAngle.CheckedChanged += new System.EventHandler(this.radioButtonEstimateAngle_CheckedChanged);
			// 
			// checkBoxAutoDeskew
			// 
			// 
			// 
			// 
			this.checkBoxAutoDeskew.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.checkBoxAutoDeskew.Location = new System.Drawing.Point(3, 3);
			this.checkBoxAutoDeskew.Name = "checkBoxAutoDeskew";
			this.checkBoxAutoDeskew.Size = new System.Drawing.Size(249, 20);
			this.checkBoxAutoDeskew.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.checkBoxAutoDeskew.TabIndex = 2;
			this.checkBoxAutoDeskew.Text = "Automatisch ausrichten";
			this.checkBoxAutoDeskew.CheckedChanged += new System.EventHandler(this.checkBoxAutoDeskew_CheckedChanged);
			// 
			// FrmConfigDeskew
			// 
			this.AcceptButton = this.buttonOK;
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(285, 293);
			this.Controls.Add(this.panelEx1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FrmConfigDeskew";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Zeichnungen ausrichten";
			this.panelEx1.ResumeLayout(false);
			this.groupPanelManual.ResumeLayout(false);
			this.groupPanelAuto.ResumeLayout(false);
			this.ResumeLayout(false);

		}

		#endregion
	}
}
