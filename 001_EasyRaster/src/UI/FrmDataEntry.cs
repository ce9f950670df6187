/*
 * Builds the entry dialog at show time from the DataFields of the assigned DataEntry: one label
 * and one text box per field, with each box mapped back to its field. Showing the form creates the
 * controls, fills in system-variable values or defaults, and focuses the first editable box. Every
 * text change can rebuild a generated file name and push it into the image-file fields and the
 * "Neu" box. OK runs all validators and, only when they pass, copies the box texts into
 * DataField.Data before ending the entry with Ok; Cancel ends it without copying. DataEntry must
 * be set before the form is shown, because the Shown handler reads it.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Diagnostics;

using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using JalroRio;

using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using DevComponents.DotNetBar.Rendering;
using DevComponents.DotNetBar.Validator;

using EasyRaster.WF;

namespace EasyRaster.UI {
    public partial class FrmDataEntry : Form {
        /// <summary>
        /// Compared with DataField.SystemVariable in DataFieldTextChanged; every box whose field
        /// carries this id is overwritten with the generated file name.
        /// </summary>
        private const int SystemVariableIdImageFile = 5;
        /// <summary>
        /// Appended to the displayed new name, so a generated "abc" shows as "abc.*".
        /// </summary>
        private const string ExtensionAll = ".*";

        /// <summary>
        /// Dereferenced without null checks by Shown, the text, focus and button handlers, so it
        /// has to be assigned through the DataEntry property before the form appears.
        /// </summary>
        private DataEntry dataEntry;
        /// <summary>
        /// Holds one entry per created text box and is filled in SetupDataFieldControls. Handlers
        /// use it to find the field behind the sending box, and the transfer, validation and focus
        /// methods all iterate it.
        /// </summary>
        private Dictionary<TextBoxX, DataField> textBoxToDataField = new Dictionary<TextBoxX, DataField>();

        public DataEntry DataEntry { get { return dataEntry; } set { dataEntry = value; } }

        public FrmDataEntry() {

            InitializeComponent();
            this.Icon = EasyRaster.Properties.Resources.easyRasterIcon32x32;
            this.Text = "Datenerfassung";

            // Makes the designed size the smallest size the user can resize to.
            this.MinimumSize = this.Size;
            // Replaces the designer's per-control validation type; ValidateDataInBuffer sets the
            // same value again just before validating.
            this.superValidator1.ValidationType = eValidationType.ValidatingEventOnContainer;
        }

        #region Events...

        /// <summary>
        /// Controls are built here and not in the constructor because dataEntry is only assigned
        /// after construction. Setup must run before defaults, since the defaults step iterates the
        /// map that setup fills.
        /// </summary>
        private void FrmDataEntry_Shown(object sender, EventArgs e) {
            this.SetupDataFieldControls();
            this.SetDataFieldControlsToDefaults();
            // Falls back to the OK button when no box is editable, including when there are no
            // fields.
            var textBoxToFocus = this.FindFirstTextBoxForInput();
            if (textBoxToFocus != null) {
                textBoxToFocus.Focus();
            }
            else {
                this.buttonOK.Focus();
            }
        }

        /// <summary>
        /// buttonOK carries DialogResult.OK from the designer, so a click would close the dialog.
        /// Setting None on a failed validation keeps it open for correction. On success the texts
        /// are written back before EndDataEntry, so DataEntry sees the new values.
        /// </summary>
        private void buttonOK_Click(object sender, EventArgs e) {
            if (this.ValidateDataInBuffer()) {
                this.TransferDataFromBuffer();
                this.DialogResult = DialogResult.OK;
                dataEntry.EndDataEntry(DataEntry.DataEntryResult.Ok);
            }
            else {
                this.DialogResult = DialogResult.None;
            }
        }

        /// <summary>
        /// No transfer happens here, so every DataField.Data keeps the value it had before the
        /// dialog opened.
        /// </summary>
        private void buttonCancel_Click(object sender, EventArgs e) {
            this.DialogResult = DialogResult.Cancel;
            dataEntry.EndDataEntry(DataEntry.DataEntryResult.Cancel);
        }

        /// <summary>
        /// Opens the data file in Notepad, with the data directory as the working directory. Any
        /// exception from starting the process is reported in a message box and not rethrown.
        /// </summary>
        private void buttonOpenDataFile_Click(object sender, EventArgs e) {
            try {
                var p = new ProcessStartInfo() {
                    FileName = "notepad.exe",
                    Arguments = dataEntry.DataFilePath,
                    WorkingDirectory = dataEntry.DataDirectory,
                    WindowStyle = ProcessWindowStyle.Normal
                };
                Process.Start(p);
            }
            catch (Exception exc) {
                MessageBoxes.ShowError(this, "Fehler beim Öffen der Erfassungs-Datei:\n" + exc.Message, this.Text);
            }
        }

        /// <summary>
        /// Runs on every change in any field box. Contributing fields and their current texts are
        /// gathered into two parallel lists, so index n in values belongs to dataFields[n]. The
        /// name is then built from those lists.
        /// </summary>
        private void DataFieldTextChanged(object sender, EventArgs e) {
            if (this.dataEntry.GenerateFileNames) {
                var dataFields = new List<DataField>(this.dataEntry.DataFields.Count);
                var values = new List<string>(this.dataEntry.DataFields.Count);
                foreach (var kvp in this.textBoxToDataField) {
                    if (kvp.Value.UseToGenerateFileName) {
                        dataFields.Add(kvp.Value);
                        values.Add(kvp.Key.Text);
                    }
                }
                var fileName = this.dataEntry.GenerateFileName(dataFields, values);

                foreach (var kvp in this.textBoxToDataField) {
                    if (kvp.Value.SystemVariable == SystemVariableIdImageFile) {
                        kvp.Key.Text = fileName;
                    }
                }

                this.textBoxFileNameNew.Text = fileName + ExtensionAll;
            }
            else {
                // Without name generation, the original name is shown without its extension, for
                // example "scan01.tif" becomes "scan01.*".
                this.textBoxFileNameNew.Text = Path.GetFileNameWithoutExtension(this.dataEntry.OriginalImageFileName) + ExtensionAll;
            }
        }

        /// <summary>
        /// Only the boxes created in SetupDataFieldControls get this handler, so the sender is
        /// always a key of the map. When no label zoom is registered under the field's ZoomId, the
        /// main window's view is left unchanged.
        /// </summary>
        private void DataFieldEnter(object sender, EventArgs e) {
            var frmEasyRaster = FrmEasyRaster.Instance;
            var dataField = this.textBoxToDataField[sender as TextBoxX];
            var zoom = GlobalZoom.Instance.FindZoom(ZoomRegion.Label, dataField.ZoomId);
            if (zoom != null) {
                frmEasyRaster.EditZoomPercent(zoom.X, zoom.Y, zoom.Width, zoom.Height);
            }
        }

        /// <summary>
        /// Return moves focus to the next editable box in tab order, and to OK after the last one,
        /// so the user can fill the form without the mouse.
        /// </summary>
        private void DataFieldKeyDown(object sender, KeyEventArgs e) {
            if (e.KeyCode == Keys.Return) {

                if (sender is TextBox) {
                    var textBoxToFocus = this.FindNextTextBoxForInput(sender as TextBoxX);
                    if (textBoxToFocus != null) {
                        textBoxToFocus.Focus();
                    }
                    else {
                        this.buttonOK.Focus();
                    }
                }
            }
        }
        #endregion


        /// <summary>
        /// Picks the non-read-only box with the smallest TabIndex. Because the comparison is
        /// strict, the first box seen wins a tie. Returns null when every box is read-only.
        /// </summary>
        private TextBoxX FindFirstTextBoxForInput() {
            TextBoxX firstFound = null;
            var firstTabIndex = int.MaxValue;
            TextBoxX textBox;
            foreach (var kvp in this.textBoxToDataField) {
                textBox = kvp.Key;
                if (!textBox.ReadOnly) {
                    if (textBox.TabIndex < firstTabIndex) {
                        firstTabIndex = textBox.TabIndex;
                        firstFound = textBox;
                    }
                }
            }
            return firstFound;
        }

        /// <summary>
        /// Picks the editable box with the smallest positive TabIndex distance from the current
        /// one. With current 3 and editable boxes at 1, 4 and 7, the distances are -2, 1 and 4, so
        /// the box at 4 is chosen. Returns null when no editable box has a higher TabIndex.
        /// </summary>
        private TextBoxX FindNextTextBoxForInput(TextBoxX textBoxCurrent) {
            TextBoxX foundNext = null;
            var minTabIndexDiff = int.MaxValue;
            TextBoxX textBox;
            int tabIndexDiff;
            foreach (var kvp in this.textBoxToDataField) {
                textBox = kvp.Key;
                if (!textBox.ReadOnly) {
                    tabIndexDiff = textBox.TabIndex - textBoxCurrent.TabIndex;
                    if (tabIndexDiff > 0 && tabIndexDiff < minTabIndexDiff) {
                        minTabIndexDiff = tabIndexDiff;
                        foundNext = textBox;
                    }
                }
            }
            return foundNext;
        }


        #region Private Methods...

        /// <summary>
        /// Fills each box from its field's Data, the reverse of TransferDataFromBuffer.
        /// </summary>
        private void TransferDataToBuffer() {
            foreach (var kvp in this.textBoxToDataField) {
                kvp.Key.Text = kvp.Value.Data;
            }
        }

        /// <summary>
        /// Copies every box back, including read-only and generated ones.
        /// </summary>
        private void TransferDataFromBuffer() {
            foreach (var kvp in this.textBoxToDataField) {
                kvp.Value.Data = kvp.Key.Text;
            }
        }

        private bool ValidateDataInBuffer() {
            this.superValidator1.ValidationType = eValidationType.ValidatingEventOnContainer;
            // Runs every validator registered through SetValidator and returns false if any fails;
            // failing boxes are marked through the error provider and the highlighter.
            return this.superValidator1.Validate();
        }

        /// <summary>
        /// Shared handler for the CustomValidator of every editable box. The checks run in order
        /// and the first failure sets that validator's message and stops. Empty text always passes
        /// here, because emptiness is enforced only by the RequiredFieldValidator added for
        /// required fields.
        /// </summary>
        private void customValidatorDataField_ValidateValue(object sender, DevComponents.DotNetBar.Validator.ValidateValueEventArgs e) {
            var customValidator = sender as CustomValidator;
            var textBox = e.ControlToValidate as TextBoxX;
            var dataField = this.textBoxToDataField[textBox];
            var textFromBuffer = textBox.Text;
            if (textFromBuffer.Length > 0) {
                // With MinLength 3 and MaxLength 10, "ab" fails, while "abc" and an empty box
                // pass.
                if (textFromBuffer.Length < dataField.MinLength || textFromBuffer.Length > dataField.MaxLength) {
                    customValidator.ErrorMessage = "Die Eingabe für dieses Datenfeld muss mindestens " + dataField.MinLength + " und darf maximal " + dataField.MaxLength + " Zeichen umfassen!";
                    e.IsValid = false;
                    return;
                }
                if (textFromBuffer.Contains(this.dataEntry.DataSeparator)) {
                    customValidator.ErrorMessage = "Die Eingabe für dieses Datenfeld darf keinen Daten-Separator enthalten: [" + this.dataEntry.DataSeparator + "]";
                    e.IsValid = false;
                    return;
                }
                // The file-name character check applies only when names are generated and this
                // field contributes to the name.
                if (this.dataEntry.GenerateFileNames && dataField.UseToGenerateFileName && FileUtils.ContainsInvalidFileNameChars(textFromBuffer)) {
                    customValidator.ErrorMessage = "Die Eingabe für dieses Datenfeld darf keines der folgenden Zeichen enthalten: " + FileUtils.InvalidFileNameCharsForDisplay;
                    e.IsValid = false;
                    return;
                }
            }
            e.IsValid = true;
        }

        /// <summary>
        /// Fields with a positive SystemVariable get a computed value, and the others get
        /// DefaultData when it is not blank. A blank default leaves the box untouched. Values are
        /// cut to MaxLength because TextBox.MaxLength limits only typing, not assignments to Text:
        /// with MaxLength 4, "ABCDEFG" becomes "ABCD". These assignments raise
        /// DataFieldTextChanged, since the handlers are already attached.
        /// </summary>
        private void SetDataFieldControlsToDefaults() {
            DataField dataField;
            TextBoxX textBox;
            string value;
            foreach (var kvp in this.textBoxToDataField) {
                dataField = kvp.Value;
                textBox = kvp.Key;
                if (dataField.SystemVariable > 0) {
                    value = this.dataEntry.GetAutoVariableValue(dataField.SystemVariable, dataField);
                    if (value.Length > dataField.MaxLength) {
                        value = value.Substring(0, dataField.MaxLength);
                    }
                    textBox.Text = value;
                }
                else {
                    if (!string.IsNullOrWhiteSpace(dataField.DefaultData)) {
                        value = dataField.DefaultData;
                        if (value.Length > dataField.MaxLength) {
                            value = value.Substring(0, dataField.MaxLength);
                        }
                        textBox.Text = value;
                    }
                }
            }
            this.textBoxFileNameOrg.Text = this.dataEntry.OriginalImageFileName;
        }

        /// <summary>
        /// Lays out a two-column grid. Labels sit at x 20 with width 150, and text boxes start at
        /// 20 + 150 + 3 = 173 and stretch to 26 short of the panel edge: 328 - 173 - 26 = 129 wide
        /// at the designed size. Label rows start at y 8 and text rows at y 9, and both advance by
        /// 29, so each label stays one pixel above its box.
        /// </summary>
        private void SetupDataFieldControls() {
            var groupPanelDataFields = this.groupPanelDataFields;
            groupPanelDataFields.AutoScroll = true;
            var containerControlWidth = groupPanelDataFields.Size.Width;
            var buttonBrowseWidth = 23;
            var useLargerFont = true;
            var marginTop = 5;
            var marginX1 = 20;
            var marginX2 = 26;
            var labelLocX = 0;
            var labelWidth = 150;
            var labelHeight = useLargerFont ? 26 : 23;
            var labelMarginY = 3;
            var textLocX = 0;
            var textWidth = 100;
            var textHeight = useLargerFont ? 23 : 20;
            var textMarginY = 3;
            var firstY = 6;
            labelLocX = marginX1;
            textLocX = labelLocX + labelWidth + labelMarginY;
            textWidth = containerControlWidth - textLocX - marginX2;

            var nextLabelLocY = labelMarginY;
            var nextTextLocY = firstY - 2;
            DataField dataField;
            LabelX labelX;
            TextBoxX textBox;

            for (int i = 0; i < dataEntry.DataFields.Count; i++) {
                dataField = dataEntry.DataFields[i];

                labelX = new LabelX();
                labelX.Size = new Size(labelWidth, labelHeight);
                labelX.Location = new Point(
                    labelLocX,
                    nextLabelLocY + marginTop);
                labelX.Anchor = AnchorStyles.Top | AnchorStyles.Left;
                if (useLargerFont) {
                    labelX.Font = new Font(labelX.Font.Name, 10);
                }
                labelX.Text = dataField.Name;
                groupPanelDataFields.Controls.Add(labelX);
                nextLabelLocY += labelHeight + labelMarginY;

                textBox = new TextBoxX();
                textBox.Border.Class = "TextBoxBorder";
                textBox.Size = new Size(textWidth, textHeight);
                textBox.Location = new Point(
                    textLocX,
                    nextTextLocY + marginTop);
                textBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
                if (useLargerFont) {
                    textBox.Font = new Font(textBox.Font.Name, 10);
                }
                if (dataField.Required) {
                    textBox.BackColor = Color.LemonChiffon;
                }
                // Read-only boxes get no validators and are skipped by the focus navigation.
                textBox.ReadOnly = DataEntry.IsReadOnly(dataField);
                textBox.MaxLength = dataField.MaxLength;
                // A custom autocomplete source is attached only when the field has at least one
                // value to suggest.
                if (dataField.AutoComplete) {
                    if (dataField.AutoCompleteValues.Count > 0) {
                        var autoCompleteStringCollection = new AutoCompleteStringCollection();
                        autoCompleteStringCollection.AddRange(dataField.GetAutoCompleteValuesAsStringArray());

                        textBox.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
                        textBox.AutoCompleteSource = AutoCompleteSource.CustomSource;
                        textBox.AutoCompleteCustomSource = autoCompleteStringCollection;
                    }
                }
                // Attached before SetDataFieldControlsToDefaults runs, so filling in defaults
                // already updates the generated file name.
                textBox.TextChanged += new EventHandler(this.DataFieldTextChanged);
                textBox.Enter += new EventHandler(this.DataFieldEnter);
                textBox.KeyDown += new KeyEventHandler(this.DataFieldKeyDown);

                this.textBoxToDataField.Add(textBox, dataField);

                if (!textBox.ReadOnly) {
                    this.SetupValidators(dataField, textBox);
                }

                groupPanelDataFields.Controls.Add(textBox);
                nextTextLocY += textHeight + firstY;
            }

            // The file-name labels line up with the field labels, and the file-name boxes are
            // right-aligned 26 pixels from the panel edge: 328 - (187 + 26) = 115.
            this.labelFileNameOrg.Location = new Point(marginX1, this.labelFileNameOrg.Location.Y);
            this.labelFileNameNew.Location = new Point(marginX1, this.labelFileNameNew.Location.Y);
            this.textBoxFileNameOrg.Location = new Point(containerControlWidth - (this.textBoxFileNameOrg.Size.Width + marginX2), this.textBoxFileNameOrg.Location.Y);
            this.textBoxFileNameNew.Location = new Point(containerControlWidth - (this.textBoxFileNameNew.Size.Width + marginX2), this.textBoxFileNameNew.Location.Y);
        }

        /// <summary>
        /// A required field gets the RequiredFieldValidator in slot 0 and the custom validator in
        /// slot 1; any other editable field gets only the custom validator, in slot 0.
        /// </summary>
        private void SetupValidators(DataField dataField, TextBoxX textBox) {
            int validatorIndex = 0;
            if (dataField.Required) {
                var reqFieldValidator = new RequiredFieldValidator("Das Datenfeld <" + dataField.Name + "> muss ausgefüllt sein!");
                reqFieldValidator.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red;
                this.SetValidator(textBox, reqFieldValidator, validatorIndex++);
            }

            var customValidator = new CustomValidator();
            customValidator.ValidateValue += new DevComponents.DotNetBar.Validator.ValidateValueEventHandler(this.customValidatorDataField_ValidateValue);
            customValidator.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red;
            this.SetValidator(textBox, customValidator, validatorIndex++);
        }

        /// <summary>
        /// Maps a slot index to one of the three SuperValidator per-control slots; any index other
        /// than 0, 1 or 2 registers nothing.
        /// </summary>
        private void SetValidator(TextBoxX textBox, ValidatorBase validator, int validatorIndex) {
            switch (validatorIndex) {
                case 0:
                    this.superValidator1.SetValidator1(textBox, validator);
                    break;
                case 1:
                    this.superValidator1.SetValidator2(textBox, validator);
                    break;
                case 2:
                    this.superValidator1.SetValidator3(textBox, validator);
                    break;
                default:
                    break;
            }
        }

        #endregion
    }
}
