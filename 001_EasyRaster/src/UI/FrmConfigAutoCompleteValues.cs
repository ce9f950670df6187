/*
 * Edits the auto-complete values of one data field. The constructor fills the list box with
 * Clone() results of the caller's entries, and Add and Remove change only the list box. The OK
 * handler then empties the caller's list and refills it from the list box, so Cancel or Escape
 * skips it and the list keeps its entries.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using EasyRaster.WF;
using EasyRaster.Properties;

namespace EasyRaster.UI
{
    /// <summary>
    /// Edits the auto-complete values of one data field. The list is changed in place only when
    /// OK is pressed.
    /// </summary>
    public class FrmConfigAutoCompleteValues : Form
    {
        private readonly List<AutoCompleteValue> values;
        private readonly Guid dataFieldId;

        private PanelEx panelEx1;
        private ListBox listBoxValues;
        private TextBoxX textBoxValue;
        private ButtonX buttonAdd;
        private ButtonX buttonRemove;
        private ButtonX buttonOK;
        private ButtonX buttonCancel;

        public FrmConfigAutoCompleteValues(List<AutoCompleteValue> values, Guid dataFieldId)
        {
            InitializeComponent();
            Icon = Resources.easyRasterIcon32x32;
            this.values = values;
            this.dataFieldId = dataFieldId;
            listBoxValues.DisplayMember = "Value";
            foreach (AutoCompleteValue value in values)
                listBoxValues.Items.Add(value.Clone());
        }

        private void buttonAdd_Click(object sender, EventArgs e)
        {
            // Empty or whitespace-only text is rejected with a message. The same text can still be
            // added twice.
            if (String.IsNullOrWhiteSpace(textBoxValue.Text))
            {
                MessageBoxes.ShowExclamation(this, "Sie müssen einen Wert angeben", Text);
                return;
            }
            // New entries carry this form's data field id, so they belong to the field being
            // edited.
            AutoCompleteValue value = new AutoCompleteValue(dataFieldId);
            value.Value = textBoxValue.Text;
            listBoxValues.Items.Add(value);
            textBoxValue.Text = String.Empty;
        }

        private void buttonRemove_Click(object sender, EventArgs e)
        {
            // SelectedIndex is -1 when nothing is selected, and then the click does nothing.
            if (listBoxValues.SelectedIndex > -1)
                listBoxValues.Items.RemoveAt(listBoxValues.SelectedIndex);
        }

        private void buttonOK_Click(object sender, EventArgs e)
        {
            // The caller's list object is kept and refilled in list box order, so anything holding
            // that list sees the edited values.
            values.Clear();
            foreach (AutoCompleteValue value in listBoxValues.Items)
                values.Add(value);
        }

        private void InitializeComponent()
        {
            panelEx1 = new PanelEx();
            listBoxValues = new ListBox();
            textBoxValue = new TextBoxX();
            buttonAdd = new ButtonX();
            buttonRemove = new ButtonX();
            buttonOK = new ButtonX();
            buttonCancel = new ButtonX();
            panelEx1.SuspendLayout();
            SuspendLayout();

            // panelEx1
            panelEx1.CanvasColor = SystemColors.Control;
            panelEx1.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            panelEx1.Controls.Add(textBoxValue);
            panelEx1.Controls.Add(buttonAdd);
            panelEx1.Controls.Add(listBoxValues);
            panelEx1.Controls.Add(buttonRemove);
            panelEx1.Controls.Add(buttonOK);
            panelEx1.Controls.Add(buttonCancel);
            panelEx1.Dock = DockStyle.Fill;
            panelEx1.Name = "panelEx1";

            // textBoxValue
            textBoxValue.Location = new Point(12, 12);
            textBoxValue.Name = "textBoxValue";
            textBoxValue.Size = new Size(200, 20);
            textBoxValue.TabIndex = 0;

            // buttonAdd
            buttonAdd.ColorTable = eButtonColor.OrangeWithBackground;
            buttonAdd.Location = new Point(218, 12);
            buttonAdd.Name = "buttonAdd";
            buttonAdd.Size = new Size(90, 22);
            buttonAdd.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonAdd.TabIndex = 1;
            buttonAdd.Text = "&Hinzufügen";
            buttonAdd.Click += new EventHandler(buttonAdd_Click);

            // listBoxValues
            listBoxValues.Location = new Point(12, 40);
            listBoxValues.Name = "listBoxValues";
            listBoxValues.Size = new Size(200, 160);
            listBoxValues.TabIndex = 2;

            // buttonRemove
            buttonRemove.ColorTable = eButtonColor.OrangeWithBackground;
            buttonRemove.Location = new Point(218, 40);
            buttonRemove.Name = "buttonRemove";
            buttonRemove.Size = new Size(90, 22);
            buttonRemove.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonRemove.TabIndex = 3;
            buttonRemove.Text = "&Entfernen";
            buttonRemove.Click += new EventHandler(buttonRemove_Click);

            // buttonOK
            buttonOK.ColorTable = eButtonColor.OrangeWithBackground;
            buttonOK.DialogResult = DialogResult.OK;
            buttonOK.Location = new Point(228, 210);
            buttonOK.Name = "buttonOK";
            buttonOK.Size = new Size(80, 22);
            buttonOK.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonOK.TabIndex = 4;
            buttonOK.Text = "&OK";
            buttonOK.Click += new EventHandler(buttonOK_Click);

            // buttonCancel
            buttonCancel.ColorTable = eButtonColor.OrangeWithBackground;
            buttonCancel.DialogResult = DialogResult.Cancel;
            buttonCancel.Location = new Point(142, 210);
            buttonCancel.Name = "buttonCancel";
            buttonCancel.Size = new Size(80, 22);
            buttonCancel.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonCancel.TabIndex = 5;
            buttonCancel.Text = "&Abbrechen";

            // FrmConfigAutoCompleteValues
            CancelButton = buttonCancel;
            ClientSize = new Size(320, 244);
            Controls.Add(panelEx1);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmConfigAutoCompleteValues";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Automatische Eingabe";
            panelEx1.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
