/*
 * A dialog for managing workflows, which loads every workflow from a WorkflowStore into a list box
 * once and then lets the user create, configure, delete, import and export them. Each operation
 * writes to the store first and only then changes the list box, so a failed store call leaves the
 * list as it was, and the list is never reloaded. The state of the Edit, Delete and Load buttons
 * follows the list selection. SelectedWorkflow exposes the chosen item, and buttonLoad and
 * buttonClose carry the DialogResult values OK and Cancel.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using EasyRaster;

namespace EasyRaster.UI
{
    public class FrmWorkflowManager : Form
    {
        /// <summary>
        /// Store given by the caller; every save and delete in this form goes through it, while the
        /// list box holds the objects it returned.
        /// </summary>
        private EasyRaster.WF.WorkflowStore workflowStore;

        #region designer variables

        private System.ComponentModel.IContainer components;
        private DevComponents.DotNetBar.PanelEx panelEx1;
        private DevComponents.DotNetBar.ButtonX buttonDelete;
        private DevComponents.DotNetBar.ButtonX buttonEdit;
        private DevComponents.DotNetBar.ButtonX buttonLoad;
        private DevComponents.DotNetBar.ButtonX buttonClose;
        private ListBox listboxWorkflows;
        private DevComponents.DotNetBar.ButtonX buttonNew;
        private DevComponents.DotNetBar.Controls.GroupPanel groupPanelWorkflows;
        private DevComponents.DotNetBar.ButtonX buttonImport;
        private DevComponents.DotNetBar.ButtonX buttonExport;
        #endregion

        /// <summary>
        /// Null when nothing is selected; every operation that needs a selection checks this first.
        /// </summary>
        public EasyRaster.WF.Workflow SelectedWorkflow
        {
            get { return listboxWorkflows.SelectedItem as EasyRaster.WF.Workflow; }
        }

        public FrmWorkflowManager(EasyRaster.WF.WorkflowStore workflowStore)
        {
            this.InitializeComponent();
            // Runs after InitializeComponent, so it replaces the icon the designer code loads from
            // the form's resources.
            this.Icon = Properties.Resources.easyRasterIcon32x32;
            
            this.workflowStore = workflowStore;
            // Taken from the designer size, so the user can enlarge the dialog but never shrink it
            // below its laid-out size.
            this.MinimumSize = this.Size;

            FillListBoxWorkflows();
            // No item is selected right after filling, so this starts with Edit, Delete and Load
            // disabled.
            OnWorkflowSelected();
        }

        #region private helper methods

        /// <summary>
        /// SelectedIndex is -1 when nothing is selected, so the three buttons that need a workflow
        /// are enabled only for a real selection.
        /// </summary>
        private void OnWorkflowSelected()
        {
            bool ok = this.listboxWorkflows.SelectedIndex > -1;
            this.buttonEdit.Enabled = ok;
            this.buttonDelete.Enabled = ok;
            this.buttonLoad.Enabled = ok;
        }

        private void FillListBoxWorkflows()
        {
            IList<EasyRaster.WF.Workflow> workflows = workflowStore.LoadAll();
            ListBoxUtils<EasyRaster.WF.Workflow>.AddItems(listboxWorkflows, workflows);
            // The list box shows each item by its Name property, which is why renamed workflows
            // must be redrawn after editing.
            listboxWorkflows.DisplayMember = "Name";
        }

        private void DeleteWorkflow()
        {
            if (this.SelectedWorkflow != null)
            {
                if (MessageBoxes.ShowQuestion(this, "Wollen Sie den Workflow wirklich löschen", this.Text) == System.Windows.Forms.DialogResult.Yes)
                {
                    // Held in a local because removing the item from the list changes the
                    // selection and therefore SelectedWorkflow.
                    EasyRaster.WF.Workflow workflow = this.SelectedWorkflow;

                    try
                    {
                        workflowStore.Delete(workflow);
                        // Reached only if the store delete did not throw, so the list never drops
                        // a workflow that is still stored.
                        this.listboxWorkflows.Items.Remove(workflow);
                        MessageBoxes.ShowInformation(this, "Workflow wurde gelöscht", this.Text);
                    }
                    catch (Exception ex)
                    {
                        MessageBoxes.ShowError(this, "Fehler beim Löschen des Workflows:\n" + ex.Message, this.Text);
                    }
                }
            }
            else
            {
                MessageBoxes.ShowExclamation(this, "Wählen Sie zuerst einen Workflow aus", this.Text);
            }
        }

        private void EditWorkflow()
        {
            if (this.SelectedWorkflow != null)
            {
                try
                {
                    // The configurator gets the selected workflow; only when it closes with OK is
                    // its Workflow saved.
                    using (FrmWorkflowConfigurator dlg = new FrmWorkflowConfigurator(this.SelectedWorkflow))
                    {
                        if (dlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                        {
                            workflowStore.Save(dlg.Workflow);
                            // Writing an item back into its own slot makes the ListBox re-read its
                            // text through DisplayMember, so a changed name becomes visible.
                            this.listboxWorkflows.Items[this.listboxWorkflows.SelectedIndex] = this.listboxWorkflows.Items[this.listboxWorkflows.SelectedIndex];     //Hacky way to refresh changes
                            MessageBoxes.ShowInformation(this, "Workflow wurde gespeichert", this.Text);
                        }
                    }
                }
                catch (Exception ex)
                {
                    MessageBoxes.ShowError(this, "Fehler beim Speichern des Workflows:\n" + ex.Message, this.Text);
                }
            }
            else
            {
                MessageBoxes.ShowExclamation(this, "Wählen Sie zuerst einen Workflow aus", this.Text);
            }
        }

        /// <summary>
        /// Creates a workflow through an empty configurator; if Save throws, the workflow is not
        /// added to the list.
        /// </summary>
        private void NewWorkflow()
        {
            try
            {
                using (FrmWorkflowConfigurator dlg = new FrmWorkflowConfigurator())
                {
                    if (dlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                    { 
                        workflowStore.Save(dlg.Workflow);
                        this.listboxWorkflows.Items.Add(dlg.Workflow);
                        MessageBoxes.ShowInformation(this, "Workflow wurde gespeichert", this.Text);
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Speichern des Workflows:\n" + ex.Message, this.Text);
            }
        }

        private void ExportWorkflow()
        {
            // Unlike Edit and Delete, no selection here ends silently without a message.
            if (this.SelectedWorkflow != null)
            {
                using (SaveFileDialog dlg = new SaveFileDialog())
                {
                    dlg.OverwritePrompt = true;
                    dlg.Filter = "XML Dateien (*.xml) |*.xml";
                    dlg.DefaultExt = "*.xml";
                    dlg.Title = "Workflow exportieren";
                    dlg.FileName = this.SelectedWorkflow.Name + ".xml";

                    if (dlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                    {
                        // Only the file write is guarded; the error box reports failures of
                        // SaveToXml.
                        try
                        {
                            this.SelectedWorkflow.SaveToXml(dlg.FileName);
                            MessageBoxes.ShowInformation(this, "Workflow wurde exportiert", this.Text);
                        }
                        catch (Exception ex)
                        {
                            MessageBoxes.ShowError(this, "Fehler beim Exportieren des Workflows:\n" + ex.Message, this.Text);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Reads a workflow file and calls NewId on it, then renames it, stores it and appends it;
        /// any exception along this chain shows one error box, and the list changes only after Save
        /// succeeded.
        /// </summary>
        private void ImportWorkflow()
        {
            using (OpenFileDialog dlg = new OpenFileDialog())
            {
                dlg.Multiselect = false;
                dlg.Filter = "XML Dateien (*.xml) |*.xml";
                dlg.DefaultExt = "*.xml";
                dlg.Title = "Workflow importieren";

                if (dlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    try
                    {
                        EasyRaster.WF.Workflow workflow = EasyRaster.WF.Workflow.LoadFromXml(dlg.FileName);
                        workflow.NewId();
                        workflow.Name = MakeUniqueWorkflowName(workflow.Name);
                        workflowStore.Save(workflow);
                        listboxWorkflows.Items.Add(workflow);
                        MessageBoxes.ShowInformation(this, "Workflow wurde importiert", this.Text);
                    }
                    catch (Exception ex)
                    {
                        MessageBoxes.ShowError(this, "Fehler beim Importieren eines Workflows:\n" + ex.Message, this.Text);
                    }
                }
            }
        }

        /// <summary>
        /// Uniqueness is checked against the names in the list box, ignoring case, not by asking
        /// the store. For example, with "Slope" and "slope_x" listed, round 0 tries "Slope"
        /// (taken), round 1 "Slope_x" (matches "slope_x"), and round 2 returns "Slope_x_x".
        /// </summary>
        private string MakeUniqueWorkflowName(string workflowName)
        {
            string newWorkflowName = string.Empty;
            int i = 0;

            // i is both the round counter and the stop flag: -1 ends the loop.
            while (i > -1)
            {
                // Round 0 tries the name unchanged; each later round extends the previous
                // candidate, so suffixes pile up rather than being numbered.
                newWorkflowName = (i == 0) ? workflowName : newWorkflowName + "_x";

                bool ok = true;

                for (int j = 0; j < this.listboxWorkflows.Items.Count; j++)
                {
                    EasyRaster.WF.Workflow workflow = this.listboxWorkflows.Items[j] as EasyRaster.WF.Workflow;

                    if (string.Compare(workflow.Name, newWorkflowName, true) == 0)
                    {
                        ok = false;
                        break;
                    }
                }

                if (ok == true)
                {
                    i = -1;
                }
                else
                {
                    i++;
                }
            }

            return newWorkflowName;
        } 
        #endregion

        #region event handlers
        private void buttonDelete_Click(object sender, EventArgs e)
        {
            DeleteWorkflow();
        }

        private void buttonEdit_Click(object sender, EventArgs e)
        {
            EditWorkflow();
        }

        private void buttonNew_Click(object sender, EventArgs e)
        {
            NewWorkflow();
        }

        /// <summary>
        /// Nothing to do here; the button's DialogResult is OK.
        /// </summary>
        private void buttonLoad_Click(object sender, EventArgs e)
        {
        }

        private void buttonExport_Click(object sender, EventArgs e)
        {
            ExportWorkflow();
        }

        private void buttonImport_Click(object sender, EventArgs e)
        {
            ImportWorkflow();
        }

        private void listboxWorkflows_SelectedIndexChanged(object sender, EventArgs e)
        {
            OnWorkflowSelected();
        }

        /// <summary>
        /// Double-clicking goes through PerformClick on buttonLoad, so it takes the same path as
        /// pressing Load.
        /// </summary>
        private void listboxWorkflows_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            this.buttonLoad.PerformClick();
        }
        #endregion


        #region Designer stuff
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The components container is disposed only on an explicit Dispose, not from the
            // finalizer path.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the layout and wires the click and list handlers; buttonClose gets no handler
        /// because it is the form's CancelButton with DialogResult Cancel, so it and the Escape key
        /// end the dialog.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmWorkflowManager));
            this.panelEx1 = new DevComponents.DotNetBar.PanelEx();
            this.buttonImport = new DevComponents.DotNetBar.ButtonX();
            this.buttonExport = new DevComponents.DotNetBar.ButtonX();
            this.groupPanelWorkflows = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.listboxWorkflows = new System.Windows.Forms.ListBox();
            this.buttonNew = new DevComponents.DotNetBar.ButtonX();
            this.buttonDelete = new DevComponents.DotNetBar.ButtonX();
            this.buttonEdit = new DevComponents.DotNetBar.ButtonX();
            this.buttonLoad = new DevComponents.DotNetBar.ButtonX();
            this.buttonClose = new DevComponents.DotNetBar.ButtonX();
            this.panelEx1.SuspendLayout();
            this.groupPanelWorkflows.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelEx1
            // 
            this.panelEx1.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.panelEx1.Controls.Add(this.buttonImport);
            this.panelEx1.Controls.Add(this.buttonExport);
            this.panelEx1.Controls.Add(this.groupPanelWorkflows);
            this.panelEx1.Controls.Add(this.buttonNew);
            this.panelEx1.Controls.Add(this.buttonDelete);
            this.panelEx1.Controls.Add(this.buttonEdit);
            this.panelEx1.Controls.Add(this.buttonLoad);
            this.panelEx1.Controls.Add(this.buttonClose);
            this.panelEx1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelEx1.Location = new System.Drawing.Point(0, 0);
            this.panelEx1.Name = "panelEx1";
            this.panelEx1.Size = new System.Drawing.Size(304, 334);
            this.panelEx1.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.panelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.panelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.panelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.panelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.panelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.panelEx1.Style.GradientAngle = 90;
            this.panelEx1.TabIndex = 0;
            // 
            // buttonImport
            // 
            this.buttonImport.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonImport.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonImport.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonImport.Location = new System.Drawing.Point(193, 51);
            this.buttonImport.Name = "buttonImport";
            this.buttonImport.Size = new System.Drawing.Size(99, 23);
            this.buttonImport.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonImport.TabIndex = 22;
            this.buttonImport.Text = "&Importieren...";
            this.buttonImport.Click += new System.EventHandler(this.buttonImport_Click);
            // 
            // buttonExport
            // 
            this.buttonExport.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonExport.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonExport.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonExport.Location = new System.Drawing.Point(193, 22);
            this.buttonExport.Name = "buttonExport";
            this.buttonExport.Size = new System.Drawing.Size(99, 23);
            this.buttonExport.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonExport.TabIndex = 21;
            this.buttonExport.Text = "&Exportieren...";
            this.buttonExport.Click += new System.EventHandler(this.buttonExport_Click);
            // 
            // groupPanelWorkflows
            // 
            this.groupPanelWorkflows.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupPanelWorkflows.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.groupPanelWorkflows.Style.BackColorGradientAngle = 90;
            this.groupPanelWorkflows.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.groupPanelWorkflows.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkflows.Style.BorderBottomWidth = 1;
            this.groupPanelWorkflows.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.groupPanelWorkflows.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkflows.Style.BorderLeftWidth = 1;
            this.groupPanelWorkflows.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkflows.Style.BorderRightWidth = 1;
            this.groupPanelWorkflows.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.groupPanelWorkflows.Style.BorderTopWidth = 1;
            this.groupPanelWorkflows.Style.CornerDiameter = 4;
            this.groupPanelWorkflows.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.groupPanelWorkflows.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.groupPanelWorkflows.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.groupPanelWorkflows.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.groupPanelWorkflows.CanvasColor = System.Drawing.SystemColors.Control;
            this.groupPanelWorkflows.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.groupPanelWorkflows.Controls.Add(this.listboxWorkflows);
            this.groupPanelWorkflows.Location = new System.Drawing.Point(12, 12);
            this.groupPanelWorkflows.Name = "groupPanelWorkflows";
            this.groupPanelWorkflows.Size = new System.Drawing.Size(175, 310);
            this.groupPanelWorkflows.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelWorkflows.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.groupPanelWorkflows.TabIndex = 1;
            this.groupPanelWorkflows.Text = "Workflows";
            // 
            // listboxWorkflows
            // 
            this.listboxWorkflows.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.listboxWorkflows.FormattingEnabled = true;
            this.listboxWorkflows.Location = new System.Drawing.Point(12, 12);
            this.listboxWorkflows.Name = "listboxWorkflows";
            this.listboxWorkflows.Size = new System.Drawing.Size(145, 264);
            this.listboxWorkflows.TabIndex = 11;
            this.listboxWorkflows.SelectedIndexChanged += new System.EventHandler(this.listboxWorkflows_SelectedIndexChanged);
            this.listboxWorkflows.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.listboxWorkflows_MouseDoubleClick);
            // 
            // buttonNew
            // 
            this.buttonNew.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonNew.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonNew.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonNew.Location = new System.Drawing.Point(193, 183);
            this.buttonNew.Name = "buttonNew";
            this.buttonNew.Size = new System.Drawing.Size(99, 23);
            this.buttonNew.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonNew.TabIndex = 23;
            this.buttonNew.Text = "&Neu...";
            this.buttonNew.Click += new System.EventHandler(this.buttonNew_Click);
            // 
            // buttonDelete
            // 
            this.buttonDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonDelete.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonDelete.Location = new System.Drawing.Point(193, 241);
            this.buttonDelete.Name = "buttonDelete";
            this.buttonDelete.Size = new System.Drawing.Size(99, 23);
            this.buttonDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonDelete.TabIndex = 25;
            this.buttonDelete.Text = "&Löschen";
            this.buttonDelete.Click += new System.EventHandler(this.buttonDelete_Click);
            // 
            // buttonEdit
            // 
            this.buttonEdit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonEdit.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonEdit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonEdit.Location = new System.Drawing.Point(193, 212);
            this.buttonEdit.Name = "buttonEdit";
            this.buttonEdit.Size = new System.Drawing.Size(99, 23);
            this.buttonEdit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonEdit.TabIndex = 24;
            this.buttonEdit.Text = "&Konfigurieren...";
            this.buttonEdit.Click += new System.EventHandler(this.buttonEdit_Click);
            // 
            // buttonLoad
            // 
            this.buttonLoad.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonLoad.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonLoad.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonLoad.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonLoad.Location = new System.Drawing.Point(193, 270);
            this.buttonLoad.Name = "buttonLoad";
            this.buttonLoad.Size = new System.Drawing.Size(99, 23);
            this.buttonLoad.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonLoad.TabIndex = 26;
            this.buttonLoad.Text = "L&aden";
            this.buttonLoad.Click += new System.EventHandler(this.buttonLoad_Click);
            // 
            // buttonClose
            // 
            this.buttonClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonClose.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.buttonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonClose.Location = new System.Drawing.Point(193, 299);
            this.buttonClose.Name = "buttonClose";
            this.buttonClose.Size = new System.Drawing.Size(99, 23);
            this.buttonClose.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonClose.TabIndex = 27;
            this.buttonClose.Text = "&Schließen";
            // 
            // FrmWorkflowManager
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.buttonClose;
            this.ClientSize = new System.Drawing.Size(304, 334);
            this.Controls.Add(this.panelEx1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmWorkflowManager";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Workflow-Manager";
            this.panelEx1.ResumeLayout(false);
            this.groupPanelWorkflows.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}
