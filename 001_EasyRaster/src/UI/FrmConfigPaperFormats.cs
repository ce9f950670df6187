/*
 * A dialog for editing a list of paper formats that is handed in as a WF.PaperFormats collection.
 * The list box holds clones of the collection's entries, and every edit lands on those clones.
 * New, Rename and Delete change the list items, and the width and height inputs write back to the
 * selected clone once they pass validation. Only the OK click runs TransferDataFromGUI, which
 * swaps the collection's contents for the list items, so Cancel leaves the caller's objects as
 * they were. Formats that PaperFormat.IsDin accepts are shown with their size inputs and the
 * Delete and Rename buttons disabled.
 */
using System;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using EasyRaster.Properties;
using MideNo;

namespace EasyRaster.UI
{
    public class FrmConfigPaperFormats : Form
    {
        /// <summary>
        /// The caller's collection. It is written only by TransferDataFromGUI, which runs when OK
        /// is clicked.
        /// </summary>
        private readonly WF.PaperFormats paperFormats;
        /// <summary>
        /// The list item (a clone) that the size inputs write back to. It is null while nothing is
        /// selected, and the Validated handlers check for that.
        /// </summary>
        private PaperFormat currentPaperFormat;
        private System.ComponentModel.IContainer components;
        private DevComponents.DotNetBar.PanelEx panelEx1;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelFormatSize;
        private ListBox listBoxPaperFormats;
        private DevComponents.DotNetBar.ButtonX buttonCancel;
        private DevComponents.DotNetBar.ButtonX buttonOK;
        private DevComponents.Editors.DoubleInput doubleInputHeight;
        private DevComponents.Editors.DoubleInput doubleInputWidth;
        private DevComponents.DotNetBar.Controls.CheckBoxX checkBoxInches;
        private DevComponents.DotNetBar.Controls.CheckBoxX checkBoxMillimeters;
        private DevComponents.DotNetBar.LabelX labelHeight;
        private DevComponents.DotNetBar.LabelX labelWidth;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelPaperFormats;
        private DevComponents.DotNetBar.ButtonX buttonRename;
        private DevComponents.DotNetBar.ButtonX buttonDelete;
        private DevComponents.DotNetBar.ButtonX buttonNew;
        private DevComponents.DotNetBar.Validator.SuperValidator superValidator1;
        private System.Windows.Forms.ErrorProvider errorProvider1;
        private DevComponents.DotNetBar.Validator.Highlighter highlighter1;
        private DevComponents.DotNetBar.Validator.RangeValidator rangeValidatorHeight;
        private DevComponents.DotNetBar.Validator.RangeValidator rangeValidatorWidth;

        /// <summary>
        /// Order matters here: the controls must exist before InitControls and InitValidators
        /// configure them. TransferDataToGUI runs last because selecting the first item fires
        /// SelectedIndexChanged, which fills and enables the inputs configured just before.
        /// </summary>
        public FrmConfigPaperFormats(WF.PaperFormats paperFormats)
        {
            InitializeComponent();

            Icon = Resources.easyRasterIcon32x32;

            this.paperFormats = paperFormats;

            InitControls();
            InitValidators();
            TransferDataToGUI();
        }

        /// <summary>
        /// Fixes the unit to millimetres and disables both unit boxes so the unit can't be
        /// switched. This overrides the generic tooltips set in InitializeComponent.
        /// </summary>
        private void InitControls()
        {
            this.doubleInputWidth.ShowUpDown = false;
            this.doubleInputHeight.ShowUpDown = false;
            this.doubleInputWidth.FreeTextEntryMode = true;
            this.doubleInputHeight.FreeTextEntryMode = true;

            this.buttonNew.Tooltip = "Neues Papierformat anlegen";
            this.buttonDelete.Tooltip = "Papierformat entfernen";
            this.buttonRename.Tooltip = "Papierformat umbenennen";

            this.checkBoxMillimeters.Checked = true;
            this.checkBoxMillimeters.Enabled = false;
            this.checkBoxInches.Enabled = false;
        }

