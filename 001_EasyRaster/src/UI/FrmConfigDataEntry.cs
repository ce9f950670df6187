/*
 * Edits the data fields of a DataEntry on a working copy and writes that copy back only when OK
 * passes validation. The constructor clones workStep into workStepBuffer and fills the list box
 * with the buffer's DataField objects, so each list item and the matching DataFields entry are the
 * same object at the same index. Every add, remove and swap below changes both lists in step.
 * Selecting an item makes it currentDataField and loads it into the detail controls. The Validated
 * and SelectedIndexChanged handlers then write each change straight into that object. On OK, the
 * buffer is copied into workStep through CopyFrom; otherwise DialogResult is reset so the dialog
 * stays open.
 */
#region

using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Validator;
using DevComponents.Editors;
using EasyRaster.Properties;
using EasyRaster.WF;

#endregion

namespace EasyRaster.UI
{
    public partial class FrmConfigDataEntry : Form

    {
        #region Private Member

        private DataEntry workStep; // Aktuelle Arbeitsanweisung
        private DataEntry workStepBuffer; // Arbeitsanweisung als Puffer (kopiert, damit ggf. abbrechen funktioniert)
        /// <summary>
        /// Holds the same object as the selected list box item and an element of
        /// workStepBuffer.DataFields. It is null whenever nothing is selected, and every control
        /// handler checks for that before writing.
        /// </summary>
        private DataField currentDataField; // Aktuelles Datenfeld auf dem Bildschirm

        #endregion

        #region Constructor

        /// <summary>
        /// The call order matters. InitControls must fill the combo boxes before TransferDataToGUI
        /// selects the first field, because that selection sets SelectedIndex on each combo box.
        /// </summary>
        public FrmConfigDataEntry(DataEntry workStep)

        {
            InitializeComponent();

            // Replaces the icon the designer loaded from the form resources with the application
            // icon.
            Icon = Resources.easyRasterIcon32x32;

            this.workStep = workStep;
            InitControls();
            InitValidators();
            TransferDataToGUI();
            // EnsureDefaultDataField has already added a field if the buffer was empty, so the
            // count is at least one here and the controls start enabled.
            EnableDataFieldControls(workStepBuffer.DataFields.Count > 0);
        }

        #endregion

        #region Initialization

        private void InitControls()

        {
            // The handlers read index 0 as yes and 1 as no, so the item order the helper adds must
            // match that.
            UIHelper.FillListControlYesNo(cboMussfeld);
            UIHelper.FillListControlYesNo(cboAutoEingabe);

            integerInputMaxLength.FreeTextEntryMode = true;
            integerInputMinLength.FreeTextEntryMode = true;
            integerInputFieldNo.FreeTextEntryMode = true;

            // Items are Zoom objects shown by Name. Since the position in this box does not equal
            // a zoom Id, GetComboBoxIndexOfZoom finds the entry by Id.
            cboSFZoom.DisplayMember = "Name";
            cboSFZoom.ValueMember = "Id";
            cboSFZoom.BeginUpdate();
            for (int i = 0; i < GlobalZoom.Instance.GetCountZooms(ZoomRegion.Label); i++)

            {
                cboSFZoom.Items.Add(GlobalZoom.Instance.GetZoom(ZoomRegion.Label, i));
            }
            cboSFZoom.EndUpdate();

            cboSystemvariable.BeginUpdate();
            // The box position equals the auto-variable index i, and that position is stored as
            // DataField.SystemVariable without conversion.
            for (int i = 0; i < DataEntry.CountAutoVariables; i++)
            {
                cboSystemvariable.Items.Add(DataEntry.GetAutoVariableName(i));
            }
            cboSystemvariable.EndUpdate();
        }


        /// <summary>
        /// Works only on an empty field list: it adds a single field named "Datenfeld1" built with
        /// the entry's Id. A list with one or more fields is left unchanged.
        /// </summary>
        private static void EnsureDefaultDataField(DataEntry dataEntry)

