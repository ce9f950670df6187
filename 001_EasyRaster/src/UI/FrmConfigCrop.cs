/*
 * A modal dialog that edits a Crop work step, offering three crop modes: two pick points,
 * automatic frame detection, or a fixed frame chosen from the main form's paper formats. The
 * constructor fills the selection lists first and only then copies the work step's values into the
 * controls, because the stored pick points and frame are looked up among the list items. The three
 * mode check boxes exclude one another through their CheckedChanged handlers. Only a validated OK
 * click writes the controls back into the same Crop instance that was passed in, which callers
 * then read through WorkStep.
 */
namespace EasyRaster.UI
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    using DevComponents.DotNetBar;

    using EasyRaster.WF;
    using EasyRaster.Properties;

    using MideNo;

    /// <summary>
    /// Dialog zur Konfiguration des Arbeitsschrittes "Beschneiden"
    /// </summary>
    public partial class FrmConfigCrop : Form
    {
        /// <summary>
        /// The caller's object, not a copy; OK changes it in place, and Cancel leaves it untouched.
        /// </summary>
        private Crop workStep;

        /// <summary>
        /// Gets der Einstellungen
        /// </summary>
        public Crop WorkStep
        {
            get { return this.workStep; }
        }

        /// <summary>
        /// Konstruktor
        /// </summary>
        public FrmConfigCrop(Crop workStep)
        {
            InitializeComponent();
            this.Icon = Resources.easyRasterIcon32x32;

            this.workStep = workStep;
            // Must run before TransferDataToGUI, since an empty list would make every index lookup
            // return -1 and leave no item selected.
            this.InitControls();

            // Setting the check boxes here fires their CheckedChanged handlers only when a value
            // actually changes, so if several modes are stored as true, the last one set (the
            // frame) unchecks the others.
            this.TransferDataToGUI();
        }

        /// <summary>
        /// Initialisiert die Controls
        /// </summary>
        private void InitControls()
        {
            UIHelper.FillListControlPickPoints(this.comboBoxPickPoint1);
            UIHelper.FillListControlPickPoints(this.comboBoxPickPoint2);

            FrmEasyRaster form = FrmEasyRaster.Instance;
            // The frame list holds the PaperFormat objects themselves, so later code can cast
            // items back and read their Id.
            PaperFormats paperFormats = form.PaperFormats;
            this.comboBoxFrame.DisplayMember = "Name";
            for (int i = 0; i < paperFormats.Count; i++)
            {
                this.comboBoxFrame.Items.Add(paperFormats[i]);
            }

        }

        #region Datenkonvertierung zwischen Data und UI

        /// <summary>
        /// Überträgt die notwendigen Daten vom aktuellen Datenobjekt auf die GUI
        /// </summary>
        private void TransferDataToGUI()
        {
            this.checkBoxUsePickPoints.Checked = this.workStep.UsePickPoints;
            this.comboBoxPickPoint1.SelectedIndex = UIHelper.FindItemIndex(this.comboBoxPickPoint1, workStep.PickPoint1);
            this.comboBoxPickPoint2.SelectedIndex = UIHelper.FindItemIndex(this.comboBoxPickPoint2, workStep.PickPoint2);

            this.checkBoxUseAutoFrame.Checked = this.workStep.UseAutoFrame;
            this.checkBoxPreZoomAll.Checked = this.workStep.PreZoomAll;
            this.checkBoxUseFrame.Checked = this.workStep.UseFrame;
            // A frame Id not in the list yields -1, which leaves the combo box with no selection.
            this.comboBoxFrame.SelectedIndex = FindPaperFormatItemIndex(this.workStep.Frame);
        }

        /// <summary>
        /// Überträgt GUI Daten auf das Datenobjekt
        /// </summary>
        private void TransferDataFromGUI()
        {
            this.workStep.UsePickPoints = this.checkBoxUsePickPoints.Checked;
            // These casts assume each pick-point list has a selected value; both lists come from
            // UIHelper.FillListControlPickPoints.
            this.workStep.PickPoint1 = (PickPoint)this.comboBoxPickPoint1.SelectedValue;
            this.workStep.PickPoint2 = (PickPoint)this.comboBoxPickPoint2.SelectedValue;
            
            this.workStep.UseAutoFrame = this.checkBoxUseAutoFrame.Checked;
            this.workStep.PreZoomAll = this.checkBoxPreZoomAll.Checked;
            this.workStep.UseFrame = this.checkBoxUseFrame.Checked;
            // With nothing selected, the step keeps its previous Frame value instead of being
            // cleared.
            if (this.comboBoxFrame.SelectedIndex > -1)
            {
                this.workStep.Frame = (this.comboBoxFrame.Items[this.comboBoxFrame.SelectedIndex] as PaperFormat).Id;

            }
        }

        #endregion

        #region Validierung

        /// <summary>
        /// Validiert ob eine Operation ausgewählt ist
        /// </summary>
        /// <returns>True wenn ok</returns>
        private bool ValidateAtLeastOneOperation()
        {
            // Because the handlers only ever uncheck the other modes, at most one mode is active,
            // and unchecking the active one leaves none checked, which is rejected here.
            if (!this.checkBoxUsePickPoints.Checked && !this.checkBoxUseAutoFrame.Checked && !this.checkBoxUseFrame.Checked)
            {
                MessageBoxes.ShowExclamation(this, "Es muss eine Beschneide-Operation ausgewählt werden", this.Text);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Validiert die Daten auf GUI Ebene
        /// </summary>
        /// <returns>True bei Erfolg</returns>
        private bool ValidateDataOnGUI()
        {
            return ValidateAtLeastOneOperation();
        }

        #endregion

        #region Globale Hilfsmethoden

        /// <summary>
        /// Ermittelt den Index des Papierformates in der Rahmen-Auswahl
        /// </summary>
        /// <param name="paperFormatId">Die Id des Papierformates</param>
        /// <returns>Der Index oder -1, wenn nicht gefunden</returns>
        private int FindPaperFormatItemIndex(int paperFormatId)
        {
            // Linear search that returns the first item whose Id matches; for example, with Ids 3,
            // 5 and 7 and paperFormatId 5, the result is 1.
            int itemIndex = -1;
            for (int i = 0; i < this.comboBoxFrame.Items.Count; i++)
            {
                PaperFormat format = this.comboBoxFrame.Items[i] as PaperFormat;
                if (format.Id == paperFormatId)
                {
                    itemIndex = i;
                    break;
                }
            }
            return itemIndex;
        }

        #endregion

        #region Button Events

        /// <summary>
        /// Event für Klick auf den OK-Button
        /// </summary>
        /// <param name="sender">Sender</param>
        /// <param name="e">EventArgs</param>
        private void buttonOK_Click(object sender, EventArgs e)
        {
            // buttonOK has DialogResult OK in the designer, so on success the dialog closes after
            // the data has been copied back.
            if (ValidateDataOnGUI())
            {
                this.TransferDataFromGUI();
            }
            else
            {
                // Ansonsten das Dialog-Ergebnis auf DialogResult.None setzen, damit
                // der Dialog nicht abgebrochen wird
                this.DialogResult = DialogResult.None;
            }
        }

        #endregion

        /// <summary>
        /// Öffnet den Dialog für die Zoom-Einstellungen
        /// </summary>
        private void buttonConfigZoom_Click(object sender, EventArgs e)
        {
            try
            {
                // The zoom dialog is modal and is disposed by the using block; its result is not
                // used here.
                using (FrmConfigGlobalZoom form = new FrmConfigGlobalZoom())
                {
                    form.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                // Any failure while opening the zoom dialog is reported, and the crop dialog stays
                // open.
                MessageBoxes.ShowError(this, "Fehler beim Konfigurieren der Zoom-Einstellungen:\n" + ex.Message, this.Text);
            }
        }

        /// <summary>
        /// PreZoomAll is only available in automatic mode. Unchecking UseFrame and UsePickPoints
        /// also runs their handlers with false, which disables their own controls as well.
        /// </summary>
        private void checkBoxUseAutoFrame_CheckedChanged(object sender, EventArgs e)
        {
            bool check = this.checkBoxUseAutoFrame.Checked;
            this.checkBoxPreZoomAll.Enabled = check;
            if (check)
            {
                this.checkBoxUseFrame.Checked = false;
                this.comboBoxFrame.Enabled = false;
                this.checkBoxUsePickPoints.Checked = false;
                this.comboBoxPickPoint1.Enabled = false;
                this.comboBoxPickPoint2.Enabled = false;
                this.labelPickPoint1.Enabled = false;
                this.labelPickPoint2.Enabled = false;
            }
        }

        /// <summary>
        /// Checking the frame mode clears automatic mode together with its PreZoomAll option, so
        /// that option cannot stay set while hidden.
        /// </summary>
        private void checkBoxUseFrame_CheckedChanged(object sender, EventArgs e)
        {
            bool check = this.checkBoxUseFrame.Checked;
            this.comboBoxFrame.Enabled = check;
            if (check)
            {
                this.checkBoxUseAutoFrame.Checked = false;
                this.checkBoxPreZoomAll.Enabled = false;
                this.checkBoxPreZoomAll.Checked = false;

                this.checkBoxUsePickPoints.Checked = false;
                this.comboBoxPickPoint1.Enabled = false;
                this.comboBoxPickPoint2.Enabled = false;
                this.labelPickPoint1.Enabled = false;
                this.labelPickPoint2.Enabled = false;
            }
        }

        /// <summary>
        /// The labels and both pick-point lists follow this box, so they are greyed out whenever
        /// another mode takes over.
        /// </summary>
        private void checkBoxUsePickPoints_CheckedChanged(object sender, EventArgs e)
        {
            bool check = this.checkBoxUsePickPoints.Checked;
            this.comboBoxPickPoint1.Enabled = check;
            this.comboBoxPickPoint2.Enabled = check;
            this.labelPickPoint1.Enabled = check;
            this.labelPickPoint2.Enabled = check;
            if (check)
            {
                this.checkBoxUseAutoFrame.Checked = false;
                this.checkBoxPreZoomAll.Enabled = false;
                this.checkBoxPreZoomAll.Checked = false;

                this.checkBoxUseFrame.Checked = false;
                this.comboBoxFrame.Enabled = false;
            }
        }

    }

}