        /// <summary>
        /// Bounds are passed as strings built from PaperFormat's limits, replacing the placeholder
        /// messages from the designer. With ValidatingEventPerControl each input is checked when it
        /// raises Validating, and WinForms raises Validated only if that check isn't cancelled.
        /// </summary>
        private void InitValidators()
        {
            this.rangeValidatorWidth.MinimumValue = PaperFormat.MinWidth.ToString();
            this.rangeValidatorWidth.MaximumValue = PaperFormat.MaxWidth.ToString();
            this.rangeValidatorWidth.ErrorMessage = "Die Breite darf nur Werte von " + PaperFormat.MinWidth + " bis " + PaperFormat.MaxWidth + " annehmen!";
            this.rangeValidatorHeight.MinimumValue = PaperFormat.MinHeight.ToString();
            this.rangeValidatorHeight.MaximumValue = PaperFormat.MaxHeight.ToString();
            this.rangeValidatorHeight.ErrorMessage = "Die Höhe darf nur Werte von " + PaperFormat.MinHeight + " bis " + PaperFormat.MaxHeight + " annehmen!";
            this.superValidator1.ValidationType = DevComponents.DotNetBar.Validator.eValidationType.ValidatingEventPerControl;
        }

        /// <summary>
        /// Items are clones, so edits made in the dialog stay off the caller's objects until OK.
        /// DisplayMember "Name" makes the list show each format's Name. On an empty collection
        /// nothing is selected and SelectedIndexChanged doesn't fire.
        /// </summary>
        private void TransferDataToGUI()
        {
            this.listBoxPaperFormats.DisplayMember = "Name";

            for (int i = 0; i < this.paperFormats.Count; i++)
            {
                PaperFormat paperFormat = this.paperFormats[i].Clone();
                this.listBoxPaperFormats.Items.Add(paperFormat);
            }

            if (this.listBoxPaperFormats.Items.Count > 0)
            {
                this.listBoxPaperFormats.SelectedIndex = 0;
            }
        }

        /// <summary>
        /// Rebuilds the collection in list order from the list's clones, so renames, size edits and
        /// new entries are carried over, and deleted formats are dropped.
        /// </summary>
        private void TransferDataFromGUI()
        {
            this.paperFormats.Clear();

            for (int i = 0; i < this.listBoxPaperFormats.Items.Count; i++)
            {
                var paperFormat = (PaperFormat)this.listBoxPaperFormats.Items[i];
                this.paperFormats.Add(paperFormat);
            }
        }

        /// <summary>
        /// Range checks already run per control through superValidator1, so this returns true.
        /// </summary>
        private static bool ValidateDataOnGUI()
        {
            // Auto validation is performed
            return true;
        }

        /// <summary>
        /// Used when the selection is -1, so the inputs don't keep showing the last format's size.
        /// </summary>
        private void ClearPaperFormatControls()
        {
            this.doubleInputWidth.Text = string.Empty;
            this.doubleInputHeight.Text = string.Empty;
        }

        private void FillPaperFormatControls(PaperFormat paperFormat)
        {
            this.doubleInputWidth.Value = paperFormat.Width;
            this.doubleInputHeight.Value = paperFormat.Height;
        }

        /// <summary>
        /// Delete and Rename follow the inputs' enabled state, while New stays usable.
        /// </summary>
        private void EnablePaperFormatControls(bool enable)
        {
            this.doubleInputWidth.Enabled = enable;
            this.doubleInputHeight.Enabled = enable;
            this.buttonDelete.Enabled = enable;
            this.buttonRename.Enabled = enable;
        }

        private static bool IsReadOnly(PaperFormat paperFormat)
        {
            return PaperFormat.IsDin(paperFormat);
        }