        {
            if (dataEntry.DataFields.Count == 0)

            {
                DataField dataField = new DataField(dataEntry.Id);
                dataField.Name = "Datenfeld1";
                dataEntry.DataFields.Add(dataField);
            }
        }

        private void TransferDataToGUI()

        {
            // From here on, everything the form edits belongs to the clone. workStep is only
            // written again by TransferDataFromGUI.
            workStepBuffer = workStep.Clone();

            EnsureDefaultDataField(workStepBuffer);

            lbxDataFields.DisplayMember = "Name";
            lbxDataFields.ValueMember = "Id";
            if (workStepBuffer.DataFields.Count > 0)

            {
                // The DataField objects themselves become the list items, so edits through
                // currentDataField show up in the buffer without a separate copy step.
                lbxDataFields.Items.AddRange(workStepBuffer.DataFields.ToArray());
                // Setting the index raises lbxAttribute_SelectedIndexChanged, which sets
                // currentDataField and fills the detail controls.
                lbxDataFields.SelectedIndex = 0;
            }
        }

        private void TransferDataFromGUI()
        {
            // This is the only place the form writes into the DataEntry it was given, and it is
            // reached only from a successful OK.
            workStep.CopyFrom(workStepBuffer);
        }

        /// <summary>
        /// Returns true when the dialog may close. A failed control validation always blocks.
        /// Duplicate field numbers block unless the user answers Yes to the warning.
        /// </summary>
        private bool ValidateDataOnGUI()

        {
            // Validation is manual (see InitValidators), so the range and custom validators run
            // only here, against the values currently in the controls.
            if (!superValidator1.Validate())
            {
                return false;
            }
            if (DataEntry.CheckForUniqueFieldNo(workStepBuffer.DataFields, true) == false)

            {
                if (MessageBoxes.ShowQuestion(this,
                                              "Die Feldnummern der Datenfelder bzw. deren Reihenfolge in der CSV-Indexdatei wurde nicht eindeutig festgelegt.\nFeldnummern trotzdem übernehmen",
                                              Text) == DialogResult.Yes)

                {
                    return true;
                }
                return false;
            }
            return true;
        }

        /// <summary>
        /// Accepts an empty input. Otherwise the first failing rule sets the message and makes the
        /// input invalid: the length bounds, then the data separator, then invalid file-name
        /// characters, but only for fields used to build file names. For example, with MinLength 3
        /// and MaxLength 10, "ab" fails on length before the separator is checked.
        /// </summary>
        private void customValidatorDefaultData_ValidateValue(object sender, ValidateValueEventArgs e)

        {
            var validator = sender as CustomValidator;
            var textBox = e.ControlToValidate as DevComponents.DotNetBar.Controls.TextBoxX;
            DataField dataField = currentDataField;

            var s = textBox.Text;
            if (s.Length > 0)

            {
                // The bounds come from the field object, meaning the values last stored by the
                // length inputs' Validated handlers, not from the input boxes directly.
                if ((s.Length < dataField.MinLength) || (s.Length > dataField.MaxLength))

                {
                    validator.ErrorMessage = "Die Eingabe für dieses Datenfeld muss mindestens " + dataField.MinLength +
                                             " und darf maximal " + dataField.MaxLength + " Zeichen umfassen!";
                    e.IsValid = false;
                }
                else if (s.Contains(workStep.DataSeparator))

                {
                    validator.ErrorMessage =
                        "Die Eingabe für dieses Datenfeld darf keinen Daten-Separator enthalten: [" + workStep.DataSeparator + "]";
                    e.IsValid = false;
                }
                else if (dataField.UseToGenerateFileName)

                {
                    if (FileUtils.ContainsInvalidFileNameChars(s))
                    {
                        validator.ErrorMessage =
                            "Die Eingabe für dieses Datenfeld darf keines der folgenden Zeichen enthalten: " + FileUtils.InvalidFileNameCharsForDisplay;
                        e.IsValid = false;
                    }
                    else
                    {
                        e.IsValid = true;
                    }
                }
                else
                {
                    e.IsValid = true;
                }
            }
            else
            {
                e.IsValid = true;
            }
        }

