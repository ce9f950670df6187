/*
 * Edits a file-selection work step in a modal dialog. The constructor fills both format lists,
 * copies the step's values into the controls, then sets which controls are enabled. Clicking OK
 * runs the checks for the selected mode; only when they pass are the control values written back
 * into the same step object the caller passed in. A failed check sets DialogResult to None so the
 * form stays open, and Cancel never writes anything back. Mode radios and the multiple-targets box
 * re-run EnableGUI, and each format list switches its own quality slider on or off.
 */
using MideNo;
using Leadtools;
using System;
using System.IO;
using System.Windows.Forms;

namespace EasyRaster.UI {
    public partial class FrmConfigFileSelection : Form {

        /// <summary>
        /// The caller's own step instance, not a copy; TransferDataFromGUI writes straight into it,
        /// so the caller sees the changes through WorkStep or its own reference.
        /// </summary>
        EasyRaster.WF.FileSelection workStep;

        public EasyRaster.WF.FileSelection WorkStep {
            get { return this.workStep; }
        }
        

        /// <summary>
        /// Order matters: InitControls must fill the combo lists before TransferDataToGUI looks up
        /// the stored formats in them, or every lookup returns -1. EnableGUI runs last so the
        /// enabled states match the loaded mode and checkbox.
        /// </summary>
        public FrmConfigFileSelection(EasyRaster.WF.FileSelection workStep) {
            InitializeComponent();
            // Replaces the icon that InitializeComponent loaded from the form's resource file.
            this.Icon = Properties.Resources.easyRasterIcon32x32;
            this.workStep = workStep;
            this.InitControls();
            this.TransferDataToGUI();
            this.EnableGUI();
        }