        /// <summary>
        /// Shows a warning and returns false for a blank name or a name that matches any list item,
        /// the selected one included. With ignoreCase true, typing "a4" when "A4" exists gives
        /// Compare 0 and is rejected, and so is renaming a format to its own name.
        /// </summary>
        private bool CheckIsValidPaperFormatName(string name, bool ignoreCase)
        {
            if (string.IsNullOrWhiteSpace(name))
            {
                MessageBoxes.ShowExclamation(this, "Dies ist keine gültige Bezeichnung für ein Papier-Format", this.Text);
                return false;
            }

            bool found = false;

            for (int i = 0; i < this.listBoxPaperFormats.Items.Count; i++)
            {
                var paperFormat = (PaperFormat)this.listBoxPaperFormats.Items[i];

                if (string.Compare(name, paperFormat.Name, ignoreCase) == 0)
                {
                    found = true;
                    break;
                }
            }

            if (found)
            {
                MessageBoxes.ShowExclamation(this, "Ein Papier-Format mit dieser Bezeichnung existiert bereits: " + name, this.Text);
                return false;
            }

            return true;
        }

        #region Events

        /// <summary>
        /// buttonOK carries DialogResult.OK, so the form closes after this handler unless
        /// DialogResult is reset to None.
        /// </summary>
        private void buttonOK_Click(object sender, EventArgs e)
        {
            if (ValidateDataOnGUI())
            {
                TransferDataFromGUI();
            }
            else
            {
                this.DialogResult = DialogResult.None;
            }
        }

        /// <summary>
        /// Asks for confirmation, then removes the selected format. Without a selection it only
        /// shows a warning.
        /// </summary>
        private void buttonDelete_Click(object sender, EventArgs e)
        {
            int selIndex = this.listBoxPaperFormats.SelectedIndex;

            if (selIndex > -1)
            {
                var paperFormat = (PaperFormat)this.listBoxPaperFormats.Items[selIndex];

                if (MessageBoxes.ShowQuestion(this, "Wollen Sie das Papier-Format <" + paperFormat.Name + "> wirklich löschen", this.Text) == DialogResult.Yes)
                {
                    this.listBoxPaperFormats.Items.Remove(paperFormat);
                    // Keeps the same position or steps back one. With 3 items, deleting index 2
                    // leaves 2 items; 2 < 2 is false, so index 1 is selected. Deleting the only
                    // item sets -1, which clears and disables the inputs.
                    this.listBoxPaperFormats.SelectedIndex = selIndex < this.listBoxPaperFormats.Items.Count ? selIndex : selIndex - 1;
                }
            }
            else
            {
                MessageBoxes.ShowExclamation(this, "Wählen Sie zuerst ein Papier-Format aus", this.Text);
            }
        }