        #endregion

        #region Helpers

        /// <summary>
        /// The range validators receive the limits as strings built from the DataField constants.
        /// The same numbers go into their messages.
        /// </summary>
        private void InitValidators()

        {
            rangeValidatorMinLength.MinimumValue = DataField.MinFieldLength.ToString();
            rangeValidatorMinLength.MaximumValue = DataField.MaxFieldLength.ToString();
            rangeValidatorMinLength.ErrorMessage = "Die Mindestlänge darf nur Werte von " + DataField.MinFieldLength + " bis " + DataField.MaxFieldLength + " annehmen!";
            rangeValidatorMaxLength.MinimumValue = DataField.MinFieldLength.ToString();
            rangeValidatorMaxLength.MaximumValue = DataField.MaxFieldLength.ToString();
            rangeValidatorMaxLength.ErrorMessage = "Die Maximallänge darf nur Werte von " + DataField.MinFieldLength + " bis " + DataField.MaxFieldLength + " annehmen!";
            rangeValidatorFieldNo.MinimumValue = DataField.MinFieldNo.ToString();
            rangeValidatorFieldNo.MaximumValue = DataField.MaxFieldNo.ToString();
            rangeValidatorFieldNo.ErrorMessage = "Die Feldnummer darf nur Werte von " + DataField.MinFieldNo + " bis " + DataField.MaxFieldNo + " annehmen!";
            // Manual mode keeps validation from running while the user moves between controls. It
            // runs only through the explicit Validate call in ValidateDataOnGUI.
            superValidator1.ValidationType = eValidationType.Manual;
        }

        /// <summary>
        /// Called after currentDataField has been set to null. The SelectedIndexChanged handlers
        /// that these -1 assignments raise therefore write nothing.
        /// </summary>
        private void ClearDataFieldControls()

        {
            txtBezeichnung.Text = string.Empty;
            integerInputMinLength.Text = string.Empty;
            integerInputMaxLength.Text = string.Empty;
            cboMussfeld.SelectedIndex = -1;
            integerInputFieldNo.Text = string.Empty;
            textBoxDefaultData.Text = string.Empty;
            cboAutoEingabe.SelectedIndex = -1;
            cboSystemvariable.SelectedIndex = -1;
            cboSFZoom.SelectedIndex = -1;
        }

        /// <summary>
        /// Touches only the detail editors. The list box and the add, remove, rename and move
        /// buttons stay usable either way.
        /// </summary>
        private void EnableDataFieldControls(bool enable)

        {
            txtBezeichnung.Enabled = enable;
            integerInputMinLength.Enabled = enable;
            integerInputMaxLength.Enabled = enable;
            cboMussfeld.Enabled = enable;
            integerInputFieldNo.Enabled = enable;
            textBoxDefaultData.Enabled = enable;
            cboSystemvariable.Enabled = enable;
            cboAutoEingabe.Enabled = enable;
            cboSFZoom.Enabled = enable;
        }

        /// <summary>
        /// currentDataField already refers to dataField here. The change handlers these assignments
        /// raise therefore write the same values back into this field, and a changed
        /// system-variable index also recomputes UseToGenerateFileName.
        /// </summary>
        private void FillDataFieldControls(DataField dataField)
        {
            txtBezeichnung.Text = dataField.Name;
            integerInputMinLength.Value = dataField.MinLength;
            integerInputMaxLength.Value = dataField.MaxLength;
            cboMussfeld.SelectedIndex = dataField.Required ? 0 : 1;
            integerInputFieldNo.Value = dataField.FieldNo;
            textBoxDefaultData.Text = dataField.DefaultData;
            cboSystemvariable.SelectedIndex = dataField.SystemVariable;
            cboAutoEingabe.SelectedIndex = dataField.AutoComplete ? 0 : 1;
            // Gets -1 when the stored ZoomId is not in the list. That leaves nothing selected, and
            // cboSFZoom_SelectedIndexChanged keeps the existing ZoomId.
            cboSFZoom.SelectedIndex = GetComboBoxIndexOfZoom(dataField.ZoomId);
        }

