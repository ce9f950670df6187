using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;

namespace EasyRaster.UI
{
    partial class FrmWorkflowConfigurator
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Bereinige alle verwendeten Ressourcen.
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

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmWorkflowConfigurator));
            this.panelEx1 = new DevComponents.DotNetBar.PanelEx();
            this.groupPanelWorkStepsAvailable = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.lbxWorkStepsAvailable = new System.Windows.Forms.ListBox();
            this.groupPanelWorkflowName = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.textBoxWorkflowName = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.groupPanelWorkStepsSelected = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.lbxWorkStepsSelected = new System.Windows.Forms.ListBox();
            this.buttonUp = new DevComponents.DotNetBar.ButtonX();
            this.buttonDown = new DevComponents.DotNetBar.ButtonX();
            this.buttonOK = new DevComponents.DotNetBar.ButtonX();
            this.buttonCancel = new DevComponents.DotNetBar.ButtonX();
            this.buttonDefault = new DevComponents.DotNetBar.ButtonX();
            this.buttonConfig = new DevComponents.DotNetBar.ButtonX();
            this.buttonRemove = new DevComponents.DotNetBar.ButtonX();
            this.buttonAdd = new DevComponents.DotNetBar.ButtonX();
            this.panelEx1.SuspendLayout();
            this.groupPanelWorkStepsAvailable.SuspendLayout();
            this.groupPanelWorkflowName.SuspendLayout();
            this.groupPanelWorkStepsSelected.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelEx1
            // 
            this.panelEx1.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.panelEx1.Controls.Add(this.groupPanelWorkStepsAvailable);
            this.panelEx1.Controls.Add(this.groupPanelWorkflowName);
            this.panelEx1.Controls.Add(this.groupPanelWorkStepsSelected);
            this.panelEx1.Controls.Add(this.buttonUp);
            this.panelEx1.Controls.Add(this.buttonDown);
            this.panelEx1.Controls.Add(this.buttonOK);
            this.panelEx1.Controls.Add(this.buttonCancel);
            this.panelEx1.Controls.Add(this.buttonDefault);
            this.panelEx1.Controls.Add(this.buttonConfig);
            this.panelEx1.Controls.Add(this.buttonRemove);
            this.panelEx1.Controls.Add(this.buttonAdd);
            this.panelEx1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelEx1.Location = new System.Drawing.Point(0, 0);
            this.panelEx1.Name = "panelEx1";
            this.panelEx1.Size = new System.Drawing.Size(488, 328);
            this.panelEx1.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.panelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.panelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.panelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.panelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.panelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.panelEx1.Style.GradientAngle = 90;
            this.panelEx1.TabIndex = 2;
            // 
            // groupPanelWorkStepsAvailable
            // 
            // 
            // 
            // 
            this.groupPanelWorkStepsAvailable.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelWorkStepsAvailable.Style.BackColorGradientAngle = 90;
            this.groupPanelWorkStepsAvailable.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelWorkStepsAvailable.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkStepsAvailable.Style.BorderBottomWidth = 1;
            this.groupPanelWorkStepsAvailable.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelWorkStepsAvailable.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkStepsAvailable.Style.BorderLeftWidth = 1;
            this.groupPanelWorkStepsAvailable.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkStepsAvailable.Style.BorderRightWidth = 1;
            this.groupPanelWorkStepsAvailable.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkStepsAvailable.Style.BorderTopWidth = 1;
            this.groupPanelWorkStepsAvailable.Style.CornerDiameter = 4;
            this.groupPanelWorkStepsAvailable.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelWorkStepsAvailable.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelWorkStepsAvailable.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelWorkStepsAvailable.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelWorkStepsAvailable.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelWorkStepsAvailable.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelWorkStepsAvailable.Controls.Add(this.lbxWorkStepsAvailable);
            this.groupPanelWorkStepsAvailable.Location = new System.Drawing.Point(12, 12);
            this.groupPanelWorkStepsAvailable.Name = "groupPanelWorkStepsAvailable";
            this.groupPanelWorkStepsAvailable.Size = new System.Drawing.Size(186, 217);
            // 
            // 
            // 
            this.groupPanelWorkStepsAvailable.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.groupPanelWorkStepsAvailable.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelWorkStepsAvailable.TabIndex = 1;
            this.groupPanelWorkStepsAvailable.Text = "Verfügbare Arbeitsschritte";
            // 
            // lbxWorkStepsAvailable
            // 
            this.lbxWorkStepsAvailable.FormattingEnabled = true;
            this.lbxWorkStepsAvailable.Items.AddRange(new object[] {
            "Bereinigen",
            "Bestätigen manuell",
            "Dateien auswählen",
            "Daten drucken",
            "Datenerfassung",
            "Rasterisieren",
            "Spiegeln",
            "Zeichnungen ausrichten",
            "Zeichnungen beschneiden",
            "Zeichnungen drehen",
            "Zeichnungen vorschneiden"});
            this.lbxWorkStepsAvailable.Location = new System.Drawing.Point(12, 12);
            this.lbxWorkStepsAvailable.Name = "lbxWorkStepsAvailable";
            this.lbxWorkStepsAvailable.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple;
            this.lbxWorkStepsAvailable.Size = new System.Drawing.Size(156, 173);
            this.lbxWorkStepsAvailable.Sorted = true;
            this.lbxWorkStepsAvailable.TabIndex = 11;
            // 
            // groupPanelWorkflowName
            // 
            // 
            // 
            // 
            this.groupPanelWorkflowName.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelWorkflowName.Style.BackColorGradientAngle = 90;
            this.groupPanelWorkflowName.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelWorkflowName.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkflowName.Style.BorderBottomWidth = 1;
            this.groupPanelWorkflowName.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelWorkflowName.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkflowName.Style.BorderLeftWidth = 1;
            this.groupPanelWorkflowName.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkflowName.Style.BorderRightWidth = 1;
            this.groupPanelWorkflowName.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkflowName.Style.BorderTopWidth = 1;
            this.groupPanelWorkflowName.Style.CornerDiameter = 4;
            this.groupPanelWorkflowName.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelWorkflowName.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelWorkflowName.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelWorkflowName.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelWorkflowName.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelWorkflowName.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.groupPanelWorkflowName.Controls.Add(this.textBoxWorkflowName);
            this.groupPanelWorkflowName.Location = new System.Drawing.Point(12, 235);
            this.groupPanelWorkflowName.Name = "groupPanelWorkflowName";
            this.groupPanelWorkflowName.Size = new System.Drawing.Size(186, 52);
            // 
            // 
            // 
            this.groupPanelWorkflowName.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.groupPanelWorkflowName.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelWorkflowName.TabIndex = 5;
            this.groupPanelWorkflowName.Text = "Name des Workflows";
            // 
            // textBoxWorkflowName
            // 
            // 
            // 
            // 
            this.textBoxWorkflowName.Border.Class = "TextBoxBorder";
            this.textBoxWorkflowName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textBoxWorkflowName.Location = new System.Drawing.Point(12, 5);
            this.textBoxWorkflowName.Name = "textBoxWorkflowName";
            this.textBoxWorkflowName.Size = new System.Drawing.Size(156, 20);
            this.textBoxWorkflowName.TabIndex = 51;
            // 
            // groupPanelWorkStepsSelected
            // 
            // 
            // 
            // 
            this.groupPanelWorkStepsSelected.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelWorkStepsSelected.Style.BackColorGradientAngle = 90;
            this.groupPanelWorkStepsSelected.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelWorkStepsSelected.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkStepsSelected.Style.BorderBottomWidth = 1;
            this.groupPanelWorkStepsSelected.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelWorkStepsSelected.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkStepsSelected.Style.BorderLeftWidth = 1;
            this.groupPanelWorkStepsSelected.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkStepsSelected.Style.BorderRightWidth = 1;
            this.groupPanelWorkStepsSelected.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkStepsSelected.Style.BorderTopWidth = 1;
            this.groupPanelWorkStepsSelected.Style.CornerDiameter = 4;
            this.groupPanelWorkStepsSelected.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelWorkStepsSelected.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelWorkStepsSelected.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelWorkStepsSelected.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelWorkStepsSelected.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelWorkStepsSelected.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelWorkStepsSelected.Controls.Add(this.lbxWorkStepsSelected);
            this.groupPanelWorkStepsSelected.Location = new System.Drawing.Point(290, 12);
            this.groupPanelWorkStepsSelected.Name = "groupPanelWorkStepsSelected";
            this.groupPanelWorkStepsSelected.Size = new System.Drawing.Size(186, 217);
            // 
            // 
            // 
            this.groupPanelWorkStepsSelected.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.groupPanelWorkStepsSelected.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelWorkStepsSelected.TabIndex = 3;
            this.groupPanelWorkStepsSelected.Text = "Ausgewählte Arbeitsschritte";
            // 
            // lbxWorkStepsSelected
            // 
            this.lbxWorkStepsSelected.FormattingEnabled = true;
            this.lbxWorkStepsSelected.Location = new System.Drawing.Point(12, 12);
            this.lbxWorkStepsSelected.Name = "lbxWorkStepsSelected";
            this.lbxWorkStepsSelected.Size = new System.Drawing.Size(156, 173);
            this.lbxWorkStepsSelected.TabIndex = 31;
            this.lbxWorkStepsSelected.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.lbxWorkStepsSelected_MouseDoubleClick);
            // 
            // buttonUp
            // 
            this.buttonUp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonUp.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonUp.Location = new System.Drawing.Point(247, 77);
            this.buttonUp.Name = "buttonUp";
            this.buttonUp.Size = new System.Drawing.Size(37, 37);
            this.buttonUp.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonUp.Symbol = "\uF062";
            this.buttonUp.TabIndex = 23;
            this.buttonUp.Tooltip = "Arbeitsschritt eine Position nach oben";
            this.buttonUp.Click += new System.EventHandler(this.buttonUp_Click);
            // 
            // buttonDown
            // 
            this.buttonDown.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonDown.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonDown.Location = new System.Drawing.Point(247, 120);
            this.buttonDown.Name = "buttonDown";
            this.buttonDown.Size = new System.Drawing.Size(37, 37);
            this.buttonDown.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonDown.Symbol = "\uF063";
            this.buttonDown.TabIndex = 24;
            this.buttonDown.Tooltip = "Arbeitsschritt eine Position nach unten";
            this.buttonDown.Click += new System.EventHandler(this.buttonDown_Click);
            // 
            // buttonOK
            // 
            this.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOK.Location = new System.Drawing.Point(386, 293);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Size = new System.Drawing.Size(90, 23);
            this.buttonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonOK.TabIndex = 50;
            this.buttonOK.Text = "&OK";
            this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(290, 293);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(90, 23);
            this.buttonCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonCancel.TabIndex = 51;
            this.buttonCancel.Text = "&Abbrechen";
            // 
            // buttonDefault
            // 
            this.buttonDefault.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonDefault.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonDefault.Location = new System.Drawing.Point(290, 264);
            this.buttonDefault.Name = "buttonDefault";
            this.buttonDefault.Size = new System.Drawing.Size(186, 23);
            this.buttonDefault.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonDefault.TabIndex = 42;
            this.buttonDefault.Text = "&Default";
            this.buttonDefault.Click += new System.EventHandler(this.btnDefault_Click);
            // 
            // buttonConfig
            // 
            this.buttonConfig.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonConfig.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonConfig.Location = new System.Drawing.Point(290, 235);
            this.buttonConfig.Name = "buttonConfig";
            this.buttonConfig.Size = new System.Drawing.Size(186, 23);
            this.buttonConfig.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonConfig.TabIndex = 41;
            this.buttonConfig.Text = "&Konfigurieren...";
            this.buttonConfig.Click += new System.EventHandler(this.buttonConfig_Click);
            // 
            // buttonRemove
            // 
            this.buttonRemove.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonRemove.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonRemove.Location = new System.Drawing.Point(204, 120);
            this.buttonRemove.Name = "buttonRemove";
            this.buttonRemove.Size = new System.Drawing.Size(37, 37);
            this.buttonRemove.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonRemove.Symbol = "\uF060";
            this.buttonRemove.TabIndex = 22;
            this.buttonRemove.Tooltip = "Arbeitsschritt entfernen";
            this.buttonRemove.Click += new System.EventHandler(this.buttonRemove_Click);
            // 
            // buttonAdd
            // 
            this.buttonAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonAdd.Location = new System.Drawing.Point(204, 77);
            this.buttonAdd.Name = "buttonAdd";
            this.buttonAdd.Size = new System.Drawing.Size(37, 37);
            this.buttonAdd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonAdd.Symbol = "\uF061";
            this.buttonAdd.TabIndex = 21;
            this.buttonAdd.Tooltip = "Arbeitsschritt hinzufügen";
            this.buttonAdd.Click += new System.EventHandler(this.buttonAdd_Click);
            // 
            // FrmWorkflowConfigurator
            // 
            this.AcceptButton = this.buttonOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(488, 328);
            this.Controls.Add(this.panelEx1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmWorkflowConfigurator";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Workflow-Konfigurator";
            this.panelEx1.ResumeLayout(false);
            this.groupPanelWorkStepsAvailable.ResumeLayout(false);
            this.groupPanelWorkflowName.ResumeLayout(false);
            this.groupPanelWorkStepsSelected.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private PanelEx panelEx1;
        private ButtonX buttonOK;
        private ButtonX buttonCancel;
        private ButtonX buttonDefault;
        private ButtonX buttonConfig;
        private TextBoxX textBoxWorkflowName;
        private ButtonX buttonDown;
        private ButtonX buttonUp;
        private ButtonX buttonRemove;
        private ButtonX buttonAdd;
        private System.Windows.Forms.ListBox lbxWorkStepsSelected;
        private System.Windows.Forms.ListBox lbxWorkStepsAvailable;
        private GroupPanel groupPanelWorkStepsSelected;
        private GroupPanel groupPanelWorkStepsAvailable;
        private GroupPanel groupPanelWorkflowName;
    }
}
