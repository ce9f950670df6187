/*
 * Lets the user edit a workflow's ordered list of work steps, either for a new workflow created
 * here or for one passed in. Each constructor fills two list boxes through FillListBoxesWorkSteps
 * and GetWorkSteps: the catalog of steps not yet used, and the steps the workflow uses. The add,
 * remove, up and down buttons only move step objects between and within the list boxes.
 * buttonOK_Click then rebuilds the workflow from the selected list in its shown order. The
 * file-selection step is kept at index 0: remove refuses it, up stops at index 1, and down ignores
 * index 0.
 */
using System;
using System.Diagnostics.CodeAnalysis;
using System.Windows.Forms;
using EasyRaster.WF;

namespace EasyRaster.UI
{
    public partial class FrmWorkflowConfigurator : Form
    {
        #region Variablen
            /// <summary>
            /// The workflow being edited and returned through the Workflow property; for an
            /// existing workflow this is the caller's own instance, so confirming the dialog
            /// changes that instance.
            /// </summary>
            private WF.Workflow workflow;
            /// <summary>
            /// Chooses the branch in GetWorkSteps; it must be set before FillListBoxesWorkSteps
            /// runs.
            /// </summary>
            private bool isNewWorkflow = true;
        #endregion
        #region Konstruktoren
        public FrmWorkflowConfigurator()
        {
            InitializeComponent();

            // Replaces the icon that InitializeComponent loaded from the form's resources.
            this.Icon = Properties.Resources.easyRasterIcon32x32;

            // Neuen Workflow erzeugen (klassischer Anwendungsfall)
            workflow = new WF.Workflow();
            isNewWorkflow = true;

            // Input-Fields zurücksetzen
            this.textBoxWorkflowName.Text = String.Empty;
            // Removes the fixed string items added in InitializeComponent before the IWorkStep
            // objects are filled in.
            lbxWorkStepsAvailable.Items.Clear();
            lbxWorkStepsSelected.Items.Clear();
            FillListBoxesWorkSteps();
            // List items are IWorkStep objects, so both boxes show each step's StepName property
            // instead of its ToString text.
            lbxWorkStepsAvailable.DisplayMember = "StepName";
            lbxWorkStepsSelected.DisplayMember = "StepName";
            buttonDefault.Enabled = false;
        }

        /// <summary>
        /// Konstruktor
        /// </summary>
        /// <param name="workflow"></param>
        public FrmWorkflowConfigurator(WF.Workflow workflow)
        {
            // Checked before InitializeComponent, so no controls are created for a null argument.
            if (workflow == null)
            {
                throw new ArgumentNullException("workflow");
            }

            InitializeComponent();
            
            // Keeps the reference itself and does not copy it; later edits go straight into the
            // caller's workflow.
            this.workflow = workflow;
            this.isNewWorkflow = false;

            // Name des Worfklows wird im Dialog angezeigt
            this.textBoxWorkflowName.Text = this.workflow.Name;

            FillListBoxesWorkSteps();
            lbxWorkStepsAvailable.DisplayMember = "StepName";
            lbxWorkStepsSelected.DisplayMember = "StepName";
            buttonDefault.Enabled = false;
        }
        #endregion

        #region Eigenschaften
        /// <summary>
        /// Read by the caller after the dialog closes; it is the same object this form edited.
        /// </summary>
        public WF.Workflow Workflow
        {
            get { return workflow; }
        }
        #endregion

        #region Methoden
        /// <summary>
        /// Builds the available and selected lists in GetWorkSteps, then loads each one into its
        /// list box through ListBoxUtils.Fill.
        /// </summary>
        private void FillListBoxesWorkSteps()
        {
            var workStepsAvailable= new System.Collections.Generic.List<EasyRaster.WF.IWorkStep>();
            var workStepsSelected = new System.Collections.Generic.List<EasyRaster.WF.IWorkStep>();
            GetWorkSteps(workStepsAvailable, workStepsSelected);
            ListBoxUtils<EasyRaster.WF.IWorkStep>.Fill(this.lbxWorkStepsAvailable, workStepsAvailable);
            ListBoxUtils<EasyRaster.WF.IWorkStep>.Fill(this.lbxWorkStepsSelected, workStepsSelected);
        }