        /// <summary>
        /// Does a linear search by Zoom.Id over the box items and returns the first match, or -1 if
        /// none matches.
        /// </summary>
        private int GetComboBoxIndexOfZoom(int zoomId)

        {
            for (int i = 0; i < cboSFZoom.Items.Count; i++)
            {
                var item = cboSFZoom.Items[i] as Zoom;
                if (item.Id == zoomId)
                {
                    return i;
                }
            }

            return -1;
        }

        /// <summary>
        /// Shows its own message and returns false for a blank name or for a name equal to any
        /// existing item. With ignoreCase true, "DATENFELD1" matches "Datenfeld1".
        /// </summary>
        private bool CheckIsValidDataFieldName(string name, bool ignoreCase)

        {
            if (string.IsNullOrWhiteSpace(name))

            {
                MessageBoxes.ShowExclamation(this, "Dies ist keine gültige Bezeichnung für ein Datenfeld", Text);
                return false;
            }

            bool exist = false;
            // The search includes the field being renamed. Entering its current name again, in any
            // letter case, is therefore reported as already existing.
            for (int iDataField = 0; iDataField < lbxDataFields.Items.Count; iDataField++)
            {
                DataField item = (DataField)lbxDataFields.Items[iDataField];
                if (string.Compare(name, item.Name, ignoreCase) == 0)
                {
                    exist = true;
                    break;
                }
            }


            if (exist)

            {
                MessageBoxes.ShowExclamation(this, "Ein Datenfeld mit dieser Bezeichnung existiert bereits: " + name, Text);
                return false;
            }

            return true;
        }

        #endregion Helpers

        #region Event-Handler OK/Cancel button

        private void btnOK_Click(object sender, EventArgs e)

        {
            if (ValidateDataOnGUI())
            {
                TransferDataFromGUI();
            }
            else
            {
                // btnOK has DialogResult.OK from the designer, so the form would close after this
                // click. Resetting it to None keeps the dialog open after a failed validation.
                DialogResult = DialogResult.None;
            }
        }

        #endregion

        #region Event-Handler DataField-Buttons

        private void btnNeu_Click(object sender, EventArgs e)