        /// <summary>
        /// The new format gets only a Name; its size is whatever PaperFormat's initializer leaves.
        /// It is appended and selected, which loads it into the inputs. Errors from the input
        /// dialog are reported in a message box.
        /// </summary>
        private void buttonNew_Click(object sender, EventArgs e)
        {
            try
            {
                using (var dlg = new FrmTextInput())
                {
                    dlg.Text = "Neues Papier-Format";
                    dlg.TheLabel = "Geben Sie eine Bezeichnung für das Papier-Format an!";

                    if (dlg.ShowDialog() == DialogResult.OK &&
                        this.CheckIsValidPaperFormatName(dlg.TheText, true))
                    {
                        var newPaperFormat = new PaperFormat { Name = dlg.TheText };
                        this.listBoxPaperFormats.Items.Add(newPaperFormat);
                        this.listBoxPaperFormats.SelectedIndex = this.listBoxPaperFormats.Items.Count - 1;
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Anlegen eines neuen Papier-Formats:\n" + ex.Message, this.Text);
            }
        }

        /// <summary>
        /// Opens the text dialog prefilled with the current name, and on OK with a valid name
        /// assigns it to the selected clone.
        /// </summary>
        private void buttonRename_Click(object sender, EventArgs e)
        {
            int selIndex = this.listBoxPaperFormats.SelectedIndex;

            if (selIndex > -1)
            {
                var selectedPaperFormat = (PaperFormat)this.listBoxPaperFormats.Items[selIndex];

                try
                {
                    using (var dlg = new FrmTextInput())
                    {
                        dlg.Text = "Papier-Format umbenennen";
                        dlg.TheLabel = "Geben Sie die neue Bezeichnung für das Papier-Format an!";
                        dlg.TheText = selectedPaperFormat.Name;

                        if (dlg.ShowDialog() == DialogResult.OK &&
                            this.CheckIsValidPaperFormatName(dlg.TheText, true))
                        {
                            selectedPaperFormat.Name = dlg.TheText;
                            // Reassigning the item to its own slot makes the ListBox redraw its
                            // text, since a ListBox does not notice that a property of an item
                            // changed.
                            this.listBoxPaperFormats.Items[selIndex] = this.listBoxPaperFormats.Items[selIndex];
                        }
                    }
                }
                catch (Exception ex)
                {
                    MessageBoxes.ShowError(this, "Fehler beim Umbenennen des Papier-Formats:\n" + ex.Message, this.Text);
                }
            }
            else
            {
                MessageBoxes.ShowExclamation(this, "Wählen Sie zuerst ein Papier-Format aus", this.Text);
            }
        }

        /// <summary>
        /// The one place where currentPaperFormat is set. Every selection change, including those
        /// made in code by Delete and New, reloads the inputs and sets their enabled state from
        /// IsDin.
        /// </summary>
        private void listBoxPaperFormats_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.listBoxPaperFormats.SelectedIndex > -1)
            {
                this.currentPaperFormat = (PaperFormat)this.listBoxPaperFormats.Items[this.listBoxPaperFormats.SelectedIndex];
                FillPaperFormatControls(this.currentPaperFormat);
                EnablePaperFormatControls(!IsReadOnly(this.currentPaperFormat));
            }
            else
            {
                this.currentPaperFormat = null;
                this.ClearPaperFormatControls();
                EnablePaperFormatControls(false);
            }
        }

        /// <summary>
        /// Stores the input's double as float into the selected clone. The null check covers an
        /// empty list, where no clone is selected.
        /// </summary>
        private void doubleInputWidth_Validated(object sender, EventArgs e)
        {
            if (this.currentPaperFormat != null)
            {
                this.currentPaperFormat.Width = (float)this.doubleInputWidth.Value;
            }
        }

        private void doubleInputHeight_Validated(object sender, EventArgs e)
        {
            if (this.currentPaperFormat != null)
            {
                this.currentPaperFormat.Height = (float)this.doubleInputHeight.Value;
            }
        }

        #endregion