        /// <summary>
        /// These three helpers are thin wrappers that fix ListBoxUtils to IWorkStep for this form's
        /// list boxes.
        /// </summary>
        private static void AddWorkSteps(ListBox listBox, System.Collections.Generic.List<WF.IWorkStep> workSteps)
        {
            ListBoxUtils<EasyRaster.WF.IWorkStep>.AddItems(listBox, workSteps);
        }
        private static void RemoveWorkSteps(ListBox listBox, System.Collections.Generic.List<WF.IWorkStep> workSteps)
        {
            ListBoxUtils<EasyRaster.WF.IWorkStep>.RemoveItems(listBox, workSteps);
        }
        private static void GetSelectedWorkSteps(ListBox listBox, System.Collections.Generic.List<WF.IWorkStep> workSteps)
        {
            ListBoxUtils<EasyRaster.WF.IWorkStep>.GetSelectedItems(listBox, workSteps);
        }

        /// <summary>
        /// Liest alle Arbeitsschritte
        /// </summary>
        private void GetWorkSteps(
            System.Collections.Generic.List<EasyRaster.WF.IWorkStep> workStepsAvailable, 
            System.Collections.Generic.List<EasyRaster.WF.IWorkStep> workStepsSelected)
        {
            // Both output lists are cleared, so they hold only what this call adds.
            workStepsAvailable.Clear();
            workStepsSelected.Clear();

            //1. Fall: Workflow hat noch keine Arbeitsschritte zugeordnet (neuer Workflow) 
            if (this.isNewWorkflow == true)
            {
                // New workflow: the full catalog is created, and its file-selection step becomes
                // the workflow's first step. The step is added to the workflow here, before the
                // user confirms the dialog.
                EasyRaster.WF.WorkSteps.CreateWorkStepsAvailable(workStepsAvailable);

                // Der Dateiauswahlschritt wird als erstes jedem Workflow zugeordnet
                EasyRaster.WF.IWorkStep workStepFile = EasyRaster.WF.WorkSteps.FindFirstWorkStepOfType(workStepsAvailable, WorkSteps.TypeIdFileSelection);
                // Position 1 puts the step first; buttonOK_Click renumbers all steps again anyway.
                workStepFile.WorkflowId = this.workflow.Id;
                workStepFile.Position = 1;
                this.workflow.Add(workStepFile);

                // Workflow kennt diesen Schritt
                workStepsSelected.Add(workStepFile);

                // Dieser Schritt darf nicht mehr zur Verfügung stehen
                EasyRaster.WF.WorkSteps.RemoveWorkStepsOfType(workStepsAvailable, workStepFile.TypeId);
            }
            //2. Fall: Workflow wurde geladen und enthält i.a. schon einige Arbeitsschritte
            else
            {
                // Dateiauswahlschritt wird bei der Auswahl nicht berücksichtigt
                EasyRaster.WF.WorkSteps.CreateWorkStepsAvailable(workStepsAvailable);

                // Existing workflow: steps are taken in the workflow's indexed order, so the
                // selected list matches the stored order. Each step's type is removed from the
                // catalog, so a type already in use cannot be offered again.
                for (int i = 0; i < this.workflow.CountWorkSteps; i++)
                {
                    EasyRaster.WF.IWorkStep workStep = this.workflow[i];

                    // Workflow kennt diesen Schritt
                    workStepsSelected.Add(workStep);

                    // Dieser Schritt darf nicht mehr zur Verfügung stehen
                    EasyRaster.WF.WorkSteps.RemoveWorkStepsOfType(workStepsAvailable, workStep.TypeId);
                }
            }
        }

        private void btnDefault_Click(object sender, EventArgs e)
        {
        }
        #endregion
        #region Events

        /// <summary>
        /// Fügt der Liste der ausgewählten Arbeitsschritte einen weiteren Schritt hinzu
        /// </summary>
        private void buttonAdd_Click(object sender, EventArgs e)
        {
            // Reads the selection before anything is removed, because removing items from the
            // available list would change its selection. Several steps can be picked at once,
            // since that list uses MultiSimple, and they are appended to the end of the selected
            // list.
            System.Collections.Generic.List<EasyRaster.WF.IWorkStep> workSteps = new System.Collections.Generic.List<EasyRaster.WF.IWorkStep>();
            GetSelectedWorkSteps(lbxWorkStepsAvailable, workSteps);
            AddWorkSteps(lbxWorkStepsSelected, workSteps);
            RemoveWorkSteps(lbxWorkStepsAvailable, workSteps);
        }