        {
            try
            {
                using (FrmTextInput dlg = new FrmTextInput())

                {
                    dlg.Text = "Neues Datenfeld";
                    dlg.TheLabel = "Geben Sie eine Bezeichnung für das neue Datenfeld an!";
                    if (dlg.ShowDialog() == DialogResult.OK)
                    {
                        if (CheckIsValidDataFieldName(dlg.TheText, true))
                        {
                            DataField dataField = new DataField(workStepBuffer.Id);
                            dataField.Name = dlg.TheText;
                            // The field number is worked out from the existing fields before the
                            // new field is added to them.
                            dataField.FieldNo = DataEntry.CalcUniqueFieldNo(workStepBuffer.DataFields);

                            workStepBuffer.DataFields.Add(dataField);
                            lbxDataFields.Items.Add(dataField);
                            // Selecting the new last item raises the selection handler, which
                            // makes it currentDataField and shows it.
                            lbxDataFields.SelectedIndex = lbxDataFields.Items.Count - 1;
                            // A count of one means the list was empty before, and the detail
                            // controls were disabled.
                            if (lbxDataFields.Items.Count == 1)
                            {
                                EnableDataFieldControls(true);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Anlegen eines neuen Datenfeldes:\n" + ex.Message, Text);
            }
        }

        private void btnWeg_Click(object sender, EventArgs e)

        {
            int index = lbxDataFields.SelectedIndex;
            if (index > -1)
            {
                var item = (DataField)lbxDataFields.Items[index];
                if (MessageBoxes.ShowQuestion(this, "Wollen Sie das Datenfeld <" + item.Name + "> wirklich löschen", Text) == DialogResult.Yes)
                {
                    workStepBuffer.DataFields.Remove(item);
                    lbxDataFields.Items.Remove(item);
                    // Keeps the same position, which now holds the following field. When the last
                    // item was removed, it steps back one. For example, removing index 2 of three
                    // selects 1. Removing the only item selects -1, which clears the controls.
                    lbxDataFields.SelectedIndex = index < lbxDataFields.Items.Count ? index : index - 1;
                    if (lbxDataFields.Items.Count == 0)
                    {
                        EnableDataFieldControls(false);
                    }
                }
            }
            else
            {
                MessageBoxes.ShowExclamation(this, "Wählen Sie zuerst ein Datenfeld aus", Text);
            }
        }

        private void btnRename_Click(object sender, EventArgs e)

        {
            int index = lbxDataFields.SelectedIndex;
            if (index > -1)
            {
                var item = (DataField)lbxDataFields.Items[index];
                try
                {
                    using (FrmTextInput dlg = new FrmTextInput())

                    {
                        dlg.Text = "Datenfeld umbenennen";
                        dlg.TheLabel = "Geben Sie die neue Bezeichnung für das Datenfeld an!";
                        dlg.TheText = item.Name;
                        if (dlg.ShowDialog() == DialogResult.OK)
                        {
                            if (CheckIsValidDataFieldName(dlg.TheText, true))

                            {
                                item.Name = dlg.TheText;
                                // Putting the same object back into its slot makes the ListBox
                                // read the changed Name again.
                                lbxDataFields.Items[index] = lbxDataFields.Items[index];
                            }
                        }
                    }
                }
                catch (Exception ex)
                {
                    MessageBoxes.ShowError(this, "Fehler beim Umbenennen des Datenfeldes:\n" + ex.Message, Text);
                }
            }
            else
            {
                MessageBoxes.ShowExclamation(this, "Wählen Sie zuerst ein Datenfeld aus", Text);
            }
        }

        private void btnDown_Click(object sender, EventArgs e)

        {
            int index = lbxDataFields.SelectedIndex;
            // The bound makes sure index + 1 exists. The buffer and the list box are swapped the
            // same way so that positions stay matched.
            if (index < lbxDataFields.Items.Count - 1)
            {
                var item = workStepBuffer.DataFields[index + 1];
                workStepBuffer.DataFields[index + 1] = workStepBuffer.DataFields[index];
                workStepBuffer.DataFields[index] = item;

                object itemTemp = lbxDataFields.Items[index + 1];
                lbxDataFields.Items[index + 1] = lbxDataFields.Items[index];
                lbxDataFields.Items[index] = itemTemp;
                // Keeps the moved field selected at its new position.
                lbxDataFields.SelectedIndex = index + 1;
            }
        }

        private void btnUp_Click(object sender, EventArgs e)
        {
            int index = lbxDataFields.SelectedIndex;
            // Index 0 cannot move up. A positive index has a predecessor in both lists.
            if (index > 0)
            {
                DataField item = workStepBuffer.DataFields[index - 1];
                workStepBuffer.DataFields[index - 1] = workStepBuffer.DataFields[index];
                workStepBuffer.DataFields[index] = item;

                object itemTemp = lbxDataFields.Items[index - 1];
                lbxDataFields.Items[index - 1] = lbxDataFields.Items[index];
                lbxDataFields.Items[index] = itemTemp;
                lbxDataFields.SelectedIndex = index - 1;
            }
        }

        #endregion

        #region Event-Handler other buttons

        private void btnKonfigZoom_Click(object sender, EventArgs e)

        {
            // Opens the configurator for the Label zoom region, the same region whose zooms
            // InitControls loaded into cboSFZoom.
            FrmConfigGlobalZoom.ExecuteZoomConfigurator(ZoomRegion.Label);
        }

        private void btnDats_Click(object sender, EventArgs e)

        {
            try
            {
                // This dialog receives the buffer rather than workStep, so it works on the object
                // this form commits on OK.
                using (FrmConfigDataEntryFiles dlg = new FrmConfigDataEntryFiles(workStepBuffer))

                {
                    dlg.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Konfigurieren der Erfassungs-Dateien:\n" + ex.Message, Text);
            }
        }

        private void btnAutoWerte_Click(object sender, EventArgs e)
        {
            try
            {
                // Passes the current field's AutoCompleteValues collection and its Id to the
                // dialog.
                using (var dlg = new FrmConfigAutoCompleteValues(currentDataField.AutoCompleteValues, currentDataField.Id))

                {
                    dlg.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                MessageBoxes.ShowError(this, "Fehler beim Konfigurieren der automatischen Eingabe-Vervollständigung:\n" + ex.Message, Text);
            }
        }

        #endregion

        #region Event-Handler DataField-Controls

        private void lbxAttribute_SelectedIndexChanged(object sender, EventArgs e)

        {
            if (lbxDataFields.SelectedIndex > -1)
            {
                // currentDataField is set before the controls are filled, so the change handlers
                // that filling raises write into the newly selected field rather than the previous
                // one.
                currentDataField = (DataField)lbxDataFields.Items[lbxDataFields.SelectedIndex];
                FillDataFieldControls(currentDataField);
            }
            else
            {
                currentDataField = null;
                ClearDataFieldControls();
            }
        }

        private void integerInputMinLength_Validated(object sender, EventArgs e)

        {
            if (currentDataField != null)

            {
                // Runs after the input loses focus and finishes validating. Its value becomes the
                // field's MinLength, which the default-data validator then uses as its lower
                // bound.
                currentDataField.MinLength = integerInputMinLength.Value;
            }
        }

        private void integerInputMaxLength_Validated(object sender, EventArgs e)

        {
            if (currentDataField != null)

            {
                // Supplies the upper bound that customValidatorDefaultData_ValidateValue checks
                // the default data against.
                currentDataField.MaxLength = integerInputMaxLength.Value;
            }
        }


        private void integerInputFieldNo_Validated(object sender, EventArgs e)
        {
            if (currentDataField != null)
            {
                // Stores the number that CheckForUniqueFieldNo examines when OK is pressed.
                currentDataField.FieldNo = integerInputFieldNo.Value;
            }
        }

        private void textBoxDefaultData_Validated(object sender, EventArgs e)

        {
            if (currentDataField != null)

            {
                currentDataField.DefaultData = textBoxDefaultData.Text;
            }
        }

        private void cboMussfeld_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (currentDataField != null)
            {
                // Index 0 (yes) maps to true. Index 1 maps to false.
                currentDataField.Required = cboMussfeld.SelectedIndex == 0;
            }
        }

        #endregion

        private void cboSFZoom_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (currentDataField != null)

            {
                // A cleared selection (-1) has no Zoom to read, so the stored ZoomId is kept.
                if (cboSFZoom.SelectedIndex > -1)
                {
                    currentDataField.ZoomId = (cboSFZoom.SelectedItem as Zoom).Id;
                }
            }
        }

        private void cboSystemvariable_SelectedIndexChanged(object sender, EventArgs e)

        {
            if (currentDataField != null)
            {
                // Stores the box position directly, matching the index order built in
                // InitControls.
                currentDataField.SystemVariable = cboSystemvariable.SelectedIndex;
                // Recomputed after SystemVariable is updated, so the helper receives the field
                // with its new value. This flag decides whether the default-data validator checks
                // for invalid file-name characters.
                currentDataField.UseToGenerateFileName = DataEntry.CanUseToGenerateFileName(currentDataField);
            }
        }

        private void cboAutoEingabe_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (currentDataField != null)
            {
                // Index 0 (yes) turns auto-completion on. Any other index turns it off.
                currentDataField.AutoComplete = (cboAutoEingabe.SelectedIndex == 0);
            }
        }
    }
}