        /// <summary>
        /// The container holds components created with it, such as errorProvider1.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. It wires the Click, SelectedIndexChanged and Validated handlers and
        /// attaches the range validators to the two inputs. It also makes OK the AcceptButton and
        /// Cancel, with DialogResult.Cancel, the CancelButton.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmConfigPaperFormats));
            this.panelEx1 = new DevComponents.DotNetBar.PanelEx();
            this.groupPanelPaperFormats = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.listBoxPaperFormats = new System.Windows.Forms.ListBox();
            this.buttonRename = new DevComponents.DotNetBar.ButtonX();
            this.buttonDelete = new DevComponents.DotNetBar.ButtonX();
            this.buttonNew = new DevComponents.DotNetBar.ButtonX();
            this.buttonCancel = new DevComponents.DotNetBar.ButtonX();
            this.buttonOK = new DevComponents.DotNetBar.ButtonX();
            this.groupPanelFormatSize = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.doubleInputHeight = new DevComponents.Editors.DoubleInput();
            this.doubleInputWidth = new DevComponents.Editors.DoubleInput();
            this.checkBoxInches = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.checkBoxMillimeters = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.labelHeight = new DevComponents.DotNetBar.LabelX();
            this.labelWidth = new DevComponents.DotNetBar.LabelX();
            this.superValidator1 = new DevComponents.DotNetBar.Validator.SuperValidator();
            this.rangeValidatorHeight = new DevComponents.DotNetBar.Validator.RangeValidator();
            this.rangeValidatorWidth = new DevComponents.DotNetBar.Validator.RangeValidator();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.highlighter1 = new DevComponents.DotNetBar.Validator.Highlighter();
            this.panelEx1.SuspendLayout();
            this.groupPanelPaperFormats.SuspendLayout();
            this.groupPanelFormatSize.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.doubleInputHeight)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.doubleInputWidth)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // panelEx1
            // 
            this.panelEx1.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.panelEx1.Controls.Add(this.groupPanelPaperFormats);
            this.panelEx1.Controls.Add(this.buttonRename);
            this.panelEx1.Controls.Add(this.buttonDelete);
            this.panelEx1.Controls.Add(this.buttonNew);
            this.panelEx1.Controls.Add(this.buttonCancel);
            this.panelEx1.Controls.Add(this.buttonOK);
            this.panelEx1.Controls.Add(this.groupPanelFormatSize);
            this.panelEx1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelEx1.Location = new System.Drawing.Point(0, 0);
            this.panelEx1.Name = "panelEx1";
            this.panelEx1.Size = new System.Drawing.Size(331, 269);
            this.panelEx1.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.panelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.panelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.panelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.panelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.panelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.panelEx1.Style.GradientAngle = 90;
            this.panelEx1.TabIndex = 0;
            // 
            // groupPanelPaperFormats
            // 
            this.groupPanelPaperFormats.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelPaperFormats.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelPaperFormats.Controls.Add(this.listBoxPaperFormats);
            this.groupPanelPaperFormats.Location = new System.Drawing.Point(12, 12);
            this.groupPanelPaperFormats.Name = "groupPanelPaperFormats";
            this.groupPanelPaperFormats.Size = new System.Drawing.Size(153, 245);
            this.groupPanelPaperFormats.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelPaperFormats.Style.BackColorGradientAngle = 90;
            this.groupPanelPaperFormats.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelPaperFormats.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelPaperFormats.Style.BorderBottomWidth = 1;
            this.groupPanelPaperFormats.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelPaperFormats.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelPaperFormats.Style.BorderLeftWidth = 1;
            this.groupPanelPaperFormats.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelPaperFormats.Style.BorderRightWidth = 1;
            this.groupPanelPaperFormats.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelPaperFormats.Style.BorderTopWidth = 1;
            this.groupPanelPaperFormats.Style.CornerDiameter = 4;
            this.groupPanelPaperFormats.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelPaperFormats.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelPaperFormats.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelPaperFormats.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelPaperFormats.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelPaperFormats.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelPaperFormats.TabIndex = 1;
            this.groupPanelPaperFormats.Text = "Formate";
            // 
            // listBoxPaperFormats
            // 
            this.listBoxPaperFormats.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.listBoxPaperFormats.FormattingEnabled = true;
            this.listBoxPaperFormats.Location = new System.Drawing.Point(12, 13);
            this.listBoxPaperFormats.Name = "listBoxPaperFormats";
            this.listBoxPaperFormats.Size = new System.Drawing.Size(123, 199);
            this.listBoxPaperFormats.TabIndex = 11;
            this.listBoxPaperFormats.SelectedIndexChanged += new System.EventHandler(this.listBoxPaperFormats_SelectedIndexChanged);
            // 
            // buttonRename
            // 
            this.buttonRename.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonRename.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonRename.Location = new System.Drawing.Point(272, 137);
            this.buttonRename.Name = "buttonRename";
            this.buttonRename.Size = new System.Drawing.Size(40, 40);
            this.buttonRename.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonRename.Symbol = "\uF044";
            this.buttonRename.TabIndex = 33;
            this.buttonRename.Tooltip = "Datenfeld umbenennen";
            this.buttonRename.Click += new System.EventHandler(this.buttonRename_Click);
            // 
            // buttonDelete
            // 
            this.buttonDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonDelete.Location = new System.Drawing.Point(226, 137);
            this.buttonDelete.Name = "buttonDelete";
            this.buttonDelete.Size = new System.Drawing.Size(40, 40);
            this.buttonDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonDelete.Symbol = "\uF014";
            this.buttonDelete.TabIndex = 32;
            this.buttonDelete.Tooltip = "Datenfeld entfernen";
            this.buttonDelete.Click += new System.EventHandler(this.buttonDelete_Click);
            // 
            // buttonNew
            // 
            this.buttonNew.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonNew.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonNew.Location = new System.Drawing.Point(180, 137);
            this.buttonNew.Name = "buttonNew";
            this.buttonNew.Size = new System.Drawing.Size(40, 40);
            this.buttonNew.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonNew.Symbol = "\uF005";
            this.buttonNew.TabIndex = 31;
            this.buttonNew.Tooltip = "Neues Datenfeld anlegen";
            this.buttonNew.Click += new System.EventHandler(this.buttonNew_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(171, 234);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(71, 23);
            this.buttonCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonCancel.TabIndex = 41;
            this.buttonCancel.Text = "Abbrechen";
            // 
            // buttonOK
            // 
            this.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOK.Location = new System.Drawing.Point(248, 234);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Size = new System.Drawing.Size(71, 23);
            this.buttonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonOK.TabIndex = 40;
            this.buttonOK.Text = "OK";
            this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
            // 
            // groupPanelFormatSize
            // 
            this.groupPanelFormatSize.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelFormatSize.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelFormatSize.Controls.Add(this.doubleInputHeight);
            this.groupPanelFormatSize.Controls.Add(this.doubleInputWidth);
            this.groupPanelFormatSize.Controls.Add(this.checkBoxInches);
            this.groupPanelFormatSize.Controls.Add(this.checkBoxMillimeters);
            this.groupPanelFormatSize.Controls.Add(this.labelHeight);
            this.groupPanelFormatSize.Controls.Add(this.labelWidth);
            this.groupPanelFormatSize.Location = new System.Drawing.Point(171, 12);
            this.groupPanelFormatSize.Name = "groupPanelFormatSize";
            this.groupPanelFormatSize.Size = new System.Drawing.Size(148, 119);
            this.groupPanelFormatSize.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelFormatSize.Style.BackColorGradientAngle = 90;
            this.groupPanelFormatSize.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelFormatSize.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelFormatSize.Style.BorderBottomWidth = 1;
            this.groupPanelFormatSize.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelFormatSize.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelFormatSize.Style.BorderLeftWidth = 1;
            this.groupPanelFormatSize.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelFormatSize.Style.BorderRightWidth = 1;
            this.groupPanelFormatSize.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelFormatSize.Style.BorderTopWidth = 1;
            this.groupPanelFormatSize.Style.CornerDiameter = 4;
            this.groupPanelFormatSize.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelFormatSize.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelFormatSize.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelFormatSize.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelFormatSize.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelFormatSize.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelFormatSize.TabIndex = 2;
            this.groupPanelFormatSize.Text = "Größe";
            // 
            // doubleInputHeight
            // 
            this.doubleInputHeight.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.doubleInputHeight.BackgroundStyle.Class = "DateTimeInputBackground";
            this.doubleInputHeight.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.doubleInputHeight.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.doubleInputHeight.FieldNavigation = DevComponents.Editors.eInputFieldNavigation.Tab;
            this.doubleInputHeight.Increment = 1D;
            this.doubleInputHeight.Location = new System.Drawing.Point(72, 65);
            this.doubleInputHeight.Name = "doubleInputHeight";
            this.doubleInputHeight.Size = new System.Drawing.Size(53, 20);
            this.doubleInputHeight.TabIndex = 24;
            this.superValidator1.SetValidator1(this.doubleInputHeight, this.rangeValidatorHeight);
            this.doubleInputHeight.Validated += new System.EventHandler(this.doubleInputHeight_Validated);
            // 
            // doubleInputWidth
            // 
            this.doubleInputWidth.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.doubleInputWidth.BackgroundStyle.Class = "DateTimeInputBackground";
            this.doubleInputWidth.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.doubleInputWidth.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.doubleInputWidth.FieldNavigation = DevComponents.Editors.eInputFieldNavigation.Tab;
            this.doubleInputWidth.Increment = 1D;
            this.doubleInputWidth.Location = new System.Drawing.Point(72, 39);
            this.doubleInputWidth.Name = "doubleInputWidth";
            this.doubleInputWidth.Size = new System.Drawing.Size(53, 20);
            this.doubleInputWidth.TabIndex = 23;
            this.superValidator1.SetValidator1(this.doubleInputWidth, this.rangeValidatorWidth);
            this.doubleInputWidth.Validated += new System.EventHandler(this.doubleInputWidth_Validated);
            // 
            // checkBoxInches
            // 
            this.checkBoxInches.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.checkBoxInches.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.checkBoxInches.Location = new System.Drawing.Point(70, 13);
            this.checkBoxInches.Name = "checkBoxInches";
            this.checkBoxInches.Size = new System.Drawing.Size(53, 20);
            this.checkBoxInches.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.checkBoxInches.TabIndex = 22;
            this.checkBoxInches.Text = "inch";
            // 
            // checkBoxMillimeters
            // 
            this.checkBoxMillimeters.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.checkBoxMillimeters.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.checkBoxMillimeters.Location = new System.Drawing.Point(12, 13);
            this.checkBoxMillimeters.Name = "checkBoxMillimeters";
            this.checkBoxMillimeters.Size = new System.Drawing.Size(49, 20);
            this.checkBoxMillimeters.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.checkBoxMillimeters.TabIndex = 21;
            this.checkBoxMillimeters.Text = "mm";
            // 
            // labelHeight
            // 
            this.labelHeight.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelHeight.Location = new System.Drawing.Point(16, 65);
            this.labelHeight.Name = "labelHeight";
            this.labelHeight.Size = new System.Drawing.Size(50, 20);
            this.labelHeight.TabIndex = 3;
            this.labelHeight.Text = "Höhe";
            // 
            // labelWidth
            // 
            this.labelWidth.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelWidth.Location = new System.Drawing.Point(16, 39);
            this.labelWidth.Name = "labelWidth";
            this.labelWidth.Size = new System.Drawing.Size(50, 20);
            this.labelWidth.TabIndex = 2;
            this.labelWidth.Text = "Breite";
            // 
            // superValidator1
            // 
            this.superValidator1.ContainerControl = this;
            this.superValidator1.ErrorProvider = this.errorProvider1;
            this.superValidator1.Highlighter = this.highlighter1;
            this.superValidator1.LicenseKey = "<DOTNETBAR-LICENSE-KEY>";
            // 
            // rangeValidatorHeight
            // 
            this.rangeValidatorHeight.ErrorMessage = "Your error message here.";
            this.rangeValidatorHeight.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red;
            // 
            // rangeValidatorWidth
            // 
            this.rangeValidatorWidth.ErrorMessage = "Your error message here.";
            this.rangeValidatorWidth.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red;
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            this.errorProvider1.Icon = ((System.Drawing.Icon)(resources.GetObject("errorProvider1.Icon")));
            // 
            // highlighter1
            // 
            this.highlighter1.ContainerControl = this;
            this.highlighter1.LicenseKey = "<DOTNETBAR-LICENSE-KEY>";
            // 
            // FrmConfigPaperFormats
            // 
            this.AcceptButton = this.buttonOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(331, 269);
            this.Controls.Add(this.panelEx1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmConfigPaperFormats";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Papier-Formate";
            this.panelEx1.ResumeLayout(false);
            this.groupPanelPaperFormats.ResumeLayout(false);
            this.groupPanelFormatSize.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.doubleInputHeight)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.doubleInputWidth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