        /// <summary>
        /// Entfernt einen Arbeitsschritt
        /// </summary>
        private void buttonRemove_Click(object sender, EventArgs e)
        {
            // The selected list allows one selection, so SelectedItem is enough; with nothing
            // selected the click does nothing.
            object workStep = lbxWorkStepsSelected.SelectedItem;
            if (workStep != null)
            {
                EasyRaster.WF.IWorkStep ws = workStep as EasyRaster.WF.IWorkStep;
                // A file-selection step is never moved back, so every workflow keeps it.
                if (ws.TypeId != WorkSteps.TypeIdFileSelection)
                {
                    this.lbxWorkStepsAvailable.Items.Add(workStep);
                    this.lbxWorkStepsSelected.Items.Remove(workStep);
                }
            }
        }

        /// <summary>
        /// Bewegt den Arbeitsschritt nach oben, maximal bis Position zwei
        /// </summary>
        private void buttonUp_Click(object sender, EventArgs e)
        {
            // Index 0 holds the file-selection step. "> 1" keeps any step from moving into that
            // slot and also rejects -1, which means no selection. For example, index 3 is swapped
            // with index 2, while index 1 stays where it is.
            int position = lbxWorkStepsSelected.SelectedIndex;
            if (position > 1)
            {
                object obj = lbxWorkStepsSelected.Items[position - 1];
                lbxWorkStepsSelected.Items[position - 1] = lbxWorkStepsSelected.Items[position];
                lbxWorkStepsSelected.Items[position] = obj;
                // The selection follows the moved step, so repeated clicks keep moving the same
                // step.
                lbxWorkStepsSelected.SelectedIndex = position - 1;
            }
        }
        /// <summary>
        /// Bewegt den Arbeitsschritt nach unten, max. bis zum letzten
        /// </summary>
        private void buttonDown_Click(object sender, EventArgs e)
        {
            int position = lbxWorkStepsSelected.SelectedIndex;
            // "> 0" keeps the file-selection step and a missing selection (-1) out, and the upper
            // bound stops the last item. For example, with 4 items, index 2 swaps with index 3,
            // while index 3 stays put.
            if (position < lbxWorkStepsSelected.Items.Count - 1 && position > 0)
            {
                object obj = lbxWorkStepsSelected.Items[position + 1];
                lbxWorkStepsSelected.Items[position + 1] = lbxWorkStepsSelected.Items[position];
                lbxWorkStepsSelected.Items[position] = obj;

                lbxWorkStepsSelected.SelectedIndex = position + 1;
            }
        }