        /// <summary>
        /// Both lists get the same entries in the same order, which is also the display order.
        /// Setting DisplayMember to the ImageFormatName property overrides the designer's "Text" so
        /// the item's name is shown. Only the first entry gets a fixed label; the others get their
        /// names from ImageFiles.
        /// </summary>
        private void InitControls() {
            this.comboBoxFormat.DisplayMember = "ImageFormatName";
            this.comboBoxFormat.Items.Add(new ImageFormatItem(0, "Default"));
            this.comboBoxFormat.Items.Add(new ImageFormatItem(3, ImageFiles.GetImageFormatName((RasterImageFormat)3)));
            this.comboBoxFormat.Items.Add(new ImageFormatItem(29, ImageFiles.GetImageFormatName((RasterImageFormat)29)));
            this.comboBoxFormat.Items.Add(new ImageFormatItem(11, ImageFiles.GetImageFormatName((RasterImageFormat)11)));
            this.comboBoxFormat.Items.Add(new ImageFormatItem(17, ImageFiles.GetImageFormatName((RasterImageFormat)17)));
            this.comboBoxFormat.Items.Add(new ImageFormatItem(10, ImageFiles.GetImageFormatName((RasterImageFormat)10)));
            this.comboBoxFormat.Items.Add(new ImageFormatItem(21, ImageFiles.GetImageFormatName((RasterImageFormat)21)));
            this.comboBoxFormat.Items.Add(new ImageFormatItem(23, ImageFiles.GetImageFormatName((RasterImageFormat)23)));
            this.comboBoxFormat.Items.Add(new ImageFormatItem(101, ImageFiles.GetImageFormatName((RasterImageFormat)101)));
            this.comboBoxFormat.Items.Add(new ImageFormatItem(98, ImageFiles.GetImageFormatName((RasterImageFormat)98)));
            this.comboBoxFormat.Items.Add(new ImageFormatItem(146, ImageFiles.GetImageFormatName((RasterImageFormat)146)));
            this.comboBoxFormat.Items.Add(new ImageFormatItem(149, ImageFiles.GetImageFormatName((RasterImageFormat)149)));
            this.comboBoxFormat.Items.Add(new ImageFormatItem(150, ImageFiles.GetImageFormatName((RasterImageFormat)150)));
            this.comboBoxFormat.Items.Add(new ImageFormatItem(179, ImageFiles.GetImageFormatName((RasterImageFormat)179)));
            
            this.comboBoxFormat2.DisplayMember = "ImageFormatName";
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(0, "Default"));
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(3, ImageFiles.GetImageFormatName((RasterImageFormat)3)));
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(29, ImageFiles.GetImageFormatName((RasterImageFormat)29)));
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(11, ImageFiles.GetImageFormatName((RasterImageFormat)11)));
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(17, ImageFiles.GetImageFormatName((RasterImageFormat)17)));
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(10, ImageFiles.GetImageFormatName((RasterImageFormat)10)));
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(21, ImageFiles.GetImageFormatName((RasterImageFormat)21)));
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(23, ImageFiles.GetImageFormatName((RasterImageFormat)23)));
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(101, ImageFiles.GetImageFormatName((RasterImageFormat)101)));
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(98, ImageFiles.GetImageFormatName((RasterImageFormat)98)));
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(146, ImageFiles.GetImageFormatName((RasterImageFormat)146)));
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(149, ImageFiles.GetImageFormatName((RasterImageFormat)149)));
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(150, ImageFiles.GetImageFormatName((RasterImageFormat)150)));
            this.comboBoxFormat2.Items.Add(new ImageFormatItem(179, ImageFiles.GetImageFormatName((RasterImageFormat)179)));
        }

        /// <summary>
        /// Linear search that returns the index of the first item whose ImageFormat matches, or -1.
        /// With the list above, format 11 is the fourth item, so the result is 3; a format that is
        /// not listed gives -1, and assigning -1 to SelectedIndex clears the selection.
        /// </summary>
        private static int FindImageFormatItemIndex(DevComponents.DotNetBar.Controls.ComboBoxEx comboBox, int imageFormat) {
            int result = -1;
            for (int i = 0; i < comboBox.Items.Count; i++) {
                ImageFormatItem compareImageFormat = comboBox.Items[i] as ImageFormatItem;
                if (compareImageFormat.ImageFormat == imageFormat) {
                    result = i;
                    break;
                }
            }
            return result;
        }

        /// <summary>
        /// Called only from buttonOK_Click, after ValidateDataOnGUI has passed. If no radio is
        /// checked, ImageFileSelectMode keeps its previous value.
        /// </summary>
        private void TransferDataFromGUI() {
            if (this.radioButtonSingle.Checked) {
                this.workStep.ImageFileSelectMode = EasyRaster.WF.ImageFileSelectMode.Single;
            }
            if (this.radioButtonDirectory.Checked) {
                this.workStep.ImageFileSelectMode = EasyRaster.WF.ImageFileSelectMode.Directory;
            }
            if (this.radioButtonSpooler.Checked) {
                this.workStep.ImageFileSelectMode = EasyRaster.WF.ImageFileSelectMode.Spooler;
            }
            this.workStep.SourceDirectory = this.textBoxSource.Text;
            this.workStep.TargetDirectory = this.textBoxTarget.Text;
            this.workStep.TargetDirectory2 = this.textBoxTarget2.Text;
            // A format that the list lacks leaves the combo unselected and keeps its value.
            this.workStep.Format = ((this.comboBoxFormat.SelectedItem as ImageFormatItem)?.ImageFormat ?? this.workStep.Format);
            this.workStep.Format2 = ((this.comboBoxFormat2.SelectedItem as ImageFormatItem)?.ImageFormat ?? this.workStep.Format2);
            // Both slider values are stored even when the slider is disabled for a non-JPEG
            // format.
            this.workStep.Quality = this.sliderQuality.Value;
            this.workStep.Quality2 = this.sliderQuality2.Value;
            this.workStep.MultipleTargetDirectories = this.checkBoxMultipleTargets.Checked;
            this.workStep.OverwriteFiles = this.checkBoxOverwrite.Checked;
            this.workStep.CounterStart = int.Parse(this.textBoxCounterStart.Text);
            this.workStep.Prefix = this.textBoxPrefix.Text;
            this.workStep.MoveToDirectory = this.textBoxMoveTo.Text;
            this.workStep.OverwriteMovedFiles= this.checkBoxOverwriteMovedFiles.Checked;
        }

        /// <summary>
        /// Each assignment can raise the control's change event, so EnableGUI and the format and
        /// slider handlers may run during loading. This is why the constructor calls EnableGUI
        /// again afterwards, to settle on the final state.
        /// </summary>
        private void TransferDataToGUI() {
            this.radioButtonSingle.Checked = (this.workStep.ImageFileSelectMode == EasyRaster.WF.ImageFileSelectMode.Single);
            this.radioButtonDirectory.Checked = (this.workStep.ImageFileSelectMode == EasyRaster.WF.ImageFileSelectMode.Directory);
            this.radioButtonSpooler.Checked = (this.workStep.ImageFileSelectMode == EasyRaster.WF.ImageFileSelectMode.Spooler);
            this.textBoxSource.Text = this.workStep.SourceDirectory; 
            this.textBoxTarget.Text = this.workStep.TargetDirectory; 
            this.textBoxTarget2.Text = this.workStep.TargetDirectory2;
            // When the stored format is missing from the list, the index is -1 and the format
            // handler skips its work, so the quality slider keeps its designer default of enabled.
            this.comboBoxFormat.SelectedIndex = FindImageFormatItemIndex(this.comboBoxFormat, this.workStep.Format);
            this.comboBoxFormat2.SelectedIndex = FindImageFormatItemIndex(this.comboBoxFormat2, this.workStep.Format2);
            this.sliderQuality.Value = this.workStep.Quality;
            this.sliderQuality2.Value = this.workStep.Quality2;
            this.checkBoxMultipleTargets.Checked = this.workStep.MultipleTargetDirectories;
            this.checkBoxOverwrite.Checked = this.workStep.OverwriteFiles;
            this.textBoxCounterStart.Text = this.workStep.CounterStart.ToString();
            this.textBoxPrefix.Text = this.workStep.Prefix;
            this.textBoxMoveTo.Text = this.workStep.MoveToDirectory;
            this.checkBoxOverwriteMovedFiles.Checked = this.workStep.OverwriteMovedFiles;
        }

        /// <summary>
        /// A path that is only whitespace counts as empty. Existence is checked against the disk
        /// when OK is clicked, not when the path is chosen.
        /// </summary>
        private bool ValidateFolderSource() {
            if (string.IsNullOrWhiteSpace(this.textBoxSource.Text)) {
                MessageBoxes.ShowExclamation(this, "Sie müssen ein Quell-Verzeichnis angeben", this.Text);
                return false;
            }
            if (!Directory.Exists(this.textBoxSource.Text)) {
                MessageBoxes.ShowExclamation(this, "Das Quell-Verzeichnis existiert nicht", this.Text);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Unlike the other folders, an empty target is accepted without a message. Only a
        /// non-empty path has to exist.
        /// </summary>
        private bool ValidateFolderTarget() {
            if (string.IsNullOrWhiteSpace(this.textBoxTarget.Text)) {
                return true;
            }
            if (!Directory.Exists(this.textBoxTarget.Text)) {
                MessageBoxes.ShowExclamation(this, "Das Ziel-Verzeichnis existiert nicht", this.Text);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Required only when multiple targets are checked. After the presence and existence
        /// checks, it rejects a second target that equals the first unless the two outputs differ
        /// in image file type.
        /// </summary>
        private bool ValidateFolderTarget2() {
            if (string.IsNullOrWhiteSpace(this.textBoxTarget2.Text)) {
                MessageBoxes.ShowExclamation(this, "Sie müssen ein zusätzliches Ziel-Verzeichnis angeben", this.Text);
                return false;
            }
            if (!Directory.Exists(this.textBoxTarget2.Text)) {
                MessageBoxes.ShowExclamation(this, "Das zusätzliche Ziel-Verzeichnis existiert nicht", this.Text);
                return false;
            }
            // The comparison is case-insensitive and uses the raw text. So "C:\Out" and "c:\out"
            // count as the same folder, but "C:\Out" and "C:\Out\" do not.
            if (string.Compare(this.textBoxTarget.Text, this.textBoxTarget2.Text, true) == 0) {
                // Uses the current combo selection and falls back to the stored format when
                // nothing is selected, the same way TransferDataFromGUI does.
                RasterImageFormat format = (RasterImageFormat)((this.comboBoxFormat.SelectedItem as ImageFormatItem)?.ImageFormat ?? this.workStep.Format);
                RasterImageFormat format2 = (RasterImageFormat)((this.comboBoxFormat2.SelectedItem as ImageFormatItem)?.ImageFormat ?? this.workStep.Format2);
                bool bIsRealEqual = (format == format2);
                // Two different formats are still rejected when ImageFiles reports the same
                // ImageFileType for both. If the formats differ and either one is
                // RasterImageFormat.Unknown, the type lookup is skipped and the pair is accepted.
                if (!bIsRealEqual && (format != RasterImageFormat.Unknown) && (format2 != RasterImageFormat.Unknown)) {
                    ImageFileType imageFileType = ImageFiles.GetImageFileType(format);
                    ImageFileType imageFileType2 = ImageFiles.GetImageFileType(format2);
                    bIsRealEqual = (imageFileType == imageFileType2);
                }
                if (bIsRealEqual) {
                    MessageBoxes.ShowExclamation(this, "Bei gleichen Ziel-Verzeichnissen müssen die Bildformat-Typen unterschiedlich sein", this.Text);
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Called only for spooler mode, where a move-to folder is mandatory and must already
        /// exist.
        /// </summary>
        private bool ValidateFolderMoveTo() {
            if (string.IsNullOrWhiteSpace(this.textBoxMoveTo.Text)) {
                MessageBoxes.ShowExclamation(this, "Sie müssen ein Verzeichnis zum Verschieben angeben", this.Text);
                return false;
            }
            if (!Directory.Exists(this.textBoxMoveTo.Text)) {
                MessageBoxes.ShowExclamation(this, "Das Verzeichnis zum Verschieben existiert nicht", this.Text);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Spooler mode only: the prefix must be non-blank and must not contain any character that
        /// FileUtils treats as invalid in a file name. The message lists those characters using
        /// FileUtils' display string.
        /// </summary>
        private bool ValidatePrefix() {
            if (string.IsNullOrWhiteSpace(this.textBoxPrefix.Text)) {
                MessageBoxes.ShowExclamation(this, "Sie müssen ein Präfix angeben", this.Text);
                return false;
            }
            if (EasyRaster.WF.FileUtils.ContainsInvalidFileNameChars(this.textBoxPrefix.Text)) {
                MessageBoxes.ShowExclamation(this, "Das Präfix darf keines der folgenden Zeichen enthalten: " + EasyRaster.WF.FileUtils.InvalidFileNameCharsForDisplay, this.Text);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Spooler mode only. "abc" fails the parse, "-1" parses but is rejected as negative, and
        /// "0" is accepted.
        /// </summary>
        private bool ValidateCounter() {
            if (string.IsNullOrWhiteSpace(this.textBoxCounterStart.Text)) {
                MessageBoxes.ShowExclamation(this, "Sie müssen einen Zähler angeben", this.Text);
                return false;
            }
            int counter = 0;
            if (!int.TryParse(this.textBoxCounterStart.Text, out counter)) {
                MessageBoxes.ShowExclamation(this, "Der angegebene Zähler ist keine gültige Zahl", this.Text);
                return false;
            }
            if (counter < 0) {
                MessageBoxes.ShowExclamation(this, "Der Zähler darf keine negative Zahl sein", this.Text);
                return false;
            }
            return true;
        }

        /// <summary>
        /// The checks run in a fixed order within each mode, and the first failure shows its single
        /// message and stops. Single and Directory run the same checks. Spooler also requires the
        /// move-to folder, the prefix and the counter. If no mode radio is checked, nothing is
        /// checked and the result is true.
        /// </summary>
        private bool ValidateDataOnGUI() {
            if (this.radioButtonSingle.Checked) {
                if (!ValidateFolderSource()) {
                    return false;
                }
                if (!ValidateFolderTarget()) {
                    return false;
                }
                if (this.checkBoxMultipleTargets.Checked && !ValidateFolderTarget2()) {
                    return false;
                }
            }
            if (this.radioButtonDirectory.Checked) {
                if (!ValidateFolderSource()) {
                    return false;
                }
                if (!ValidateFolderTarget()) {
                    return false;
                }
                if (this.checkBoxMultipleTargets.Checked && !ValidateFolderTarget2()) {
                    return false;
                }
            }
            if (this.radioButtonSpooler.Checked) {
                if (!ValidateFolderSource()) {
                    return false;
                }
                if (!ValidateFolderTarget()) {
                    return false;
                }
                if (!ValidateFolderMoveTo()) {
                    return false;
                }
                if (this.checkBoxMultipleTargets.Checked && !ValidateFolderTarget2()) {
                    return false;
                }
                if (!ValidatePrefix()) {
                    return false;
                }
                if (!ValidateCounter()) {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Prefix and counter fields are enabled only in spooler mode. The move-to group is enabled
        /// in all three modes, and the second target group follows the multiple-targets checkbox.
        /// If no radio is checked, the enabled states are left as they were.
        /// </summary>
        private void EnableGUI() {
            if (this.radioButtonDirectory.Checked) {
                this.labelPrefix.Enabled = false;
                this.labelCounterStart.Enabled = false;
                this.textBoxPrefix.Enabled = false;
                this.textBoxCounterStart.Enabled = false;
                this.groupPanelMoveTo.Enabled = true;
                this.groupPanelTarget2.Enabled = this.checkBoxMultipleTargets.Checked;
            }
            if (this.radioButtonSingle.Checked) {
                this.labelPrefix.Enabled = false;
                this.labelCounterStart.Enabled = false;
                this.textBoxPrefix.Enabled = false;
                this.textBoxCounterStart.Enabled = false;
                this.groupPanelMoveTo.Enabled = true;
                this.groupPanelTarget2.Enabled = this.checkBoxMultipleTargets.Checked;
            }
            if (this.radioButtonSpooler.Checked) {
                this.labelPrefix.Enabled = true;
                this.labelCounterStart.Enabled = true;
                this.textBoxPrefix.Enabled = true;
                this.textBoxCounterStart.Enabled = true;
                this.groupPanelMoveTo.Enabled = true;
                this.groupPanelTarget2.Enabled = this.checkBoxMultipleTargets.Checked;
            }
        }

        /// <summary>
        /// The designer gives this button DialogResult.OK, so the form would normally close when it
        /// is clicked. Setting the result to None here keeps the dialog open after a failed check,
        /// so the user can correct the input.
        /// </summary>
        private void buttonOK_Click(object sender, EventArgs e) {
            if (ValidateDataOnGUI()) {
                this.TransferDataFromGUI();
            } else {
                this.DialogResult = DialogResult.None;
            }
        }
        
        private void radioButtonDirectory_CheckedChanged(object sender, EventArgs e) {
            EnableGUI();
        }

        private void radioButtonSingle_CheckedChanged(object sender, EventArgs e) {
            EnableGUI();
        }

        private void radioButtonSpooler_CheckedChanged(object sender, EventArgs e) {
            EnableGUI();
        }

        /// <summary>
        /// The four browse buttons share one FolderBrowserDialog and set its Description before
        /// each use. If the user cancels, the text box is left unchanged.
        /// </summary>
        private void buttonSource_Click(object sender, EventArgs e) {
            this.folderBrowserDialog1.Description = "Wählen Sie das Quell-Verzeichnis aus.";
            if (this.folderBrowserDialog1.ShowDialog() == DialogResult.OK) {
                this.textBoxSource.Text = this.folderBrowserDialog1.SelectedPath;
            }
        }

        private void buttonTarget_Click(object sender, EventArgs e) {
            this.folderBrowserDialog1.Description = "Wählen Sie das Ziel-Verzeichnis aus.";
            if (this.folderBrowserDialog1.ShowDialog() == DialogResult.OK) {
                this.textBoxTarget.Text = this.folderBrowserDialog1.SelectedPath;
            }
        }

        private void buttonTarget2_Click(object sender, EventArgs e) {
            this.folderBrowserDialog1.Description = "Wählen Sie ein zusätzliches Ziel-Verzeichnis aus.";
            if (this.folderBrowserDialog1.ShowDialog() == DialogResult.OK) {
                this.textBoxTarget2.Text = this.folderBrowserDialog1.SelectedPath;
            }
        }

        private void buttonMoveTo_Click(object sender, EventArgs e) {
            this.folderBrowserDialog1.Description = "Wählen Sie ein Verzeichnis zum Verschieben aus.";
            if (this.folderBrowserDialog1.ShowDialog() == DialogResult.OK) {
                this.textBoxMoveTo.Text = this.folderBrowserDialog1.SelectedPath;
            }
        }

        /// <summary>
        /// Toggling the checkbox enables or disables the second target group at once through
        /// EnableGUI.
        /// </summary>
        private void checkBoxMultipleTargets_CheckedChanged(object sender, EventArgs e) {
            EnableGUI();
        }

        /// <summary>
        /// The slider and its label are enabled only for formats that ImageFiles reports as using
        /// JPEG compression. A cleared selection (-1) leaves their state unchanged.
        /// </summary>
        private void comboBoxFormat_SelectedIndexChanged(object sender, EventArgs e) {
            if (this.comboBoxFormat.SelectedIndex > -1) {
                RasterImageFormat format = (RasterImageFormat)(this.comboBoxFormat.SelectedItem as ImageFormatItem).ImageFormat;
                this.sliderQuality.Enabled = (MideNo.ImageFiles.UsesJPegCompression(format));
                this.labelQuality.Enabled = this.sliderQuality.Enabled;
            }
        }

        /// <summary>
        /// Mirrors comboBoxFormat_SelectedIndexChanged for the second target's list, slider and
        /// label.
        /// </summary>
        private void comboBoxFormat2_SelectedIndexChanged(object sender, EventArgs e) {
            if (this.comboBoxFormat2.SelectedIndex > -1) {
                RasterImageFormat format = (RasterImageFormat)(this.comboBoxFormat2.SelectedItem as ImageFormatItem).ImageFormat;
                this.sliderQuality2.Enabled = (MideNo.ImageFiles.UsesJPegCompression(format));
                this.labelQuality2.Enabled = this.sliderQuality2.Enabled;
            }
        }

        /// <summary>
        /// Shows the value as a percent label above the slider, so a value of 75 becomes "75%".
        /// </summary>
        private void sliderQuality_ValueChanged(object sender, EventArgs e) {
            this.sliderQuality.Text = this.sliderQuality.Value.ToString() + "%";
        }

        private void sliderQuality2_ValueChanged(object sender, EventArgs e) {
            this.sliderQuality2.Text = this.sliderQuality2.Value.ToString() + "%";
        }

        #region private class ImageFormatItem

        /// <summary>
        /// Immutable pair of a raw RasterImageFormat number and its display name. The combos
        /// display it through the property name "ImageFormatName", so renaming that property would
        /// break what the lists show.
        /// </summary>
        private class ImageFormatItem {
            private int imageFormat;
            private string imageFormatName = string.Empty;

            public ImageFormatItem(int imageFormat, string imageFormatName) {
                this.imageFormat = imageFormat;
                this.imageFormatName = imageFormatName;
            }

            public int ImageFormat {
                get { return this.imageFormat; }
            }

            public string ImageFormatName {
                get { return this.imageFormatName; }
            }
        }

        #endregion

    }
}
