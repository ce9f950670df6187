/*
 * Connects the main form to a workflow controller and to the image control that shows the current
 * image. Workflow buttons forward to null-checked controller calls, and the controller's events
 * come back as handlers that refresh the buttons and the status label and end, hide or show the
 * data-entry form. A manual confirmation dialog stores its choice in manualConfirmResult, and the
 * next successful synchronous work step turns that choice into a skip or a pause. The file and
 * edit operations run only while hasImage is set, catch any exception into an error box and return
 * whether the action ran.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using Leadtools;
using MideNo;
using EasyRaster.WF;

namespace EasyRaster
{
    public partial class FrmEasyRaster : Form
    {
        #region member properties

        #region WORKFLOW
        /// <summary>
        /// Acts on a choice left by PerformManualConfirmation: 1 skips the workflow cycle and 2
        /// pauses. The choice is acted on only after a successful, synchronously executing step.
        /// Otherwise it stays stored until such a step arrives.
        /// </summary>
        private void WorkStep_Executed(object sender, WorkStepEventArgs e)
        {
            if (e.WorkStepResult == WorkStepResult.Success && e.WorkStep.ExecutesSynchronous && manualConfirmResult > 0)
            {
                if (manualConfirmResult == 1) 
                {
                    WorkflowSkip();
                }
                if (manualConfirmResult == 2) 
                {
                    WorkflowPause();
                }
                // Reset so the same confirmation is not applied again on the next executed step.
                manualConfirmResult = 0;
            }
        }

        private void Workflow_Failed(object sender, EventArgs e)
        {
            // The controller keeps the error text, so the event itself carries no details.
            UI.MessageBoxes.ShowError(this, workflowController.LastError, Text);
        }

        private void Workflow_Starting(object sender, EventArgs e)
        {
        }

        private void Workflow_Started(object sender, EventArgs e)
        {
            EnableWorkflowButtons();
            SetStatusLabel(StatusField.WorkflowStatus, "gestartet");
        }

        private void WorkflowStart()
        {
            if (workflowController != null)
            {
                workflowController.WorkflowStart();
            }
        }

        private void Workflow_Stopping(object sender, EventArgs e)
        {
        }

        private void Workflow_Stopped(object sender, EventArgs e)
        {
            // These steps run in order: buttons and status, then cancel any open data entry, clear
            // the step status buttons, close the image, and finally tell the user.
            EnableWorkflowButtons();
            SetStatusLabel(StatusField.WorkflowStatus, "beendet");
            if (frmDataEntry != null)
            {
                // Cancel rather than commit, so values entered for an unfinished step are dropped.
                EndDataEntry(DataEntryOperation.Cancel, null);
            }
            ResetButtonsWorkStepStatus();
            _FileCloseImage();
            UI.MessageBoxes.ShowInformation(this, "Workflow wurde beendet",  Text);
        }

        private void WorkflowStop()
        {
            if (workflowController != null)
            {
                workflowController.WorkflowStop();
            }
        }

        private void Workflow_Pausing(object sender, EventArgs e)
        {
        }

        private void Workflow_Paused(object sender, EventArgs e)
        {
            // The data-entry form is only hidden here, not ended, so Workflow_Continued can show
            // it again with its input intact.
            EnableWorkflowButtons();
            SetStatusLabel(StatusField.WorkflowStatus, "angehalten");
            if (frmDataEntry != null)
            {
                frmDataEntry.Hide();
            }
            // Returns the image control to its default mode, so a tool that was active during the
            // step does not stay active while the workflow is paused.
            SetDefaultInteractiveMode();
        }

        private void Workflow_Continuing(object sender, EventArgs e)
        {
        }

        private void Workflow_Continued(object sender, EventArgs e)
        {
            EnableWorkflowButtons();
            SetStatusLabel(StatusField.WorkflowStatus, "gestartet");
            if (frmDataEntry != null)
            {
                frmDataEntry.Show();
            }
        }

        private void WorkflowPause()
        {
            if (workflowController != null)
            {
                // The manual confirmation path and the pause button both call this same controller
                // method.
                workflowController.WorkflowPauseContinue();
            }
        }

        /// <summary>
        /// Called before a manual tool such as Crop or Deskew runs. A request is sent to the
        /// controller only while the workflow status is Started. With no workflow, or with any
        /// other status, nothing is sent.
        /// </summary>
        private void WorkflowPauseByManualStep()
        {
            if (workflow != null)
            {
                if (workflow.WorkflowStatus == WorkflowStatus.Started)
                {
                    WorkflowPause();
                }
            }
        }

        private void Workflow_StartingNext(object sender, EventArgs e)
        {
        }

        private void Workflow_StartedNext(object sender, EventArgs e)
        {
            // Shows the same "gestartet" status as the first start, and also resets the
            // interactive mode for the new cycle.
            EnableWorkflowButtons();
            SetStatusLabel(StatusField.WorkflowStatus, "gestartet");
            SetDefaultInteractiveMode();
        }

        private void WorkflowStartNext()
        {
            if (workflowController != null)
            {
                workflowController.WorkflowStartNext();
            }
        }

        private void Workflow_Repeating(object sender, EventArgs e)
        {
            // Ends any open data entry before the step is repeated, so its form does not carry
            // over into the new run.
            if (frmDataEntry != null)
            {
                EndDataEntry(DataEntryOperation.Cancel, null);
            }
        }

        private void Workflow_Repeated(object sender, EventArgs e)
        {
            // Runs after the repeat has finished, so the step status buttons start over for the
            // repeated step.
            ResetButtonsWorkStepStatus();
        }

        private void WorkflowRepeat()
        {
            if (workflowController != null)
            {
                workflowController.WorkflowRepeat();
            }
        }

        private void Workflow_Skipping(object sender, EventArgs e)
        {
            // Same cancel as for repeat, done before the controller moves past the current cycle.
            if (frmDataEntry != null)
            {
                EndDataEntry(DataEntryOperation.Cancel, null);
            }
        }

        private void Workflow_Skipped(object sender, EventArgs e)
        {
            ResetButtonsWorkStepStatus();
        }

        private void WorkflowSkip()
        {
            if (workflowController != null)
            {
                workflowController.WorkflowSkip();
            }
        }

        /// <summary>
        /// Detaches the workflow through SetWorkflow(null) instead of stopping it through the
        /// controller, so the Stopped handlers and their message do not run here. The image is
        /// closed afterwards.
        /// </summary>
        private void WorkflowClose()
        {
            SetWorkflow(null);
            _FileCloseImage();
        }

        private void buttonItemWorkflowManager_Click(object sender, EventArgs e)
        {
            ExecWorkflowManager();
        }

        private void buttonItemWorkflowStart_Click(object sender, EventArgs e)
        {
            WorkflowStart();
        }

        private void buttonItemWorkflowStop_Click(object sender, EventArgs e)
        {
            WorkflowStop();
        }

        private void buttonItemWorkflowClose_Click(object sender, EventArgs e)
        {
            WorkflowClose();
        }

        private void buttonItemWorkflowPause_Click(object sender, EventArgs e)
        {
            WorkflowPause();
        }

        private void buttonItemWorkflowNext_Click(object sender, EventArgs e)
        {
            WorkflowStartNext();
        }

        private void buttonItemWorkflowRepeat_Click(object sender, EventArgs e)
        {
            WorkflowRepeat();
        }

        private void buttonItemWorkflowSkip_Click(object sender, EventArgs e)
        {
            WorkflowSkip();
        }

        /// <summary>
        /// Shows a confirmation dialog, with a countdown when waitingPeriod is greater than zero.
        /// It stores 1 when the user continues and skips the cycle, 0 when the user continues
        /// without skipping, and 2 when the user does not continue. The stored value is acted on
        /// later by WorkStep_Executed. The method returns true whatever the user chose.
        /// </summary>
        public bool PerformManualConfirmation(int waitingPeriod)
        {
            using (UI.FrmConfirm frmConfirm = waitingPeriod > 0 ? new UI.FrmConfirm(waitingPeriod) : new UI.FrmConfirm())
            {
                frmConfirm.ShowDialog();
                if (frmConfirm.ContinueWorkflow)
                {
                    manualConfirmResult = frmConfirm.SkipWorkflowCycle ? 1 : 0;
                }
                else
                {
                    manualConfirmResult = 2;
                }
            }
            return true;
        }

        #endregion WORKFLOW


        /// <summary>
        /// Hides the button's dropdown items when the pointer leaves. Senders that are not ButtonX
        /// are ignored.
        /// </summary>
        private void buttonCommand_MouseLeave(object sender, EventArgs e)
        {
            if (sender is ButtonX)
            {
                ((ButtonX)sender).ShowSubItems = false;
            }
        }

        /// <summary>
        /// Opens the dropdown items on hover, so the configuration entries become reachable without
        /// a click.
        /// </summary>
        private void buttonCommand_MouseHover(object sender, EventArgs e)
        {
            if (sender is ButtonX)
            {
                ((ButtonX)sender).ShowSubItems = true;
            }
        }

        /// <summary>
        /// Reuses the menu item handler, then moves focus back to the default control so keyboard
        /// input returns there.
        /// </summary>
        private void buttonCommandDeskewAuto_Click(object sender, EventArgs e)
        {
            buttonItemDeskewAuto_Click(sender, e);
            SetDefaultFocus();
        }

        private void buttonCommandDeskew_Click(object sender, EventArgs e)
        {
            // Manual crop and deskew first pause a running workflow, so the automatic steps do not
            // continue while the user edits. The despeckle buttons below do not pause.
            WorkflowPauseByManualStep();
            // toolButtonToCommand must hold a Deskew under this button: the indexer throws when
            // the key is missing, and the "as" cast yields null for any other type.
            Deskew dw = toolButtonToCommand[buttonCommandDeskew] as Deskew;
            dw.Execute();
            SetDefaultFocus();
        }

        private void buttonCommandCrop_Click(object sender, EventArgs e)
        {
            WorkflowPauseByManualStep();
            Crop cp = toolButtonToCommand[buttonCommandCrop] as Crop;
            cp.Execute();
            SetDefaultFocus();
        }

        private void buttonCommandFlip_Click(object sender, EventArgs e)
        {
            buttonItemFlipHorizontal_Click(sender, e);
            SetDefaultFocus();
        }

        private void buttonCommandRotate90_Click(object sender, EventArgs e)
        {
            buttonItemRotate90_Click(sender, e);
            SetDefaultFocus();
        }

        private void buttonCommandRotate180_Click(object sender, EventArgs e)
        {
            buttonItemRotate180_Click(sender, e);
            SetDefaultFocus();
        }

        private void buttonCommandRotate270_Click(object sender, EventArgs e)
        {
            buttonItemRotate270_Click(sender, e);
            SetDefaultFocus();
        }

        private void buttonCommandDespeckle1_Click(object sender, EventArgs e)
        {
            // Each despeckle button has its own Despeckle instance in the map, so the four buttons
            // can carry four different configurations.
            Despeckle ds = toolButtonToCommand[buttonCommandDespeckle1] as Despeckle;
            ds.Execute();
            SetDefaultFocus();
        }

        private void buttonCommandDespeckle2_Click(object sender, EventArgs e)
        {
            Despeckle ds = toolButtonToCommand[buttonCommandDespeckle2] as Despeckle;
            ds.Execute();
            SetDefaultFocus();
        }

        private void buttonCommandDespeckle3_Click(object sender, EventArgs e)
        {
            Despeckle ds = toolButtonToCommand[buttonCommandDespeckle3] as Despeckle;
            ds.Execute();
            SetDefaultFocus();
        }

        private void buttonCommandDespeckle4_Click(object sender, EventArgs e)
        {
            Despeckle ds = toolButtonToCommand[buttonCommandDespeckle4] as Despeckle;
            ds.Execute();
            SetDefaultFocus();
        }

        private void buttonCommandZoomFull_Click(object sender, EventArgs e)
        {
            buttonItemZoomFull_Click(sender, e);
            SetDefaultFocus();
        }


        /// <summary>
        /// Lets the user edit the Crop command object in place. After OK the tooltips are refreshed
        /// to show the new settings, and the tool runs at once through its click handler, which
        /// also pauses the workflow. The map lookup is outside the try block, so a missing entry is
        /// not caught here.
        /// </summary>
        private void buttonItemCommandCropCfg_Click(object sender, EventArgs e)
        {
            Crop cp = toolButtonToCommand[buttonCommandCrop] as Crop;
            try
            {
                using (UI.FrmConfigCrop frmc = new UI.FrmConfigCrop(cp))
                {
                    frmc.Text = "Beschneiden";
                    DialogResult dr = frmc.ShowDialog();
                    if (dr == DialogResult.OK)
                    {
                        // The tooltips are refreshed before the tool runs, so they already show
                        // the new settings while the command executes.
                        UpdateToolBarCommandTooltips();
                        buttonCommandCrop_Click(sender, e);
                    }
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Konfigurieren des Werkzeuges [Beschneiden]:\n" + ex.Message, Text);
            }
        }

        /// <summary>
        /// Same pattern as the crop configuration: edit the Deskew object in a dialog, refresh the
        /// tooltips on OK, then run deskew with its pause-first behavior.
        /// </summary>
        private void buttonItemCommandDeskewCfg_Click(object sender, EventArgs e)
        {
            Deskew dw = toolButtonToCommand[buttonCommandDeskew] as Deskew;
            try
            {
                using (UI.FrmConfigDeskew frmc = new UI.FrmConfigDeskew(dw))
                {
                    frmc.Text = "Ausrichten";
                    DialogResult dr = frmc.ShowDialog();
                    if (dr == DialogResult.OK)
                    {
                        UpdateToolBarCommandTooltips();
                        buttonCommandDeskew_Click(sender, e);
                    }
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Konfigurieren des Werkzeuges [Ausrichten]:\n" + ex.Message, Text);
            }
        }

        /// <summary>
        /// Configures the first despeckle slot. The other three handlers differ only in which
        /// button's Despeckle object they edit and run.
        /// </summary>
        private void buttonItemCommandDespeckle1Cfg_Click(object sender, EventArgs e)
        {
            Despeckle ds = toolButtonToCommand[buttonCommandDespeckle1] as Despeckle;
            try
            {
                using (UI.FrmConfigDespeckle frmc = new UI.FrmConfigDespeckle(ds))
                {
                    frmc.Text = "Bereinigen";
                    DialogResult dr = frmc.ShowDialog();
                    if (dr == DialogResult.OK)
                    {
                        UpdateToolBarCommandTooltips();
                        buttonCommandDespeckle1_Click(sender, e);
                    }
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Konfigurieren des Werkzeuges [Bereinigen]:\n" + ex.Message, Text);
            }
        }

        private void buttonItemCommandDespeckle2Cfg_Click(object sender, EventArgs e)
        {
            Despeckle ds = toolButtonToCommand[buttonCommandDespeckle2] as Despeckle;
            try
            {
                using (UI.FrmConfigDespeckle frmc = new UI.FrmConfigDespeckle(ds))
                {
                    frmc.Text = "Bereinigen";
                    DialogResult dr = frmc.ShowDialog();
                    if (dr == DialogResult.OK)
                    {
                        UpdateToolBarCommandTooltips();
                        buttonCommandDespeckle2_Click(sender, e);
                    }
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Konfigurieren des Werkzeuges [Bereinigen]:\n" + ex.Message, Text);
            }
        }

        private void buttonItemCommandDespeckle3Cfg_Click(object sender, EventArgs e)
        {
            Despeckle ds = toolButtonToCommand[buttonCommandDespeckle3] as Despeckle;
            try
            {
                using (UI.FrmConfigDespeckle frmc = new UI.FrmConfigDespeckle(ds))
                {
                    frmc.Text = "Bereinigen";
                    DialogResult dr = frmc.ShowDialog();
                    if (dr == DialogResult.OK)
                    {
                        UpdateToolBarCommandTooltips();
                        buttonCommandDespeckle3_Click(sender, e);
                    }
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Konfigurieren des Werkzeuges [Bereinigen]:\n" + ex.Message, Text);
            }
        }

        private void buttonItemCommandDespeckle4Cfg_Click(object sender, EventArgs e)
        {
            Despeckle ds = toolButtonToCommand[buttonCommandDespeckle4] as Despeckle;
            try
            {
                using (UI.FrmConfigDespeckle frmc = new UI.FrmConfigDespeckle(ds))
                {
                    frmc.Text = "Bereinigen";
                    DialogResult dr = frmc.ShowDialog();
                    if (dr == DialogResult.OK)
                    {
                        UpdateToolBarCommandTooltips();
                        buttonCommandDespeckle4_Click(sender, e);
                    }
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Konfigurieren des Werkzeuges [Bereinigen]:\n" + ex.Message, Text);
            }
        }


        #endregion member properties

        #region member functions

        #region FILE

        /// <summary>
        /// No condition applies, so closing is always allowed, even with no image loaded.
        /// </summary>
        public static bool CanFileCloseImage()
        {
            return true;
        }

        public static bool CanFileLoadImage()
        {
            return true;
        }

        /// <summary>
        /// Saving needs a loaded image, so this returns the hasImage flag.
        /// </summary>
        public bool CanFileSaveImage()
        {
            return hasImage;
        }

        public void FileCloseImage()
        {
            try
            {
                if (CanFileCloseImage())
                {
                    _FileCloseImage();
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Schließen des Bildes:\n" + ex.Message, Text);
            }
        }

        /// <summary>
        /// Asks for one file (multiSelect is false) and loads the first path. It returns false when
        /// the dialog is cancelled or the user declines the unsupported-format prompt.
        /// </summary>
        public bool FileLoadImage()
        {
            bool result = false;
            if (CanFileLoadImage())
            {
                List<string> paths = new List<string>();
                result = FileRequestImageFileToLoad(paths, string.Empty, false);
                if (result)
                {
                    result = FileLoadImage(paths[0]);
                }
            }
            return result;
        }

        /// <summary>
        /// Copies the four page and rasterize settings from loadOptions into the image control
        /// before loading, so each load uses the current options. On any exception the error is
        /// shown and false is returned.
        /// </summary>
        public bool FileLoadImage(string path)
        {
            bool result = false;
            try
            {
                if (CanFileLoadImage())
                {
                    imageControl.ImageLoadOptions.MaxPages = loadOptions.MaxPages;
                    imageControl.ImageLoadOptions.UseMaxPages = loadOptions.UseMaxPages;
                    imageControl.ImageLoadOptions.RasterizeResolutionDocument = loadOptions.RasterizeResolutionDocument;
                    imageControl.ImageLoadOptions.RasterizeResolutionVector = loadOptions.RasterizeResolutionVector;
                    _FileLoadImage(path);
                    result = true;
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Laden eines Bildes:\n" + ex.Message, Text);
            }
            return result;
        }

        /// <summary>
        /// Interactive save: the dialog supplies both the path and the format, and the save quality
        /// from saveOptions is applied only on this path. The overloads that take a path do not set
        /// the quality.
        /// </summary>
        public bool FileSaveImage()
        {
            bool result = false;
            if (CanFileSaveImage())
            {
                string path = string.Empty;
                RasterImageFormat imageFormat = RasterImageFormat.Unknown;
                result = FileRequestImageFileToSave(ref path, ref imageFormat, string.Empty, true);
                if (result)
                {
                    imageControl.ImageSaveOptions.Quality = saveOptions.Quality;
                    result = FileSaveImage(path, imageFormat);
                }
            }
            return result;
        }

        /// <summary>
        /// Lets the image control choose the format, since none is passed. Returns true once
        /// _FileSaveImage returns without an exception.
        /// </summary>
        public bool FileSaveImage(string path)
        {
            bool result = false;
            try
            {
                if (CanFileSaveImage())
                {
                    _FileSaveImage(path);
                    result = true;
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Speichern des Bildes:\n" + ex.Message, Text);
            }
            return result;
        }

        public bool FileSaveImage(string path, RasterImageFormat imageFormat)
        {
            bool result = false;
            try
            {
                if (CanFileSaveImage())
                {
                    _FileSaveImage(path, imageFormat);
                    result = true;
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Speichern des Bildes:\n" + ex.Message, Text);
            }
            return result;
        }

        /// <summary>
        /// Pre-selects selectedPath in the folder dialog. On cancel, path keeps the caller's value
        /// and false is returned.
        /// </summary>
        public bool FileRequestImageDirectory(ref string path, string selectedPath)
        {
            bool result = false;
            folderBrowserDialog.SelectedPath = selectedPath;
            folderBrowserDialog.Description = "Ordner mit Bild-Dateien auswählen.";
            if (folderBrowserDialog.ShowDialog(this) == DialogResult.OK)
            {
                path = folderBrowserDialog.SelectedPath;
                result = true;
            }
            return result;
        }

        /// <summary>
        /// Offers JPG, TIF and PDF filters. FilterIndex is 1-based, so list position plus one
        /// selects the entry that matches the current image type. For example, a TIF image is at
        /// index 1 and gives FilterIndex 2. A type not in the list gives IndexOf -1 and FilterIndex
        /// 0.
        /// </summary>
        public bool FileRequestImageFileToSave(ref string path,
            string initialDirectory,
            bool overwritePrompt)
        {
            bool result = false;
            saveFileDialog.OverwritePrompt = overwritePrompt;
            saveFileDialog.InitialDirectory = initialDirectory;
            List<ImageFileType> imageFileTypes = new List<ImageFileType>();
            imageFileTypes.Add(ImageFileType.Jpg);
            imageFileTypes.Add(ImageFileType.Tif);
            imageFileTypes.Add(ImageFileType.Pdf);
            saveFileDialog.Filter = ImageFiles.GetFileFilter(imageFileTypes.ToArray());
            saveFileDialog.Title = "Bild-Datei speichern";
            saveFileDialog.FileName = hasImage ? ImageInfo.NameWithoutExtension : string.Empty;
            ImageFileType imageFileType = ImageFiles.GetImageFileType(ImageInfo.ImageFormat);
            saveFileDialog.FilterIndex = imageFileTypes.IndexOf(imageFileType) + 1;  // IndexOf liefert -1 wenn enws nicht enthalten ist
            if (saveFileDialog.ShowDialog(this) == DialogResult.OK)
            {
                path = saveFileDialog.FileName;
                result = true;
            }
            return result;
        }

        /// <summary>
        /// Fills the format list, some entries of which are given only by their numeric value. It
        /// sets the filter from the list and pre-selects the current image format. On OK it maps
        /// the chosen filter back to a format: picking the third entry gives FilterIndex 3, which
        /// is imageFormatList[2], RasterImageFormat.TifJpeg.
        /// </summary>
        public bool FileRequestImageFileToSave(ref string path,
            ref RasterImageFormat imageFormat,
            string initialDirectory,
            bool overwritePrompt)
        {
            bool result = false;
            saveFileDialog.OverwritePrompt = overwritePrompt;
            saveFileDialog.InitialDirectory = initialDirectory;
            List<RasterImageFormat> imageFormatList = new List<RasterImageFormat>();
            imageFormatList.Add(RasterImageFormat.Tif);
            imageFormatList.Add(RasterImageFormat.CcittGroup4);
            imageFormatList.Add(RasterImageFormat.TifJpeg);
            imageFormatList.Add(RasterImageFormat.TifLzw);
            imageFormatList.Add(RasterImageFormat.Jpeg);
            imageFormatList.Add(RasterImageFormat.Jpeg411);
            imageFormatList.Add(RasterImageFormat.Jpeg422);
            imageFormatList.Add((RasterImageFormat)101);
            imageFormatList.Add((RasterImageFormat)98);
            imageFormatList.Add((RasterImageFormat)146);
            imageFormatList.Add((RasterImageFormat)149);
            imageFormatList.Add((RasterImageFormat)150);
            imageFormatList.Add((RasterImageFormat)179);

            saveFileDialog.Filter = ImageFiles.GetFileFilter(imageFormatList.ToArray());
            saveFileDialog.Title = "Bild-Datei speichern";
            saveFileDialog.FileName = hasImage ? ImageInfo.NameWithoutExtension : string.Empty;
            saveFileDialog.FilterIndex = imageFormatList.IndexOf(ImageInfo.ImageFormat) + 1;  // IndexOf liefert -1 wenn enws nicht enthalten ist
            if (saveFileDialog.ShowDialog(this) == DialogResult.OK)
            {
                path = saveFileDialog.FileName;
                // Reading the format back by FilterIndex - 1 requires the filter to have one entry
                // per list element, in list order.
                imageFormat = imageFormatList[saveFileDialog.FilterIndex - 1];
                result = true;
            }
            return result;
        }

        /// <summary>
        /// Adds the chosen files to the caller's list instead of replacing it, so any entries
        /// already in the list stay. A null list throws before the dialog opens.
        /// </summary>
        public bool FileRequestImageFileToLoad(List<string> paths,
            string initialDirectory,
            bool multiSelect)
        {
            if (paths == null)
            {
                throw new System.ArgumentNullException("paths");
            }
            bool result = false;
            openFileDialog.Multiselect = multiSelect;
            openFileDialog.InitialDirectory = initialDirectory; ;
            // The "Alle Dateien" entry comes first, so filter index 1 accepts any file. That is
            // why the selection is checked for supported extensions afterwards.
            openFileDialog.Filter = "Alle Dateien (*.*) | *.*|" + ImageFiles.GetFileFilter(new ImageFileType[] { ImageFileType.Jpg, ImageFileType.Tif, ImageFileType.Pdf, ImageFileType.Plt });
            openFileDialog.Title = "Bild-Dateie(n) öffnen";
            if (openFileDialog.ShowDialog(this) == DialogResult.OK)
            {
                bool ok = true;
                if (!IsSupportedImageFileTypes(openFileDialog.FileNames))
                {
                    // Only an explicit No cancels. Any other answer keeps the selection.
                    if (UI.MessageBoxes.ShowQuestion(this, "Die Dateiauswahl enthält Formate, die möglicherweise nicht unterstützt werden.\nWollen Sie trotzdem fortfahren", Text) == DialogResult.No)
                    {
                        ok = false;
                    }
                }
                if (ok)
                {
                    paths.AddRange(openFileDialog.FileNames);
                    result = true;
                }
            }
            return result;
        }

        /// <summary>
        /// Returns true only when the user answers Yes.
        /// </summary>
        public bool FileRequestOverwrite(string path)
        {
            return DialogResult.Yes == UI.MessageBoxes.ShowQuestion(this, "Die Datei <" + path + "> existiert bereits.\nSoll sie überschrieben werden", Text);
        }

        /// <summary>
        /// Clears the hasImage flag first, so the Can checks and the rasterize combo boxes already
        /// see the image as gone.
        /// </summary>
        private void _FileCloseImage()
        {
            hasImage = false;
            imageControl.Clear();
            imageControl.ZoomReset();
            UpdateRasterizeComboBoxes();
            SetStatusLabel(StatusField.InteractiveMode, "Bereit");
        }

        private void _FileLoadImage(string path)
        {
            // Clears the control and resets the zoom before loading, so the previous image and its
            // zoom do not mix with the new one. hasImage is set only after LoadImage returns.
            imageControl.Clear();
            imageControl.ZoomReset();
            imageControl.LoadImage(path);
            hasImage = true;
            UpdateRasterizeComboBoxes();
            SetDefaultInteractiveMode();
        }

        /// <summary>
        /// In demo mode the resolution is forced to 96 by 96 dpi and a watermark is applied before
        /// saving. If SetWatermark returns false, nothing is written. No exception follows, so
        /// FileSaveImage still reports true.
        /// </summary>
        private void _FileSaveImage(string path)
        {
            if (License.IsDemo)
            {
                imageControl.SetResolution(96, 96);
                if (imageControl.SetWatermark(Properties.Resources.Watermark))
                {
                    imageControl.SaveImage(path);
                }
            }
            else
            {
                imageControl.SaveImage(path);
            }
        }

        /// <summary>
        /// Same demo handling as the overload above, but passes the format chosen in the save
        /// dialog on to the control.
        /// </summary>
        private void _FileSaveImage(string path, RasterImageFormat imageFormat)
        {
            if (License.IsDemo)
            {
                imageControl.SetResolution(96, 96);
                if (imageControl.SetWatermark(Properties.Resources.Watermark))
                {
                    imageControl.SaveImage(path, imageFormat);
                }
            }
            else
            {
                imageControl.SaveImage(path, imageFormat);
            }
        }

        public static string GetFileExtension(RasterImageFormat imageFormat)
        {
            return ImageFiles.GetFileExtension(imageFormat);
        }

        /// <summary>
        /// Checks the extension of each path and stops at the first unsupported one. An empty array
        /// returns true.
        /// </summary>
        public static bool IsSupportedImageFileTypes(string[] paths)
        {
            if (paths == null)
            {
                throw new System.ArgumentNullException("paths");
            }
            bool result = true;
            for (int i = 0; i < paths.Length; i++)
            {
                string extension = Path.GetExtension(paths[i]);
                if (!ImageFiles.IsSupportedImageFileType(extension))
                {
                    result = false;
                    break;
                }
            }
            return result;
        }

        #endregion FILE

        #region EDIT

        public bool CanEditFlipImage()
        {
            return hasImage;
        }

        private bool CanEditRotateImage()
        {
            return hasImage;
        }

        /// <summary>
        /// Only Horizontal and Vertical have a case. Any other FlipType leaves the result false
        /// without showing an error.
        /// </summary>
        public bool EditFlipImage(FlipType flipType)
        {
            bool result = false;
            try
            {
                if (CanEditFlipImage())
                {
                    switch (flipType)
                    {
                        case FlipType.Horizontal:
                            imageControl.FlipHorizontal();
                            result = true;
                            break;
                        case FlipType.Vertical:
                            imageControl.FlipVertical();
                            result = true;
                            break;
                    }
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Spiegeln des Bildes:\n" + ex.Message, Text);
            }
            return result;
        }

        public bool EditRotateImage(RotateType rotateType)
        {
            bool result = false;
            try
            {
                if (CanEditRotateImage())
                {
                    switch(rotateType)
                    {
                        // Rotate0 reports success without touching the image, so callers can pass
                        // "no rotation" through the same path.
                        case RotateType.Rotate0:
                            result = true;
                            break;
                        case RotateType.Rotate90:
                            imageControl.Rotate90();
                            result = true;
                            break;
                        case RotateType.Rotate180:
                            imageControl.Rotate180();
                            result = true;
                            break;
                        case RotateType.Rotate270:
                            imageControl.Rotate270();
                            result = true;
                            break;
                    }
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Drehen des Bildes:\n" + ex.Message, Text);
            }
            return result;
        }

        /// <summary>
        /// Rotates by any angle, unlike the fixed-step overload. The control handles the value, and
        /// exceptions are shown like the other edits.
        /// </summary>
        public bool EditRotateImage(float angle)
        {
            bool result = false;
            try
            {
                if (CanEditRotateImage())
                {
                    imageControl.Rotate(angle);
                    result = true;
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Drehen des Bildes:\n" + ex.Message, Text);
            }
            return result;
        }

        public bool CanEditSetImageSize()
        {
            return hasImage;
        }

        public bool CanEditSetImageResolution()
        {
            return hasImage;
        }

        public bool CanEditStretchImage()
        {
            return hasImage;
        }

        /// <summary>
        /// Resizes to a DIN paper format. The error text includes the format name so the user sees
        /// which size failed.
        /// </summary>
        public bool EditSetImageSize(DinFormat dinFormat)
        {
            bool result = false;
            try
            {
                if (CanEditSetImageSize())
                {
                    imageControl.SetSize(dinFormat);
                    result = true;
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Ändern der Bildgröße auf" + dinFormat.ToString() + ":\n" + ex.Message, Text);
            }
            return result;
        }

        public bool EditSetImageResolution(int dpiX, int dpiY)
        {
            bool result = false;
            try
            {
                if (CanEditSetImageResolution())
                {
                    imageControl.SetResolution(dpiX, dpiY);
                    result = true;
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Ändern der Bildauflösung nach (" + dpiX.ToString() + "," + dpiY.ToString() + ") :\n" + ex.Message, Text);
            }
            return result;
        }

        public bool EditStretchImage(float factor)
        {
            bool result = false;
            try
            {
                if (CanEditStretchImage())
                {
                    imageControl.Stretch(factor);
                    result = true;
                }
            }
            catch (Exception ex)
            {
                // Shows the factor with three decimals: 1.5 appears as "1.500".
                UI.MessageBoxes.ShowError(this, "Fehler beim Strecken des Bildes um den Faktor " + factor.ToString("F3") + ":\n" + ex.Message, Text);
            }
            return result;
        }

        public bool CanEditZoomPercent()
        {
            return hasImage;
        }

        public bool EditZoomPercent(int zoomX, int zoomY, int zoomWidth, int zoomHeight)
        {
            bool result = false;
            try
            {
                if (CanEditZoomPercent())
                {
                    // Passes the four integers to the control as one MRectangle in the order x, y,
                    // width, height.
                    imageControl.ZoomPerCent(new MRectangle(zoomX, zoomY, zoomWidth, zoomHeight));
                    result = true;
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Zoomen eines Bildausschnittes:\n" + ex.Message, Text);
            }
            return result;
        }

        public bool CanEditZoomReset()
        {
            return hasImage;
        }

        public bool EditZoomReset()
        {
            bool result = false;
            try
            {
                if (CanEditZoomReset())
                {
                    imageControl.ZoomReset();
                    result = true;
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Zurücksetzen des Zoom-Bereichs auf das gesamte Bild:\n" + ex.Message, Text);
            }
            return result;
        }

        public bool CanEditCropImage()
        {
            return hasImage;
        }

        public bool CanEditCropImageAuto()
        {
            return hasImage;
        }

        public bool CanEditCropImageMM()
        {
            return hasImage;
        }

        public bool CanEditCropImageDIN()
        {
            return hasImage;
        }

        public bool CanEditCropImageAutoDIN()
        {
            return hasImage;
        }

        public bool CanEditCropImageAutoMM()
        {
            return hasImage;
        }

        /// <summary>
        /// Does not crop at once. It switches the control to free crop mode for the user to draw
        /// the area, so a true result means only that the mode was set.
        /// </summary>
        public bool EditCropImage()
        {
            bool result = false;
            try
            {
                if (CanEditCropImage())
                {
                    imageControl.InteractiveMode = InteractiveMode.CropFree;
                    SetStatusLabel(StatusField.InteractiveMode, "Beschneiden");
                    result = true;
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim Beschneiden:\n" + ex.Message, Text);
            }
            return result;
        }

        /// <summary>
        /// Unlike EditCropImage, this calls CropAuto directly and needs no user interaction.
        /// </summary>
        public bool EditCropImageAuto()
        {
            bool result = false;
            try
            {
                if (CanEditCropImageAuto())
                {
                    imageControl.CropAuto();
                    result = true;
                }
            }
            catch (Exception ex)
            {
                UI.MessageBoxes.ShowError(this, "Fehler beim automatischen Beschneiden:\n" + ex.Message, Text);
            }
            return result;
        }
        #endregion EDIT
        #endregion member functions
    }
}