        /// <summary>
        /// Konfiguriert den Arbeitsschritt
        /// </summary>
        private void ShowWorkStepConfigDialog()
        {
            // Without a selection the user is warned and no dialog opens.
            object objectWorkStep = lbxWorkStepsSelected.SelectedItem;
            if (objectWorkStep == null)
            {
                MessageBoxes.ShowExclamation(this, "Wählen Sie zuerst einen Arbeitschritt aus", this.Text);
                return;
            }

            EasyRaster.WF.IWorkStep workStep = lbxWorkStepsSelected.SelectedItem as EasyRaster.WF.IWorkStep;
            try
            {
                // The step's TypeId chooses the dialog, and the step object itself is cast to its
                // concrete type and handed over. Flip and Print only get a notice, and a TypeId
                // with no case does nothing.
                switch (workStep.TypeId)
                {
                    case WorkSteps.TypeIdFileSelection: // Dateiauswahl
                        // Every branch uses using, so each modal dialog is disposed once it
                        // closes; its title is set to the step name.
                        using (FrmConfigFileSelection f = new FrmConfigFileSelection(workStep as EasyRaster.WF.FileSelection))
                        {
                            f.Text = workStep.StepName;
                            f.ShowDialog();
                        }
                        break;

                    case WorkSteps.TypeIdRasterize: // Rasterisieren
                        using (FrmConfigRasterize f = new FrmConfigRasterize(workStep as EasyRaster.WF.Rasterize))
                        {
                            f.Text = workStep.StepName;
                            f.ShowDialog();
                        }
                        break;

                    case WorkSteps.TypeIdRotate: // Drehen
                        using (FrmConfigRotate f = new FrmConfigRotate(workStep as EasyRaster.WF.Rotate))
                        {
                            f.Text = workStep.StepName;
                            f.ShowDialog();
                        }
                        break;

                    case WorkSteps.TypeIdDeskew: // Geradeziehen
                        using (FrmConfigDeskew f = new FrmConfigDeskew(workStep as EasyRaster.WF.Deskew))
                        {
                            f.Text = workStep.StepName;
                            f.ShowDialog();
                        }
                        break;

                    case WorkSteps.TypeIdDespeckle: // Schmutzpunkte entfernen
                        using (FrmConfigDespeckle f = new FrmConfigDespeckle(workStep as EasyRaster.WF.Despeckle))
                        {
                            f.Text = workStep.StepName;
                            f.ShowDialog();
                        }
                        break;

                    case WorkSteps.TypeIdFlip: // Spiegeln
                        MessageBoxes.ShowInformation(this, "Der Arbeitsschritt [" + workStep.StepName + "] kann nicht konfiguriert werden", this.Text);
                        break;

                    case WorkSteps.TypeIdPreCrop: // Vorbeschnitt
                        using (FrmConfigPreCrop f = new FrmConfigPreCrop(workStep as EasyRaster.WF.PreCrop))
                        {
                            f.Text = workStep.StepName;
                            f.ShowDialog();
                        }
                        break;
         
                    case WorkSteps.TypeIdCrop: // Beschnitt
                        using (FrmConfigCrop f = new FrmConfigCrop(workStep as EasyRaster.WF.Crop))
                        {
                            f.Text = workStep.StepName;
                            f.ShowDialog();
                        }
                        break;

                    case WorkSteps.TypeIdDataEntry: // Datenerfassung
                        using (FrmConfigDataEntry f = new FrmConfigDataEntry(workStep as EasyRaster.WF.DataEntry))
                        {
                            f.Text = workStep.StepName;
                            f.ShowDialog();
                        }
                        break;

                    case WorkSteps.TypeIdPrint: // Druckaufträge bearbeiten
                        MessageBoxes.ShowInformation(this, "Der Arbeitsschritt [" + workStep.StepName + "] kann nicht konfiguriert werden", this.Text);
                        break;

                    case WorkSteps.TypeIdConfirm: // Bestätigen manuell
                        using (FrmConfigConfirm f = new FrmConfigConfirm(workStep as EasyRaster.WF.Confirm))
                        {
                            f.Text = workStep.StepName;
                            f.ShowDialog();
                        }
                        break;
                }
            }
            catch (Exception ex)
            {
                // Any exception from creating or showing a dialog is reported with the step name,
                // and the configurator stays open.
                MessageBoxes.ShowError(this, "Fehler beim Konfigurieren des Arbeitsschritts [" + workStep.StepName + "] : " + ex.Message, this.Text);
            }
        }

        /// <summary>
        /// The button and a double-click in the selected list both lead to the same dialog.
        /// </summary>
        private void buttonConfig_Click(object sender, EventArgs e)
        {
            ShowWorkStepConfigDialog();
        }
        
        private void buttonOK_Click(object sender, EventArgs e)
        {
            // Setting DialogResult to None cancels the close that the button's DialogResult.OK
            // would otherwise cause, so the user can enter a name. The name is not trimmed and is
            // stored as typed.
            if (string.IsNullOrWhiteSpace(this.textBoxWorkflowName.Text))
            {
                MessageBoxes.ShowExclamation(this, "Geben Sie einen Namen für den Workflow ein", this.Text);
                this.textBoxWorkflowName.Focus();
                DialogResult = DialogResult.None;
                return;
            }

            // Workflow erhält einen Namen
            this.workflow.Name = this.textBoxWorkflowName.Text;
            // The workflow is emptied and refilled, so its steps and their order exactly match the
            // selected list box.
            this.workflow.Clear();

            // WorkStep dem Workflow neu zuordnen
            // sämtliche Arbeitsschritte aus der Listbox in richtiger Reihenfolge in den Workflow kopieren
            for (int i = 0; i < lbxWorkStepsSelected.Items.Count; i++)
            {
                // Positions are 1-based from list order: with three items, i = 0, 1, 2 gives
                // positions 1, 2 and 3. Each step also gets this workflow's Id.
                EasyRaster.WF.IWorkStep ws = lbxWorkStepsSelected.Items[i] as EasyRaster.WF.IWorkStep;
                ws.WorkflowId = this.workflow.Id;
                ws.Position = i + 1;
                this.workflow.Add(ws);
            }
        }
        #endregion
        
        /// <summary>
        /// Double-clicking a selected step opens the same configuration dialog as the Konfigurieren
        /// button.
        /// </summary>
        private void lbxWorkStepsSelected_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            ShowWorkStepConfigDialog();
        }

    }
}
