/*
 * Lets the user edit the capture-file settings of a DataEntry work step in a modal dialog. The
 * constructor builds the fixed combo-box choices and the validator messages, then copies the
 * step's values into the controls. On OK the validators run: if they pass, the control values are
 * written back into the same DataEntry and its DataField objects; if not, the dialog stays open.
 * Edits to prefix, suffix, separator, counter inputs, field list or the generate checkbox rebuild
 * a read-only file-name preview through DataEntry.GenerateFileName. The step is changed only in
 * TransferDataFromGUI, so cancelling leaves it as it was.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using EasyRaster.WF;

namespace EasyRaster.UI {
	public partial class FrmConfigDataEntryFiles : Form {
		/// <summary>
		/// Edited in place. The same instance is returned by WorkStep, so callers see the changes
		/// made on OK.
		/// </summary>
		private EasyRaster.WF.DataEntry workStep;

		public DataEntry WorkStep {
			get { return this.workStep; }
		}

		public FrmConfigDataEntryFiles(DataEntry workStep) {
			InitializeComponent();
			Icon = Properties.Resources.easyRasterIcon32x32;

			Text = "Erfassungs-Dateien konfigurieren";
			this.workStep = workStep;

			// InitControls must come before TransferDataToGUI. Setting Text on a drop-down-list
			// combo box only selects an item that already exists, so the choices have to be added
			// first.
			InitControls();
			InitValidators();
			TransferDataToGUI();

		}

		/// <summary>
		/// The combo boxes become DropDownList, so only the listed values can be chosen. The
		/// counter start and length inputs are hidden, but their values still reach the preview and
		/// the work step.
		/// </summary>
		private void InitControls() {
			textBoxDataFileName.Text = "Index";

			comboBoxDataFileFormat.DropDownStyle = ComboBoxStyle.DropDownList;
			comboBoxDataFileFormat.Items.Clear();
			comboBoxDataFileFormat.Items.Add("csv");
			comboBoxDataFileFormat.Enabled = false;

			comboBoxDataSeparator.DropDownStyle = ComboBoxStyle.DropDownList;
			comboBoxDataSeparator.Items.Clear();
			comboBoxDataSeparator.Items.Add(";");
			comboBoxDataSeparator.Items.Add("#");
			comboBoxDataSeparator.Enabled = true;

			comboBoxSeparateDataFileFormat.DropDownStyle = ComboBoxStyle.DropDownList;
			comboBoxSeparateDataFileFormat.Items.Clear();
			comboBoxSeparateDataFileFormat.Items.Add("txt");
			comboBoxSeparateDataFileFormat.Enabled = false;


			comboBoxFileNameSeparator.DropDownStyle = ComboBoxStyle.DropDownList;
			comboBoxFileNameSeparator.Items.Clear();
			comboBoxFileNameSeparator.Items.Add("_");
			comboBoxFileNameSeparator.Items.Add("-");

			labelCounterStartValue.Visible = false;
			labelCounterFormat.Visible = false;
			integerInputAutoCounterStart.Visible = false;
			integerInputAutoCounterLength.Visible = false;

		}

		/// <summary>
		/// In Manual mode a blank directory is accepted. In ValidatingEventOnContainer mode, which
		/// InitValidators and ValidateDataOnGUI set, the directory must exist, so a blank path
		/// fails.
		/// </summary>
		private void customValidatorDataDirectory_ValidateValue(object sender, DevComponents.DotNetBar.Validator.ValidateValueEventArgs e) {
			DevComponents.DotNetBar.Validator.eValidationType validationType = customValidatorDataFileName.SuperValidator.ValidationType;
			if (validationType == DevComponents.DotNetBar.Validator.eValidationType.Manual) {
				e.IsValid = string.IsNullOrWhiteSpace(this.textBoxDataDirectory.Text) || System.IO.Directory.Exists(textBoxDataDirectory.Text);
			}
			if (validationType == DevComponents.DotNetBar.Validator.eValidationType.ValidatingEventOnContainer) {
				e.IsValid = System.IO.Directory.Exists(textBoxDataDirectory.Text);
			}

		}

		private void customValidatorDataFileName_ValidateValue(object sender, DevComponents.DotNetBar.Validator.ValidateValueEventArgs e) {
			DevComponents.DotNetBar.Validator.eValidationType validationType = customValidatorDataFileName.SuperValidator.ValidationType;
			if (validationType == DevComponents.DotNetBar.Validator.eValidationType.Manual) {
				e.IsValid = string.IsNullOrWhiteSpace(this.textBoxDataFileName.Text) || !FileUtils.ContainsInvalidFileNameChars(textBoxDataFileName.Text);
			}
			if (validationType == DevComponents.DotNetBar.Validator.eValidationType.ValidatingEventOnContainer) {
				// Blank or whitespace fails here. With the default "Index" the check passes,
				// unless FileUtils reports an invalid character.
				e.IsValid = !string.IsNullOrWhiteSpace(this.textBoxDataFileName.Text) && !FileUtils.ContainsInvalidFileNameChars(textBoxDataFileName.Text);
			}
		}

		private void customValidatorPrefix_ValidateValue(object sender, DevComponents.DotNetBar.Validator.ValidateValueEventArgs e) {
			e.IsValid = (!FileUtils.ContainsInvalidFileNameChars(this.textBoxPrefix.Text));
		}

		private void customValidatorSuffix_ValidateValue(object sender, DevComponents.DotNetBar.Validator.ValidateValueEventArgs e) {
			e.IsValid = (!FileUtils.ContainsInvalidFileNameChars(this.textBoxSuffix.Text));
		}

		private void InitValidators() {
			customValidatorDataDirectory.ErrorMessage = "Das Verzeichnis für die Erfassungs-Datei ist ungültig!";
			customValidatorDataFileName.ErrorMessage = "Der Name für die Erfassungs-Datei ist leer oder enthält eines der unzulässigen Zeichen: " + FileUtils.InvalidFileNameCharsForDisplay;
			customValidatorPrefix.ErrorMessage = "Das Präfix darf keines der folgenden Zeichen enthalten: " + FileUtils.InvalidFileNameCharsForDisplay;
			customValidatorSuffix.ErrorMessage = "Das Suffix darf keines der folgenden Zeichen enthalten: " + FileUtils.InvalidFileNameCharsForDisplay;
			// This selects the stricter branches in the directory and file-name validators.
			this.superValidator1.ValidationType = DevComponents.DotNetBar.Validator.eValidationType.ValidatingEventOnContainer;
		}


		private void TransferDataToGUI() {
			textBoxDataDirectory.Text = workStep.DataDirectory;	
			textBoxDataFileName.Text = workStep.DataFileName;	
			comboBoxDataFileFormat.Text = workStep.DataFileFormat;
			// The separator combo box only offers ";" and "#". A stored value that matches neither
			// is not selected.
			comboBoxDataSeparator.Text = workStep.DataSeparator;
			checkBoxSeparateDataFiles.Checked = workStep.SeparateDataFiles;	
			comboBoxSeparateDataFileFormat.Text = workStep.SeparateDataFileFormat;
			checkBoxGenerateFileNames.Checked = workStep.GenerateFileNames;
			comboBoxFileNameSeparator.Text = workStep.FileNameSeparator;
			textBoxPrefix.Text = workStep.Prefix;
			textBoxSuffix.Text = workStep.Suffix;
			integerInputAutoCounterStart.Value = workStep.AutoCounterStart;
			integerInputAutoCounterLength.Value = workStep.AutoCounterLength;


			checkedListBoxDataFields.DisplayMember = "Name";
			checkedListBoxDataFields.BeginUpdate();
			// Only fields that DataEntry.CanUseToGenerateFileName accepts are listed. The list
			// holds the work step's own DataField objects, not copies, with their current
			// UseToGenerateFileName state as the check mark.
			for (int i = 0; i < workStep.DataFields.Count; i++) {
				DataField df = workStep.DataFields[i];
				if (DataEntry.CanUseToGenerateFileName(df)) {
					checkedListBoxDataFields.Items.Add(df, df.UseToGenerateFileName);
				}
			}
			checkedListBoxDataFields.EndUpdate();
			// Selecting the first item raises SelectedIndexChanged. This builds the preview once
			// the fields are in the list, since the earlier property sets ran while the list was
			// still empty.
			checkedListBoxDataFields.SelectedIndex = checkedListBoxDataFields.Items.Count > 0 ? 0 : -1;

		}

		private void TransferDataFromGUI() {
			workStep.DataDirectory = textBoxDataDirectory.Text;
			workStep.DataFileName = textBoxDataFileName.Text;
			workStep.DataFileFormat = comboBoxDataFileFormat.Text;
			workStep.DataSeparator = comboBoxDataSeparator.Text;		
			workStep.SeparateDataFiles = checkBoxSeparateDataFiles.Checked;
			workStep.SeparateDataFileFormat = comboBoxSeparateDataFileFormat.Text;
			workStep.GenerateFileNames = checkBoxGenerateFileNames.Checked;
			workStep.FileNameSeparator = comboBoxFileNameSeparator.Text;
			workStep.Prefix = textBoxPrefix.Text;
			workStep.Suffix = textBoxSuffix.Text;
			workStep.AutoCounterStart = integerInputAutoCounterStart.Value;
			workStep.AutoCounterLength = integerInputAutoCounterLength.Value;

			// Every item was added as a DataField, so the cast holds. Each listed field's flag is
			// overwritten, while fields not shown in the list keep their flag.
			for (int i = 0; i < checkedListBoxDataFields.Items.Count; i++) {
				DataField df = checkedListBoxDataFields.Items[i] as DataField;
				df.UseToGenerateFileName = (checkedListBoxDataFields.GetItemCheckState(i) == CheckState.Checked);
			}

		}

		/// <summary>
		/// Resets the validation type before validating so the blank-is-invalid rules apply even if
		/// the type was changed elsewhere.
		/// </summary>
		private bool ValidateDataOnGUI() {
			this.superValidator1.ValidationType = DevComponents.DotNetBar.Validator.eValidationType.ValidatingEventOnContainer;
			return this.superValidator1.Validate();
		}


		private void buttonOK_Click(object sender, EventArgs e) {
			if (ValidateDataOnGUI()) {
			TransferDataFromGUI();
			} else {
				// buttonOK has DialogResult.OK set in the designer. Resetting it to None here
				// keeps the form open after failed validation, so the user can correct the
				// highlighted fields.
				DialogResult = DialogResult.None;
			}
		}



		private void buttonDataDirectory_Click(object sender, EventArgs e) {
			folderBrowserDialog.Description = "Pfad für die Erfassungs-Datei auswählen";
			if (folderBrowserDialog.ShowDialog() == DialogResult.OK) {
				textBoxDataDirectory.Text = folderBrowserDialog.SelectedPath;
			}

		}

		private void comboBoxSeparatorFileName_SelectedIndexChanged(object sender, EventArgs e) {
			UpdateFileNamePreview();
		}

		/// <summary>
		/// ItemCheck is raised before the new check state is stored, so the preview is refreshed
		/// from SelectedIndexChanged instead of here.
		/// </summary>
		private void checkedListBoxDataFields_ItemCheck(object sender, ItemCheckEventArgs e) {
		}

		/// <summary>
		/// Collects the names of the checked fields in list order, then passes them with prefix,
		/// suffix, counter start, counter length and separator to DataEntry.GenerateFileName. For
		/// example, with "_" and one checked field, the separator and field name come from the
		/// current control values. When generation is off, the preview is cleared instead.
		/// </summary>
		private void UpdateFileNamePreview() {
			if (checkBoxGenerateFileNames.Checked) {
				List<string> fieldNames = new List<string>(checkedListBoxDataFields.Items.Count);
				for (int i = 0; i < checkedListBoxDataFields.Items.Count; i++) {
					if (checkedListBoxDataFields.GetItemCheckState(i) == CheckState.Checked) {
						fieldNames.Add((checkedListBoxDataFields.Items[i] as DataField).Name);
					}
				}
				string fileName = DataEntry.GenerateFileName(
					textBoxPrefix.Text,
					textBoxSuffix.Text,
					fieldNames,
					integerInputAutoCounterStart.Value,
					integerInputAutoCounterLength.Value,
					comboBoxFileNameSeparator.Text
					);
				textBoxGeneratedFileName.Text = fileName;
			}
			else {
				textBoxGeneratedFileName.Text = string.Empty;
			}


		}

		private void checkedListBoxDataFields_SelectedIndexChanged(object sender, EventArgs e) {
			UpdateFileNamePreview();
		}

		private void textBoxPrefix_TextChanged(object sender, EventArgs e) {
			UpdateFileNamePreview();
		}

		private void textBoxSuffix_TextChanged(object sender, EventArgs e) {
			UpdateFileNamePreview();
		}

		private void integerInputAutoCounterStart_ValueChanged(object sender, EventArgs e) {
			UpdateFileNamePreview();
		}

		private void integerInputAutoCounterLength_ValueChanged(object sender, EventArgs e) {
			UpdateFileNamePreview();
		}

		/// <summary>
		/// Enables the related inputs first, then refreshes the preview, which depends on the
		/// checkbox's new state.
		/// </summary>
		private void checkBoxGenerateFileNames_CheckedChanged(object sender, EventArgs e) {
			EnableFileNameGenerationControls(checkBoxGenerateFileNames.Checked);
			UpdateFileNamePreview();
		}

		private void EnableFileNameGenerationControls(bool enable) {
			comboBoxFileNameSeparator.Enabled = enable;
			textBoxPrefix.Enabled = enable;
			textBoxSuffix.Enabled = enable;
			integerInputAutoCounterStart.Enabled = enable;
			integerInputAutoCounterLength.Enabled = enable;
			checkedListBoxDataFields.Enabled = enable;
		}

		private void checkBoxSeparateDataFiles_CheckedChanged(object sender, EventArgs e) {

		}
	}
}
