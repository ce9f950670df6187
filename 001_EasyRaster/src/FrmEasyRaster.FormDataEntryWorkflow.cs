/*
 * Loads and saves the main window's settings, routes keyboard, mouse and image-control events, and
 * drives the workflow UI. On load, theme, save/load options, zoom settings, paper formats and
 * toolbar commands are each restored in their own try block, so one failing group shows a message
 * and falls back to defaults while the others still load. Closing writes the same groups back. The
 * busy and canceled flags are shared by the key handlers and the progress handler, so Escape can
 * cancel a running image operation. Data entry results, interactive results and the Workflow
 * buttons feed the workflow controller, and each step's status button is found again through its
 * container's Tag.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using MideNo;
using EasyRaster.Properties;
using EasyRaster.UI;
using EasyRaster.WF;

namespace EasyRaster
{
    public partial class FrmEasyRaster : Form
    {
        /// <summary>
        /// Reads the six toolbar commands from the XML file and binds them to buttons by position:
        /// index 0 is Deskew, 1 is Crop, and 2 to 5 are the four Despeckle buttons. The file must
        /// hold at least six entries in this order. A shorter array throws
        /// IndexOutOfRangeException, which the load handler catches before falling back to
        /// InitToolBarCommands. An entry of the wrong type at a position becomes null through the
        /// as cast.
        /// </summary>
        private void LoadToolBarCommands()
        {
            // The serializer needs every concrete subclass listed to rebuild the WorkStepBase
            // array. SaveToolBarCommands uses the same list, so a new command type must be added
            // in both places.
            Type[] referencedTypes = new Type[] { typeof(Deskew), typeof(Crop), typeof(Despeckle) };

            WorkStepBase[] workSteps = ObjectXmlSerializer.Load<WorkStepBase[]>(DataStorage.PathToolCommands, referencedTypes);

            Deskew deskew = workSteps[0] as Deskew;
            this.toolButtonToCommand.Add(buttonCommandDeskew, deskew);

            Crop crop = workSteps[1] as Crop;
            this.toolButtonToCommand.Add(this.buttonCommandCrop, crop);

            Despeckle despeckle1 = workSteps[2] as Despeckle;
            this.toolButtonToCommand.Add(this.buttonCommandDespeckle1, despeckle1);

            Despeckle despeckle2 = workSteps[3] as Despeckle;
            this.toolButtonToCommand.Add(this.buttonCommandDespeckle2, despeckle2);

            Despeckle despeckle3 = workSteps[4] as Despeckle;
            this.toolButtonToCommand.Add(this.buttonCommandDespeckle3, despeckle3);

            Despeckle despeckle4 = workSteps[5] as Despeckle;
            this.toolButtonToCommand.Add(this.buttonCommandDespeckle4, despeckle4);
        }

        /// <summary>
        /// Mirror of LoadToolBarCommands: takes the six commands back from the button map, stamps
        /// each with its fixed guid, and writes them in the order the loader expects. If a command
        /// is missing or has another type, the dereference throws, the close handler reports it,
        /// and the file is not written.
        /// </summary>
        private void SaveToolBarCommands()
        {
            Deskew deskew = toolButtonToCommand[buttonCommandDeskew] as Deskew;
            // Id and WorkflowId both get the same per-button guid before saving, so every stored
            // entry carries that identity.
            deskew.WorkflowId = guidToolBarCommandDeskew;
            deskew.Id = guidToolBarCommandDeskew;

            Crop crop = toolButtonToCommand[buttonCommandCrop] as Crop;
            crop.WorkflowId = guidToolBarCommandCrop;
            crop.Id = guidToolBarCommandCrop;

            Despeckle despeckle1 = toolButtonToCommand[buttonCommandDespeckle1] as Despeckle;
            despeckle1.WorkflowId = guidToolBarCommandDespeckle1;
            despeckle1.Id = guidToolBarCommandDespeckle1;

            Despeckle despeckle2 = toolButtonToCommand[buttonCommandDespeckle2] as Despeckle;
            despeckle2.WorkflowId = guidToolBarCommandDespeckle2;
            despeckle2.Id = guidToolBarCommandDespeckle2;

            Despeckle despeckle3 = toolButtonToCommand[buttonCommandDespeckle3] as Despeckle;
            despeckle3.WorkflowId = guidToolBarCommandDespeckle3;
            despeckle3.Id = guidToolBarCommandDespeckle3;

            Despeckle despeckle4 = toolButtonToCommand[buttonCommandDespeckle4] as Despeckle;
            despeckle4.WorkflowId = guidToolBarCommandDespeckle4;
            despeckle4.Id = guidToolBarCommandDespeckle4;

            // This array order is the file layout. It must match the indices read in
            // LoadToolBarCommands.
            WorkStepBase[] workSteps = new WorkStepBase[] { deskew, crop, despeckle1, despeckle2, despeckle3, despeckle4 };

            Type[] referencedTypes = new Type[] { typeof(Deskew), typeof(Crop), typeof(Despeckle) };

            ObjectXmlSerializer.Save(workSteps, DataStorage.PathToolCommands, referencedTypes);
        }

        /// <summary>
        /// Restores state in a fixed order: theme, options, zoom, paper formats, toolbar commands,
        /// then the workflow store consistency check, and finally the ribbon and status bar reset.
        /// Each group has its own catch, so a failure in one group shows an error without skipping
        /// the groups after it.
        /// </summary>
        private void FrmEasyRaster_Load(object sender, EventArgs e)
        {
            try
            {
                SetTheme(Settings.Default.Theme);
                Color color;
                // The chained assignment shows the stored color in the picker and applies that
                // same value through SetThemeColor.
                this.colorPickerDropDownColors.SelectedColor = color = Settings.Default.ThemeColor;
                SetThemeColor(color);
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Laden des Farbschemas:\n" + ex.Message, this.Text);
            }
            try
            {
                // Quality, page limit and rasterize resolutions come from the application
                // settings. FrmEasyRaster_FormClosing writes the same five values back.
                this.saveOptions.Quality = Settings.Default.SaveOptionsQuality;

                this.loadOptions.MaxPages = Settings.Default.LoadOptionsMaxPages;
                this.loadOptions.UseMaxPages = Settings.Default.LoadOptionsUseMaxPages;
                this.loadOptions.RasterizeResolutionDocument = Settings.Default.LoadOptionsRasterizeResolutionDocument;
                this.loadOptions.RasterizeResolutionVector = Settings.Default.LoadOptionsRasterizeResolutionVector;
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Laden der Speichern-Optionen:\n" + ex.Message, this.Text);
            }
            try
            {
                // On a fresh machine there is no file yet; the defaults below are used silently.
                if (System.IO.File.Exists(DataStorage.PathGlobalZoom)) GlobalZoom.Instance.LoadFromXml();
                // Runs whether or not a file was loaded. A missing file or an empty load leaves
                // zoom uninitialized, and InitDefault then supplies the values.
                if (!GlobalZoom.Instance.IsInitialized())
                {
                    GlobalZoom.Instance.InitDefault();
                }
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Laden der Zoom-Einstellungen:\n" + ex.Message, this.Text);
                MessageBoxes.ShowInformation(this, "Es werden die Standard-Werte für die Zoom-Einstellungen verwendet", this.Text);

                // The catch path also installs the defaults after telling the user, so the handler
                // continues with usable zoom values.
                GlobalZoom.Instance.InitDefault();
            }
            try
            {
                // paperFormats is replaced only when the file exists. Without the file, the Count
                // check runs on the existing collection, so that collection must already be
                // non-null here.
                if (System.IO.File.Exists(DataStorage.PathPaperFormats)) paperFormats = PaperFormats.LoadFromXml();
                // Example: the file loads but holds no formats, so Count is 0 and InitDefault
                // fills in the standard formats.
                if (paperFormats.Count == 0)
                {
                    paperFormats.InitDefault();
                }
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Laden der Papierformate:\n" + ex.Message, this.Text);
                MessageBoxes.ShowInformation(this, "Es werden die Standard-Papierformate verwendet", this.Text);
                paperFormats.InitDefault();
            }
            try
            {
                // Commands come from the file when it exists and otherwise from the defaults.
                // Shortcuts and tooltips are set up only after the command set exists.
                if (System.IO.File.Exists(DataStorage.PathToolCommands)) this.LoadToolBarCommands(); else this.InitToolBarCommands();
                this.InitToolBarShortCuts();
                this.UpdateToolBarCommandTooltips();
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Laden der Einstellungen für die interaktiven Werkzeuge:\n" + ex.Message, this.Text);
                MessageBoxes.ShowInformation(this, "Es werden die Standard-Einstellungen für die interaktiven Werkzeuge verwendet", this.Text);

                // Any failure in loading, shortcuts or tooltips reruns the whole toolbar setup
                // from defaults, not just the step that failed.
                this.InitToolBarCommands();
                this.InitToolBarShortCuts();
                this.UpdateToolBarCommandTooltips();
            }
            try
            {
                // A consistency failure is only reported. The form still finishes loading.
                WorkflowXmlStore.CheckConsistency();
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler bei der Konsistenzprüfung der Workflow-Daten:\n" + ex.Message, this.Text);
            }
            // Puts the UI in its idle state: first visible ribbon tab, status "Bereit", and manual
            // working mode.
            ribbonControl.SelectFirstVisibleRibbonTab();
            ClearStatusLabels();
            SetStatusLabel(StatusField.InteractiveMode, "Bereit");
            SetStatusLabel(StatusField.WorkingMode, "Manuell");
        }//FrmEasyRaster_Load


        /// <summary>
        /// When a workflow is started or paused, the user must confirm closing. Answering No
        /// cancels the close and nothing is saved. Otherwise the image is closed and settings are
        /// written in the same groups as the load handler, each with its own error message.
        /// </summary>
        private void FrmEasyRaster_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (workflow != null && (workflow.WorkflowStatus == WorkflowStatus.Started || workflow.WorkflowStatus == WorkflowStatus.Paused))
            {
                if (MessageBoxes.ShowQuestion(this, "Es wird noch ein Workflow ausgeführt.\nWollen Sie die Anwendung wirklich beenden", this.Text) == System.Windows.Forms.DialogResult.No)
                {
                    e.Cancel = true;
                    return;
                }
            }

            // The image is closed before any settings are saved. The running-workflow prompt above
            // is the only way to cancel closing.
            this.FileCloseImage();

            try
            {
                // These two values are only persisted by the Settings.Default.Save call in the
                // next block. If that block throws before Save, the theme change is lost even
                // though no theme error appears.
                Settings.Default.Theme = this.styleManager1.ManagerStyle;
                Settings.Default.ThemeColor = this.styleManager1.ManagerColorTint;
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Speichern des Farbschemas:\n" + ex.Message, this.Text);
            }
            try
            {
                Settings.Default.SaveOptionsQuality = this.saveOptions.Quality;

                Settings.Default.LoadOptionsMaxPages = this.loadOptions.MaxPages;
                Settings.Default.LoadOptionsUseMaxPages = this.loadOptions.UseMaxPages;
                Settings.Default.LoadOptionsRasterizeResolutionDocument = this.loadOptions.RasterizeResolutionDocument;
                Settings.Default.LoadOptionsRasterizeResolutionVector = this.loadOptions.RasterizeResolutionVector;

                // One Save call persists both the theme values and the options assigned above.
                Settings.Default.Save();
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Speichern der Speichern-Optionen:\n" + ex.Message, this.Text);
            }
            try
            {
                // Zoom, paper formats and toolbar commands each go to their own XML file, so one
                // failing write does not stop the others.
                GlobalZoom.Instance.SaveToXml();
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Speichern der Zoom-Einstellungen:\n" + ex.Message, this.Text);
            }
            try
            {
                paperFormats.SaveToXml();
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Speichern der Papierformate:\n" + ex.Message, this.Text);
            }
            try
            {
                this.SaveToolBarCommands();
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Speichern der Einstellungen für die interaktiven Werkzeuge:\n" + ex.Message, this.Text);
            }
        }//FrmEasyRaster_FormClosing


        /// <summary>
        /// Space is swallowed on key down, and its action happens in FrmEasyRaster_KeyUp. Escape
        /// during an image operation only sets canceled. ucImageControl_Progress reads that flag on
        /// its next progress event to abort the operation.
        /// </summary>
        private void FrmEasyRaster_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Space)
            {
                e.Handled = true;
            }
            if (e.KeyCode == Keys.Escape)
            {
                if (busy)
                {
                    canceled = true;
                }
                e.Handled = true;
            }
        }//FrmEasyRaster_KeyDown


        /// <summary>
        /// Key-up side of Space and Escape. Space toggles the crop frame corner, and Escape pauses
        /// a loaded workflow when no image operation is running.
        /// </summary>
        private void FrmEasyRaster_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Space)
            {
                if (this.imageControl.InteractiveMode == InteractiveMode.CropFrame)
                {
                    // In CropFrame mode, each Space release switches which corner of the
                    // crop frame follows the mouse directly.
                    this.imageControl.DirectCropFrameRightBottom = !this.imageControl.DirectCropFrameRightBottom;
                }
                e.Handled = true;
            }
            if (e.KeyCode == Keys.Escape)
            {
                // busy is checked again at key up. If an operation ends between key down and key
                // up, the same Escape press cancels it and then pauses the workflow.
                if (!busy)
                {
                    if (workflow != null)
                    {   // Workflow pausieren
                        this.WorkflowPause();
                    }
                }
                e.Handled = true;
            }
        }//FrmEasyRaster_KeyUp

        #region Datenerfassung
        /// <summary>
        /// Ergebnis für EndDataEntry, das den Dialog nur schließt: weder 0 (Workflow beenden) noch 1 (weiter).
        /// </summary>
        private static class DataEntryOperation
        {
            /// <summary>
            /// EndDataEntry compares against DataEntry.DataEntryResult.Cancel and Ok. Any other
            /// result closes the dialog without stopping or advancing the workflow.
            /// </summary>
            internal const int Cancel = 2;
        }

        /// <summary>
        /// Start der Datenerfassung
        /// </summary>
        /// <param name="dataEntry"></param>
        public void BeginDataEntry(DataEntry dataEntry)
        {
            // Opens the data entry dialog only when a workflow is loaded and no dialog is already
            // open, so repeated calls are ignored. The dialog is modeless and topmost and has no
            // control box, so it is closed through EndDataEntry. The first opening uses the
            // default position. Later openings restore the size and location saved by
            // EndDataEntry.
            if (workflow != null)
            {
                if (frmDataEntry == null)
                {
                    frmDataEntry = new FrmDataEntry();
                    frmDataEntry.ControlBox = false;
                    frmDataEntry.TopMost = true;
                    frmDataEntry.DataEntry = dataEntry;
                    // dataEntryDlgExecCount only counts openings. A value above 0 means a size and
                    // location have been saved before.
                    if (this.dataEntryDlgExecCount > 0)
                    {
                        frmDataEntry.StartPosition = FormStartPosition.Manual;
                        frmDataEntry.Size = this.dataEntryDlgSize;
                        frmDataEntry.Location = this.dataEntryDlgLocation;
                    }
                    this.dataEntryDlgExecCount++;
                    frmDataEntry.Show();
                    // frmDataEntry is now non-null, so EnableWorkflowButtons disables Next and the
                    // step can only finish through the dialog.
                    this.EnableWorkflowButtons();
                }
            }
        }//BeginDataEntry


        /// <summary>
        /// Ende der Datenerfassung
        /// </summary>
        /// <param name="dataEntryResult"></param>
        /// <param name="errorMessage"></param>
        public void EndDataEntry(Int32 dataEntryResult, String errorMessage)
        {
            // Saves the dialog's geometry, closes and disposes it, and clears the field so
            // BeginDataEntry can open a new one. The result then acts only if the workflow is
            // still started or paused. Cancel shows a non-blank error message and stops the
            // workflow, while Ok advances it. Example: Ok arriving after the workflow was stopped
            // just closes the dialog.
            if (workflow != null)
            {
                if (frmDataEntry != null)
                {
                    // Size and location must be read before Close and Dispose, while the form
                    // still exists.
                    this.dataEntryDlgSize = this.frmDataEntry.Size;
                    this.dataEntryDlgLocation = this.frmDataEntry.Location;
                    frmDataEntry.Close();
                    frmDataEntry.Dispose();
                    frmDataEntry = null;
                    // With frmDataEntry null again, Next is re-enabled for a started or paused
                    // workflow.
                    this.EnableWorkflowButtons();
                }
                if (workflow.WorkflowStatus == WorkflowStatus.Started || workflow.WorkflowStatus == WorkflowStatus.Paused)
                {
                    if (dataEntryResult == DataEntry.DataEntryResult.Cancel)
                    {   // Error
                        if (!String.IsNullOrWhiteSpace(errorMessage))
                        {
                            MessageBoxes.ShowError(this, "Fehler bei der Datenerfassung:\n" + errorMessage, this.Text);
                        }
                        this.WorkflowStop();
                    }
                    if (dataEntryResult == DataEntry.DataEntryResult.Ok)
                    {   // OK
                        this.WorkflowStartNext();
                    }
                }
            }
        }//EndDataEntry
        #endregion


        /// <summary>
        /// Every interactive result first returns the control to its default mode. Zoom is reset
        /// once after a manual crop or drawn frame, and autoZoomReset is cleared so it does not
        /// happen again. A started workflow, but not a paused one, advances only when the result's
        /// mode is the one the previous step expects. Example: a Deskew step followed by a Rotate
        /// result advances, while a Zoom result does not.
        /// </summary>
        private void ucImageControl_InteractiveResult(object sender, InteractionEventArgs e)
        {
            this.SetDefaultInteractiveMode();

            if (autoZoomReset)
            {
                if (e.InteractiveMode == InteractiveMode.CropFree || e.InteractiveMode == InteractiveMode.GetFrame)
                {   // Es wurden manuell die Crop-Koordinaten bestimmt oder ein Rechteck mit gedrückter linker Maustaste aufgezogen
                    EditZoomReset();
                    autoZoomReset = false;
                }
            }

            // IsOfInteractiveMode reads PrevWorkStep.TypeId, and it throws for an unknown step
            // type. That exception leaves this handler.
            if (workflow != null && workflow.WorkflowStatus == WorkflowStatus.Started && IsOfInteractiveMode(workflow.PrevWorkStep, e.InteractiveMode))
            {
                WorkflowStartNext();
            }
        }//ucImageControl_InteractiveResult


        /// <summary>
        /// Delegate used to post progress updates to the UI thread when the event arrives from
        /// another thread.
        /// </summary>
        private delegate void Progress_CallBack(object sender, ProgressEventArgs e);

        private void progressBarItem_Progress(object sender, ProgressEventArgs e)
        {
            progressBarItem.Value = e.Progress;
        }//progressBarItem_Progress


        // ucImageControl_Progress
        private void ucImageControl_Progress(object sender, ProgressEventArgs e)
        {
            // Prozentanzeige anpassen
            if (progressBarItem.InvokeRequired)
            {
                // BeginInvoke is asynchronous, so the bar may update after this handler returns.
                // The cancel check below runs either way.
                this.BeginInvoke(new Progress_CallBack(progressBarItem_Progress), new object[] { sender, e });
            }
            else
            {
                progressBarItem.Value = e.Progress;
            }
            // KeyDown- und KeyUp-Ereignisse provozieren, fall die Tasten gedrückt wurden
            Application.DoEvents();
            // Abbruch?
            if (canceled)
            {
                // Setting e.Cancel signals the image control to stop. canceled is reset at once so
                // the next operation is not cancelled by an old Escape press.
                e.Cancel = true;
                canceled = false;
                MessageBoxes.ShowInformation(this, "Aktion wurde abgebrochen", this.Text);
            }
        }//ucImageControl_Progress


        /// <summary>
        /// Counterpart to ucImageControl_Busy: clears busy, restores the cursor and empties the
        /// progress bar.
        /// </summary>
        private void ucImageControl_Ready(object sender, EventArgs e)
        {
            this.imageControl.UseWaitCursor = false;
            RestoreCursor();
            busy = false;
            progressBarItem.Value = 0;
        }//ucImageControl_Ready


        /// <summary>
        /// While busy is set, Escape cancels instead of pausing, and right-clicks are ignored.
        /// </summary>
        private void ucImageControl_Busy(object sender, EventArgs e)
        {
            busy = true;
            SetCursor(Cursors.WaitCursor);
            this.imageControl.UseWaitCursor = true;
        }//ucImageControl_Busy


        /// <summary>
        /// Ignored while an image operation runs. Otherwise it switches to Zoom mode and resets the
        /// zoom. The workflow is paused through WorkflowPauseByManualStep unless a data entry
        /// dialog is open.
        /// </summary>
        private void ucImageControl_RMouseDown(object sender, EventArgs e)
        {   // Rechte Maustaste
            if (busy)
            {
                return;
            }

            // Zoom zurücksetzen
            imageControl.InteractiveMode = InteractiveMode.Zoom;
            imageControl.ZoomReset();
            SetStatusLabel(StatusField.InteractiveMode, "Zoom");

            // Workflow pausieren
            if (frmDataEntry == null)
            {
                WorkflowPauseByManualStep();
            }
        }//ucImageControl_RMouseDown



        private void ucImageControl_ZoomValueChanged(object sender, ZoomEventArgs e)
        {
            // Forwards only the new zoom value to OnZoomChanged.
            OnZoomChanged(e.ZoomValue);
        }//ucImageControl_ZoomValueChanged


        #region Workflow-Verwaltung
        /// <summary>
        /// Workflow-Manager starten
        /// </summary>
        private static bool CanExecWorkflowManager()
        {
            // Returns true in every case, so ExecWorkflowManager always reaches the dialog.
            return true;
        }//CanExecWorkflowManager


        /// <summary>
        /// Workflow-Manager starten
        /// </summary>
        private void ExecWorkflowManager()
        {
            // Shows the workflow manager modally over the shared workflow store. Only OK closes
            // the current image and installs the selected workflow, and any other result leaves
            // the state unchanged. Any exception, including one from SetWorkflow, is shown as an
            // error.
            try
            {
                if (CanExecWorkflowManager())
                {
                    using (FrmWorkflowManager frmWorkflowManager = new FrmWorkflowManager(this.workflowStore))
                    {
                        DialogResult result = frmWorkflowManager.ShowDialog();
                        if (result == DialogResult.OK)
                        {
                            _FileCloseImage();
                            // A null selection makes SetWorkflow switch back to manual mode.
                            this.SetWorkflow(frmWorkflowManager.SelectedWorkflow);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Ausführen des Workflow-Managers:\n" + ex.Message, this.Text);
            }
        }//ExecWorkflowManager


        /// <summary>
        /// Erzeugen eines WorkflowControllers
        /// </summary>
        /// <returns></returns>
        private WorkflowController CreateWorkflowController()
        {
            // Builds a controller over the current this.workflow, so SetWorkflow must assign the
            // workflow before calling this. Every workflow and work step event is routed to a
            // handler on this form.
            WorkflowController result = new WorkflowController(this.workflow);

            result.WorkflowStarting += new EventHandler<EventArgs>(this.Workflow_Starting);
            result.WorkflowStarted += new EventHandler<EventArgs>(this.Workflow_Started);
            result.WorkflowStopping += new EventHandler<EventArgs>(this.Workflow_Stopping);
            result.WorkflowStopped += new EventHandler<EventArgs>(this.Workflow_Stopped);
            result.WorkflowPausing += new EventHandler<EventArgs>(this.Workflow_Pausing);
            result.WorkflowPaused += new EventHandler<EventArgs>(this.Workflow_Paused);
            result.WorkflowContinuing += new EventHandler<EventArgs>(this.Workflow_Continuing);
            result.WorkflowContinued += new EventHandler<EventArgs>(this.Workflow_Continued);
            result.WorkflowStartingNext += new EventHandler<EventArgs>(this.Workflow_StartingNext);
            result.WorkflowStartedNext += new EventHandler<EventArgs>(this.Workflow_StartedNext);
            result.WorkflowRepeating += new EventHandler<EventArgs>(this.Workflow_Repeating);
            result.WorkflowRepeated += new EventHandler<EventArgs>(this.Workflow_Repeated);
            result.WorkflowSkipping += new EventHandler<EventArgs>(this.Workflow_Skipping);
            result.WorkflowSkipped += new EventHandler<EventArgs>(this.Workflow_Skipped);
            result.WorkflowFailed += new EventHandler<EventArgs>(this.Workflow_Failed);
            result.WorkStepExecuting += new EventHandler<WorkStepEventArgs>(this.WorkStep_Executing);
            result.WorkStepExecuted += new EventHandler<WorkStepEventArgs>(this.WorkStep_Executed);
            result.WorkStepDone += new EventHandler<WorkStepEventArgs>(this.WorkStep_Done);

            return result;
        }//CreateWorkflowController


        /// <summary>
        /// Setzen des aktuellen Workflows
        /// </summary>
        /// <param name="wf"></param>
        private void SetWorkflow(Workflow wf)
        {
            // The order matters: the workflow is assigned first because the controller,
            // EnableWorkflowButtons and SetupWorkStepButtons all read this.workflow. A non-null
            // workflow switches to workflow mode and disables the Start ribbon panel. null
            // restores manual mode, clears the workflow status label and rebuilds an empty step
            // bar.
            if (wf != null)
            {
                this.workflow = wf;
                this.workflowController = this.CreateWorkflowController();
                this.EnableWorkflowButtons();
                this.SetupWorkStepButtons();
                this.ribbonPanelStart.Enabled = false;
                this.ribbonBarWorkflow.Text = workflow.Name;
                SetStatusLabel(StatusField.WorkingMode, "Workflow");
                SetStatusLabel(StatusField.WorkflowStatus, "geladen");
            }
            else
            {
                this.workflow = null;
                this.workflowController = null;
                this.EnableWorkflowButtons();
                this.SetupWorkStepButtons();
                this.ribbonPanelStart.Enabled = true;
                this.ribbonBarWorkflow.Text = "Workflow";
                SetStatusLabel(StatusField.WorkingMode, "Manuell");
                SetStatusLabel(StatusField.WorkflowStatus, String.Empty);
            }
        }//SetWorkflow


        /// <summary>
        /// Einstellen der Buttons je nach Workflowstatus
        /// </summary>
        private void EnableWorkflowButtons()
        {
            // Maps the workflow status to the enabled ribbon buttons. The Pause button also
            // resumes: its text is "Pause" while started and "Weiter" while paused. Next is
            // disabled whenever a data entry dialog is open. Statuses not listed leave the buttons
            // unchanged. With no workflow, only Start, Pause, Stop and Close are disabled, and
            // Next, Repeat and Skip keep their previous state.
            if (workflow != null)
            {
                switch (workflow.WorkflowStatus)
                {
                    case WorkflowStatus.Loaded:
                        // Starten
                        this.buttonItemWorkflowStart.Enabled = true;
                        // Pausieren
                        this.buttonItemWorkflowPause.Enabled = false;
                        // Anhalten
                        this.buttonItemWorkflowStop.Enabled = false;
                        // Schließen
                        this.buttonItemWorkflowClose.Enabled = true;
                        // Weiter
                        this.buttonItemWorkflowNext.Enabled = false;
                        // Wiederholen
                        this.buttonItemWorkflowRepeat.Enabled = false;
                        // Überspringen
                        this.buttonItemWorkflowSkip.Enabled = false;
                        break;

                    case WorkflowStatus.Started:
                        // Starten
                        this.buttonItemWorkflowStart.Enabled = false;
                        // Pausieren
                        this.buttonItemWorkflowPause.Enabled = true;
                        // The same button pauses or resumes depending on the status, so its
                        // caption is set on every update.
                        this.buttonItemWorkflowPause.Text = "Pause";
                        // Anhalten
                        this.buttonItemWorkflowStop.Enabled = true;
                        // Schließen
                        this.buttonItemWorkflowClose.Enabled = false;
                        // Weiter
                        this.buttonItemWorkflowNext.Enabled = frmDataEntry == null;
                        // Wiederholen
                        this.buttonItemWorkflowRepeat.Enabled = true;
                        // Überspringen
                        this.buttonItemWorkflowSkip.Enabled = true;
                        break;

                    case WorkflowStatus.Paused:
                        // Starten
                        this.buttonItemWorkflowStart.Enabled = false;
                        // Pausieren
                        this.buttonItemWorkflowPause.Enabled = true;
                        this.buttonItemWorkflowPause.Text = "Weiter";
                        // Anhalten
                        this.buttonItemWorkflowStop.Enabled = true;
                        // Schließen
                        this.buttonItemWorkflowClose.Enabled = false;
                        // Weiter
                        this.buttonItemWorkflowNext.Enabled = frmDataEntry == null;
                        // Wiederholen
                        this.buttonItemWorkflowRepeat.Enabled = true;
                        // Überspringen
                        this.buttonItemWorkflowSkip.Enabled = true;
                        break;

                    case WorkflowStatus.Stopped:
                        // Starten
                        this.buttonItemWorkflowStart.Enabled = true;
                        // Pausieren
                        this.buttonItemWorkflowPause.Enabled = false;
                        // Anhalten
                        this.buttonItemWorkflowStop.Enabled = false;
                        // Schließen
                        this.buttonItemWorkflowClose.Enabled = true;
                        // Weiter
                        this.buttonItemWorkflowNext.Enabled = false;
                        // Wiederholen
                        this.buttonItemWorkflowRepeat.Enabled = false;
                        // Überspringen
                        this.buttonItemWorkflowSkip.Enabled = false;
                        break;

                    // Undefined disables every workflow button, including Close.
                    case WorkflowStatus.Undefined:
                        // Starten
                        this.buttonItemWorkflowStart.Enabled = false;
                        // Pausieren
                        this.buttonItemWorkflowPause.Enabled = false;
                        // Anhalten
                        this.buttonItemWorkflowStop.Enabled = false;
                        // Schließen
                        this.buttonItemWorkflowClose.Enabled = false;
                        // Weiter
                        this.buttonItemWorkflowNext.Enabled = false;
                        // Wiederholen
                        this.buttonItemWorkflowRepeat.Enabled = false;
                        // Überspringen
                        this.buttonItemWorkflowSkip.Enabled = false;
                        break;
                }
                ribbonBarWorkflow.Refresh();
            }
            else
            {
                // Starten
                this.buttonItemWorkflowStart.Enabled = false;
                // Pausieren
                this.buttonItemWorkflowPause.Enabled = false;
                // Anhalten
                this.buttonItemWorkflowStop.Enabled = false;
                // Schließen
                this.buttonItemWorkflowClose.Enabled = false;
                ribbonBarWorkflow.Refresh();
            }
        }//EnableWorkflowButtons


        /// <summary>
        /// Erzeuge Buttons für die Arbeitsschritte
        /// </summary>
        private void SetupWorkStepButtons()
        {
            // Rebuilds the step bar with one vertical container per work step, in workflow order.
            // Each container holds the step icon (32x32, with the step name as tooltip) and a
            // 32x12 status strip. The container's Tag is the work step itself. With no workflow
            // the bar is just cleared.
            this.itemContainerWorkSteps.SubItems.Clear();
            if (workflow != null)
            {
                this.itemContainerWorkSteps.ItemSpacing = 5;
                this.itemContainerWorkSteps.ShowSubItems = true;
                for (int componentIndex = 0; componentIndex < workflow.CountWorkSteps; componentIndex++)
                {
                    IWorkStep workStep = workflow[componentIndex];

                    ItemContainer itemContainer = new ItemContainer();
                    itemContainer.LayoutOrientation = eOrientation.Vertical;
                    itemContainer.ItemSpacing = 10;

                    ButtonItem iconButton = new ButtonItem();
                    ButtonItem statusButton = new ButtonItem();

                    // Symbol für den Arbeitsschritt
                    iconButton.FixedSize = new Size(32, 32);
                    iconButton.Image = GetButtonImage(workStep);

                    // Statusanzeige für den Arbeitsschritt
                    statusButton.FixedSize = new Size(32, 12);
                    statusButton.Image = EasyRaster.Properties.Resources.WorkStepDefault;

                    // Titel für den Arbeitsschritt
                    iconButton.Tooltip = workStep.StepName;

                    // Symbol und Statusanzeige dem Container hinzufügen
                    itemContainer.SubItems.Add(iconButton);
                    // The status button must stay the second subitem. FindWorkStepButtonStatus and
                    // ResetButtonsWorkStepStatus read it as SubItems[1].
                    itemContainer.SubItems.Add(statusButton);

                    // Zuordnung Arbeitsschritt - itemContainer ... wird noch gebraucht!
                    itemContainer.Tag = workStep;

                    this.itemContainerWorkSteps.SubItems.Add(itemContainer);
                }
            }
            this.ribbonBarWorkSteps.Invalidate();
        }//SetupWorkStepButtons


        /// <summary>
        /// Feststellen, ob es ein FileSelection-Workstep gibt.
        /// Wenn ja, gib diesen zurück, ansonsten null.
        /// </summary>
        /// <param name="requester"></param>
        /// <returns></returns>
        internal FileSelection FindWorkStepFileSelection(IWorkStep requester)
        {
            // Returns the first FileSelection step in workflow order. It returns null when no
            // workflow is loaded or no such step exists.
            FileSelection result = null;

            if (workflow != null)
            {
                for (int componentIndex = 0; componentIndex < workflow.CountWorkSteps; componentIndex++)
                {
                    IWorkStep workStep = workflow[componentIndex];
                    if (workStep is FileSelection)
                    {
                        result = workStep as FileSelection;
                        break;
                    }
                }
            }
            return result;
        }//FindWorkStepFileSelection


        /// <summary>
        /// Suche in den Buttons, die die Arbeitschritte repräsentieren
        /// den mit dem entsprechenden Workstep.
        /// Wenn gefunden wird, gib den Statusbutton zurück, ansonsten null
        /// </summary>
        /// <param name="workStep"></param>
        /// <returns></returns>
        private ButtonItem FindWorkStepButtonStatus(IWorkStep workStep)
        {
            // Matches containers by reference, because Tag is typed object and == compares
            // references. Every top-level subitem is treated as an ItemContainer built by
            // SetupWorkStepButtons. Returns the status button at index 1, or null when no
            // container holds this step.
            ButtonItem result = null;
            for (int subItemIndex = 0; subItemIndex < this.itemContainerWorkSteps.SubItems.Count; subItemIndex++)
            {
                ItemContainer itemContainer = this.itemContainerWorkSteps.SubItems[subItemIndex] as ItemContainer;
                if (itemContainer.Tag == workStep)
                {
                    result = itemContainer.SubItems[1] as ButtonItem;
                    break;
                }
            }
            return result;
        }//FindWorkStepButtonStatus


        /// <summary>
        /// Alle Arbeitsanzeigen zurücksetzen
        /// </summary>
        private void ResetButtonsWorkStepStatus()
        {
            // Sets every step's status strip back to the default image.
            for (int subItemIndex = 0; subItemIndex < this.itemContainerWorkSteps.SubItems.Count; subItemIndex++)
            {
                ItemContainer itemContainer = this.itemContainerWorkSteps.SubItems[subItemIndex] as ItemContainer;
                ButtonItem statusButton = itemContainer.SubItems[1] as ButtonItem;
                statusButton.Image = EasyRaster.Properties.Resources.WorkStepDefault;
            }
        }//ResetButtonsWorkStepStatus


        // WorkStep_Done
        private void WorkStep_Done(object sender, WorkStepEventArgs e)
        {
            // Restores the default status image once the step finishes. DoEvents repaints the bar
            // before the controller continues.
            IWorkStep workStep = e.WorkStep;
            ButtonItem statusButton = FindWorkStepButtonStatus(workStep);
            if (statusButton != null)
            {
                statusButton.Image = EasyRaster.Properties.Resources.WorkStepDefault;
                Application.DoEvents();
            }
        }//WorkStep_Done


        // WorkStep_Executing
        private void WorkStep_Executing(object sender, WorkStepEventArgs e)
        {
            // Marks the running step's strip with the WorkStepStopped image until WorkStep_Done
            // resets it.
            IWorkStep workStep = e.WorkStep;
            ButtonItem statusButton = FindWorkStepButtonStatus(workStep);
            if (statusButton != null)
            {
                statusButton.Image = EasyRaster.Properties.Resources.WorkStepStopped;
                Application.DoEvents();
            }
        }//WorkStep_Executing


        /// <summary>
        /// Prüfung des Eingabe- und Exportmodus
        /// </summary>
        /// <param name="workStep"></param>
        /// <returns></returns>
        private static bool IsOfInteractiveMode(IWorkStep workStep, InteractiveMode interactiveMode)
        {
            // Returns whether an interactive result in the given mode completes this kind of step.
            // Deskew needs Rotate, and PreCrop and Crop accept CropFree or CropFrame. Every other
            // listed type accepts only None. Example: a Crop step with CropFrame returns true, and
            // with None it returns false.
            bool result = false;

            switch (workStep.TypeId)
            {
                case WorkSteps.TypeIdFileSelection:
                    result = interactiveMode == InteractiveMode.None;
                    break;

                case WorkSteps.TypeIdRasterize:
                    result = interactiveMode == InteractiveMode.None;
                    break;

                case WorkSteps.TypeIdRotate:

                    result = interactiveMode == InteractiveMode.None;
                    break;

                // Deskew (zwei Punkte)
                case WorkSteps.TypeIdDeskew:
                    result = interactiveMode == InteractiveMode.Rotate;
                    break;

                // Despeckle
                case WorkSteps.TypeIdDespeckle:
                    result = interactiveMode == InteractiveMode.None;
                    break;

                // Flip
                case WorkSteps.TypeIdFlip:
                    result = interactiveMode == InteractiveMode.None;
                    break;

                // PreCrop
                case WorkSteps.TypeIdPreCrop:
                    result = interactiveMode == InteractiveMode.CropFree || interactiveMode == InteractiveMode.CropFrame;
                    break;

                // Crop (Punkte oder Rahmen)
                case WorkSteps.TypeIdCrop:
                    result = interactiveMode == InteractiveMode.CropFree || interactiveMode == InteractiveMode.CropFrame;
                    break;

                case WorkSteps.TypeIdDataEntry:
                    result = interactiveMode == InteractiveMode.None;
                    break;

                case WorkSteps.TypeIdPrint:
                    result = interactiveMode == InteractiveMode.None;
                    break;

                case WorkSteps.TypeIdConfirm:
                    result = interactiveMode == InteractiveMode.None;
                    break;

                // Any unlisted TypeId throws instead of returning false, so new step types must be
                // added here.
                default:
                    throw new NotImplementedException("FrmEasyRaster.IsOfInteractiveMode: Ein Arbeitsschritt dieses Typs ist nicht definiert: " + workStep.TypeId.ToString());
            }
            return result;
        }//IsOfInteractiveMode

        #endregion

    }//FrmEasyRaster
}//namespace
