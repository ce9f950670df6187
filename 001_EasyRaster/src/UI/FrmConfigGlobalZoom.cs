/*
 * A modal dialog where the user picks one of six zoom regions with buttons, and each pick opens a
 * FrmConfigZooms editor for that region's zoom entries from the shared GlobalZoom instance. The
 * editor works on clones, and the clones are written back into the originals only when it returns
 * OK, so cancelling the editor leaves the shared zooms unchanged. The OK button of this dialog
 * saves GlobalZoom to XML. Cancel has no handler and only closes, so edits already copied back
 * stay in memory without being saved.
 */
using DevComponents.DotNetBar;
using EasyRaster.Properties;
using EasyRaster.WF;
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace EasyRaster.UI
{
	public class FrmConfigGlobalZoom : Form
	{
		/// <summary>
		/// Set by each button handler right before the instance ExecuteZoomConfigurator reads it.
		/// </summary>
		private ZoomRegion zoomRegion;
		private System.ComponentModel.IContainer components;

		public FrmConfigGlobalZoom()
		{
			InitializeComponent();
			this.Icon = Resources.easyRasterIcon32x32;
		}

		private void ExecuteZoomConfigurator()
		{
			FrmConfigGlobalZoom.ExecuteZoomConfigurator(this.zoomRegion);
		}

		/// <summary>
		/// The dictionary maps each clone back to its source entry for the later write-back. Any
		/// exception thrown inside the try is shown as a German error box naming the region.
		/// </summary>
		public static void ExecuteZoomConfigurator(ZoomRegion zoomRegion)
		{
			int count = GlobalZoom.Instance.GetCountZooms(zoomRegion);
			try
			{
				var copyToOriginal = new Dictionary<Zoom, Zoom>(count);
				var list = new List<Zoom>(count);
				for (int i = 0; i < count; i++)
				{
					var original = GlobalZoom.Instance.GetZoom(zoomRegion, i);
					var copy = original.Clone();
					copyToOriginal.Add(copy, original);
					list.Add(copy);
				}
				using (FrmConfigZooms frmConfigZooms = new FrmConfigZooms(zoomRegion, list))
				{
					DialogResult result = frmConfigZooms.ShowDialog();
					if (result == DialogResult.OK)
					{
						// apply changes to original
						foreach (var pair in copyToOriginal)
						{
							// Copies into the existing original objects, so every other holder of
							// those references sees the new values. With a count of 3, all three
							// originals are overwritten, including any the user left unchanged.
							pair.Value.CopyFrom(pair.Key);
						}
					}
				}
			}
			catch (Exception ex)
			{
				MessageBoxes.ShowError("Fehler beim Konfigurieren des Zoom-Bereichs [" + EnumHelper.ZoomRegionToString(zoomRegion) + "]:\n" + ex.Message, "Zoom-Einstellungen");
			}
		}

		private void buttonOK_Click(object sender, EventArgs e)
		{
			// Saves every region's zooms, not only the last one edited. The form then closes
			// through buttonOK's DialogResult.OK.
			GlobalZoom.Instance.SaveToXml();
		}

		private void buttonZoomLeftTop_Click(object sender, EventArgs e)
		{
			this.zoomRegion = ZoomRegion.LeftTop;
			this.ExecuteZoomConfigurator();
		}

		private void buttonZoomRightTop_Click(object sender, EventArgs e)
		{
			this.zoomRegion = ZoomRegion.RightTop;
			this.ExecuteZoomConfigurator();
		}

		private void buttonZoomAll_Click(object sender, EventArgs e)
		{
			this.zoomRegion = ZoomRegion.All;
			this.ExecuteZoomConfigurator();
		}

		private void buttonZoomLeftBottom_Click(object sender, EventArgs e)
		{
			this.zoomRegion = ZoomRegion.LeftBottom;
			this.ExecuteZoomConfigurator();
		}

		private void buttonZoomRightBottom_Click(object sender, EventArgs e)
		{
			this.zoomRegion = ZoomRegion.RightBottom;
			this.ExecuteZoomConfigurator();
		}

		private void buttonZoomLabel_Click(object sender, EventArgs e)
		{
			zoomRegion = ZoomRegion.Label;
			this.ExecuteZoomConfigurator();
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmConfigGlobalZoom));
			this.panelEx1 = new DevComponents.DotNetBar.PanelEx();
			this.panelEx2 = new DevComponents.DotNetBar.PanelEx();
			this.labelX1 = new DevComponents.DotNetBar.LabelX();
			this.line2 = new DevComponents.DotNetBar.Controls.Line();
			this.line1 = new DevComponents.DotNetBar.Controls.Line();
			this.line4 = new DevComponents.DotNetBar.Controls.Line();
			this.line3 = new DevComponents.DotNetBar.Controls.Line();
			this.panelRightBottom = new DevComponents.DotNetBar.PanelEx();
			this.buttonZoomRightBottom = new DevComponents.DotNetBar.ButtonX();
			this.panelLeftBottom = new DevComponents.DotNetBar.PanelEx();
			this.buttonZoomLeftBottom = new DevComponents.DotNetBar.ButtonX();
			this.panelAll = new DevComponents.DotNetBar.PanelEx();
			this.buttonZoomAll = new DevComponents.DotNetBar.ButtonX();
			this.panelRightTop = new DevComponents.DotNetBar.PanelEx();
			this.buttonZoomRightTop = new DevComponents.DotNetBar.ButtonX();
			this.panelLeftTop = new DevComponents.DotNetBar.PanelEx();
			this.buttonZoomLeftTop = new DevComponents.DotNetBar.ButtonX();
			this.groupPanel7 = new DevComponents.DotNetBar.Controls.GroupPanel();
			this.buttonOK = new DevComponents.DotNetBar.ButtonX();
			this.buttonCancel = new DevComponents.DotNetBar.ButtonX();
			this.buttonZoomLabel = new DevComponents.DotNetBar.ButtonX();
			this.panelEx1.SuspendLayout();
			this.panelEx2.SuspendLayout();
			this.panelRightBottom.SuspendLayout();
			this.panelLeftBottom.SuspendLayout();
			this.panelAll.SuspendLayout();
			this.panelRightTop.SuspendLayout();
			this.panelLeftTop.SuspendLayout();
			this.groupPanel7.SuspendLayout();
			this.SuspendLayout();
			// panelEx1
			this.panelEx1.CanvasColor = System.Drawing.SystemColors.Control;
			this.panelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.panelEx1.Controls.Add(this.panelEx2);
			this.panelEx1.Controls.Add(this.line2);
			this.panelEx1.Controls.Add(this.line1);
			this.panelEx1.Controls.Add(this.line4);
			this.panelEx1.Controls.Add(this.line3);
			this.panelEx1.Controls.Add(this.panelRightBottom);
			this.panelEx1.Controls.Add(this.panelLeftBottom);
			this.panelEx1.Controls.Add(this.panelAll);
			this.panelEx1.Controls.Add(this.panelRightTop);
			this.panelEx1.Controls.Add(this.panelLeftTop);
			this.panelEx1.Controls.Add(this.groupPanel7);
			this.panelEx1.Controls.Add(this.buttonZoomLabel);
			this.panelEx1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelEx1.Location = new System.Drawing.Point(0, 0);
			this.panelEx1.Name = "panelEx1";
			this.panelEx1.Size = new System.Drawing.Size(632, 518);
			this.panelEx1.Style.Alignment = System.Drawing.StringAlignment.Center;
			this.panelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
			this.panelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
			this.panelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
			this.panelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.panelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.panelEx1.Style.GradientAngle = 90;
			this.panelEx1.TabIndex = 6;
			// panelEx2
			this.panelEx2.CanvasColor = System.Drawing.SystemColors.Control;
			this.panelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.panelEx2.Controls.Add(this.labelX1);
			this.panelEx2.Dock = System.Windows.Forms.DockStyle.Top;
			this.panelEx2.Location = new System.Drawing.Point(0, 0);
			this.panelEx2.Name = "panelEx2";
			this.panelEx2.Size = new System.Drawing.Size(632, 30);
			this.panelEx2.Style.Alignment = System.Drawing.StringAlignment.Center;
			this.panelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
			this.panelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
			this.panelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
			this.panelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.panelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.panelEx2.Style.GradientAngle = 90;
			this.panelEx2.TabIndex = 17;
			// labelX1
			this.labelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.labelX1.Location = new System.Drawing.Point(5, 4);
			this.labelX1.Name = "labelX1";
			this.labelX1.Size = new System.Drawing.Size(624, 23);
			this.labelX1.TabIndex = 0;
			this.labelX1.Text = "Geben Sie Ihre Zoom-Bereiche durch Anklicken der Buttons an";
			// line2
			this.line2.ForeColor = System.Drawing.SystemColors.ControlDark;
			this.line2.Location = new System.Drawing.Point(32, 73);
			this.line2.Name = "line2";
			this.line2.Size = new System.Drawing.Size(569, 1);
			this.line2.TabIndex = 0;
			this.line2.TabStop = false;
			this.line2.Text = "line2";
			// line1
			this.line1.ForeColor = System.Drawing.SystemColors.ControlDark;
			this.line1.Location = new System.Drawing.Point(32, 411);
			this.line1.Name = "line1";
			this.line1.Size = new System.Drawing.Size(569, 1);
			this.line1.TabIndex = 0;
			this.line1.TabStop = false;
			this.line1.Text = "line1";
			// line4
			this.line4.ForeColor = System.Drawing.SystemColors.ControlDark;
			this.line4.Location = new System.Drawing.Point(600, 73);
			this.line4.Name = "line4";
			this.line4.Size = new System.Drawing.Size(1, 339);
			this.line4.TabIndex = 0;
			this.line4.TabStop = false;
			this.line4.Text = "line4";
			this.line4.VerticalLine = true;
			// line3
			this.line3.ForeColor = System.Drawing.SystemColors.ControlDark;
			this.line3.Location = new System.Drawing.Point(32, 73);
			this.line3.Name = "line3";
			this.line3.Size = new System.Drawing.Size(1, 339);
			this.line3.TabIndex = 0;
			this.line3.TabStop = false;
			this.line3.Text = "line3";
			this.line3.VerticalLine = true;
			// panelRightBottom
			this.panelRightBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
			this.panelRightBottom.CanvasColor = System.Drawing.Color.Transparent;
			this.panelRightBottom.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.panelRightBottom.Controls.Add(this.buttonZoomRightBottom);
			this.panelRightBottom.Location = new System.Drawing.Point(377, 322);
			this.panelRightBottom.Name = "panelRightBottom";
			this.panelRightBottom.Size = new System.Drawing.Size(246, 111);
			this.panelRightBottom.Style.BackColor1.Alpha = ((byte)(0));
			this.panelRightBottom.Style.BackColor1.Color = System.Drawing.Color.Transparent;
			this.panelRightBottom.Style.BackColor2.Alpha = ((byte)(0));
			this.panelRightBottom.Style.BackColor2.Color = System.Drawing.Color.Transparent;
			this.panelRightBottom.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
			this.panelRightBottom.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.panelRightBottom.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.panelRightBottom.Style.GradientAngle = 90;
			this.panelRightBottom.TabIndex = 5;
			// buttonZoomRightBottom
			this.buttonZoomRightBottom.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonZoomRightBottom.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
			this.buttonZoomRightBottom.Location = new System.Drawing.Point(59, 42);
			this.buttonZoomRightBottom.Name = "buttonZoomRightBottom";
			this.buttonZoomRightBottom.Size = new System.Drawing.Size(128, 26);
			this.buttonZoomRightBottom.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonZoomRightBottom.TabIndex = 51;
			this.buttonZoomRightBottom.Text = "Zoom rechts unten";
			this.buttonZoomRightBottom.Click += new System.EventHandler(this.buttonZoomRightBottom_Click);
			// panelLeftBottom
			this.panelLeftBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
			this.panelLeftBottom.CanvasColor = System.Drawing.Color.Transparent;
			this.panelLeftBottom.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.panelLeftBottom.Controls.Add(this.buttonZoomLeftBottom);
			this.panelLeftBottom.Location = new System.Drawing.Point(10, 322);
			this.panelLeftBottom.Name = "panelLeftBottom";
			this.panelLeftBottom.Size = new System.Drawing.Size(246, 111);
			this.panelLeftBottom.Style.BackColor1.Alpha = ((byte)(0));
			this.panelLeftBottom.Style.BackColor1.Color = System.Drawing.Color.Transparent;
			this.panelLeftBottom.Style.BackColor2.Alpha = ((byte)(0));
			this.panelLeftBottom.Style.BackColor2.Color = System.Drawing.Color.Transparent;
			this.panelLeftBottom.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
			this.panelLeftBottom.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.panelLeftBottom.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.panelLeftBottom.Style.GradientAngle = 90;
			this.panelLeftBottom.TabIndex = 4;
			// buttonZoomLeftBottom
			this.buttonZoomLeftBottom.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonZoomLeftBottom.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
			this.buttonZoomLeftBottom.Location = new System.Drawing.Point(59, 42);
			this.buttonZoomLeftBottom.Name = "buttonZoomLeftBottom";
			this.buttonZoomLeftBottom.Size = new System.Drawing.Size(128, 26);
			this.buttonZoomLeftBottom.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonZoomLeftBottom.TabIndex = 41;
			this.buttonZoomLeftBottom.Text = "Zoom links unten";
			this.buttonZoomLeftBottom.Click += new System.EventHandler(this.buttonZoomLeftBottom_Click);
			// panelAll
			this.panelAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
			this.panelAll.CanvasColor = System.Drawing.Color.Transparent;
			this.panelAll.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.panelAll.Controls.Add(this.buttonZoomAll);
			this.panelAll.Location = new System.Drawing.Point(193, 185);
			this.panelAll.Name = "panelAll";
			this.panelAll.Size = new System.Drawing.Size(246, 111);
			this.panelAll.Style.BackColor1.Alpha = ((byte)(0));
			this.panelAll.Style.BackColor1.Color = System.Drawing.Color.Transparent;
			this.panelAll.Style.BackColor2.Alpha = ((byte)(0));
			this.panelAll.Style.BackColor2.Color = System.Drawing.Color.Transparent;
			this.panelAll.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
			this.panelAll.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.panelAll.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.panelAll.Style.GradientAngle = 90;
			this.panelAll.TabIndex = 3;
			// buttonZoomAll
			this.buttonZoomAll.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonZoomAll.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
			this.buttonZoomAll.Location = new System.Drawing.Point(59, 42);
			this.buttonZoomAll.Name = "buttonZoomAll";
			this.buttonZoomAll.Size = new System.Drawing.Size(128, 26);
			this.buttonZoomAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonZoomAll.TabIndex = 31;
			this.buttonZoomAll.Text = "Zoom alles";
			this.buttonZoomAll.Click += new System.EventHandler(this.buttonZoomAll_Click);
			// panelRightTop
			this.panelRightTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
			this.panelRightTop.CanvasColor = System.Drawing.Color.Transparent;
			this.panelRightTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.panelRightTop.Controls.Add(this.buttonZoomRightTop);
			this.panelRightTop.Location = new System.Drawing.Point(377, 46);
			this.panelRightTop.Name = "panelRightTop";
			this.panelRightTop.Size = new System.Drawing.Size(246, 111);
			this.panelRightTop.Style.BackColor1.Alpha = ((byte)(0));
			this.panelRightTop.Style.BackColor1.Color = System.Drawing.Color.Transparent;
			this.panelRightTop.Style.BackColor2.Alpha = ((byte)(0));
			this.panelRightTop.Style.BackColor2.Color = System.Drawing.Color.Transparent;
			this.panelRightTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
			this.panelRightTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.panelRightTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.panelRightTop.Style.GradientAngle = 90;
			this.panelRightTop.TabIndex = 2;
			// buttonZoomRightTop
			this.buttonZoomRightTop.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonZoomRightTop.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
			this.buttonZoomRightTop.Location = new System.Drawing.Point(59, 42);
			this.buttonZoomRightTop.Name = "buttonZoomRightTop";
			this.buttonZoomRightTop.Size = new System.Drawing.Size(128, 26);
			this.buttonZoomRightTop.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonZoomRightTop.TabIndex = 21;
			this.buttonZoomRightTop.Text = "Zoom rechts oben";
			this.buttonZoomRightTop.Click += new System.EventHandler(this.buttonZoomRightTop_Click);
			// panelLeftTop
			this.panelLeftTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
			this.panelLeftTop.CanvasColor = System.Drawing.Color.Transparent;
			this.panelLeftTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.panelLeftTop.Controls.Add(this.buttonZoomLeftTop);
			this.panelLeftTop.Location = new System.Drawing.Point(10, 46);
			this.panelLeftTop.Name = "panelLeftTop";
			this.panelLeftTop.Size = new System.Drawing.Size(246, 111);
			this.panelLeftTop.Style.BackColor1.Alpha = ((byte)(0));
			this.panelLeftTop.Style.BackColor1.Color = System.Drawing.Color.Transparent;
			this.panelLeftTop.Style.BackColor2.Alpha = ((byte)(0));
			this.panelLeftTop.Style.BackColor2.Color = System.Drawing.Color.Transparent;
			this.panelLeftTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
			this.panelLeftTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.panelLeftTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.panelLeftTop.Style.GradientAngle = 90;
			this.panelLeftTop.TabIndex = 1;
			// buttonZoomLeftTop
			this.buttonZoomLeftTop.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonZoomLeftTop.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
			this.buttonZoomLeftTop.Location = new System.Drawing.Point(59, 42);
			this.buttonZoomLeftTop.Name = "buttonZoomLeftTop";
			this.buttonZoomLeftTop.Size = new System.Drawing.Size(128, 26);
			this.buttonZoomLeftTop.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonZoomLeftTop.TabIndex = 11;
			this.buttonZoomLeftTop.Text = "Zoom links oben";
			this.buttonZoomLeftTop.Click += new System.EventHandler(this.buttonZoomLeftTop_Click);
			// groupPanel7
			this.groupPanel7.CanvasColor = System.Drawing.SystemColors.Control;
			this.groupPanel7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
			this.groupPanel7.Controls.Add(this.buttonOK);
			this.groupPanel7.Controls.Add(this.buttonCancel);
			this.groupPanel7.Location = new System.Drawing.Point(32, 458);
			this.groupPanel7.Name = "groupPanel7";
			this.groupPanel7.Size = new System.Drawing.Size(569, 48);
			this.groupPanel7.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
			this.groupPanel7.Style.BackColorGradientAngle = 90;
			this.groupPanel7.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
			this.groupPanel7.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanel7.Style.BorderBottomWidth = 1;
			this.groupPanel7.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.groupPanel7.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanel7.Style.BorderLeftWidth = 1;
			this.groupPanel7.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanel7.Style.BorderRightWidth = 1;
			this.groupPanel7.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.groupPanel7.Style.BorderTopWidth = 1;
			this.groupPanel7.Style.CornerDiameter = 4;
			this.groupPanel7.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
			this.groupPanel7.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
			this.groupPanel7.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
			this.groupPanel7.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
			this.groupPanel7.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.groupPanel7.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.groupPanel7.TabIndex = 7;
			// buttonOK
			this.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
			this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonOK.Location = new System.Drawing.Point(301, 12);
			this.buttonOK.Name = "buttonOK";
			this.buttonOK.Size = new System.Drawing.Size(103, 22);
			this.buttonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonOK.TabIndex = 70;
			this.buttonOK.Text = "&OK";
			this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
			// buttonCancel
			this.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Location = new System.Drawing.Point(158, 12);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(103, 22);
			this.buttonCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonCancel.TabIndex = 71;
			this.buttonCancel.Text = "&Abbrechen";
			// buttonZoomLabel
			this.buttonZoomLabel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.buttonZoomLabel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
			this.buttonZoomLabel.Location = new System.Drawing.Point(262, 364);
			this.buttonZoomLabel.Name = "buttonZoomLabel";
			this.buttonZoomLabel.Size = new System.Drawing.Size(109, 26);
			this.buttonZoomLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.buttonZoomLabel.TabIndex = 61;
			this.buttonZoomLabel.Text = "Schriftfeld-Zoom";
			this.buttonZoomLabel.Click += new System.EventHandler(this.buttonZoomLabel_Click);
			// FrmConfigGlobalZoom
			this.AcceptButton = this.buttonOK;
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(632, 518);
			this.Controls.Add(this.panelEx1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FrmConfigGlobalZoom";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Zoom-Einstellungen";
			this.panelEx1.ResumeLayout(false);
			this.panelEx2.ResumeLayout(false);
			this.panelRightBottom.ResumeLayout(false);
			this.panelLeftBottom.ResumeLayout(false);
			this.panelAll.ResumeLayout(false);
			this.panelRightTop.ResumeLayout(false);
			this.panelLeftTop.ResumeLayout(false);
			this.groupPanel7.ResumeLayout(false);
			this.ResumeLayout(false);

		}

		private PanelEx panelEx1;
		private PanelEx panelLeftBottom;
		private ButtonX buttonZoomLeftBottom;
		private PanelEx panelRightTop;
		private ButtonX buttonZoomRightTop;
		private PanelEx panelLeftTop;
		private ButtonX buttonZoomLeftTop;
		private DevComponents.DotNetBar.Controls.GroupPanel groupPanel7;
		private ButtonX buttonOK;
		private ButtonX buttonCancel;
		private ButtonX buttonZoomLabel;
		private DevComponents.DotNetBar.Controls.Line line2;
		private DevComponents.DotNetBar.Controls.Line line1;
		private DevComponents.DotNetBar.Controls.Line line4;
		private DevComponents.DotNetBar.Controls.Line line3;
		private PanelEx panelRightBottom;
		private ButtonX buttonZoomRightBottom;
		private PanelEx panelAll;
		private ButtonX buttonZoomAll;
		private PanelEx panelEx2;
		private DevComponents.DotNetBar.LabelX labelX1;
	}
}
