/*
 * Edits a Deskew work step in a modal dialog. The constructor fills both pick-point lists and
 * copies the step's settings into the controls. On OK the angle text is checked, and only if it
 * passes are the controls written back into the same Deskew object. The CheckedChanged handlers
 * keep automatic deskewing and the two-point mode mutually exclusive, enabling only the inputs of
 * the active mode.
 */
using System;
using System.Windows.Forms;
using EasyRaster.Properties;
using EasyRaster.WF;


namespace EasyRaster.UI
{
	public partial class FrmConfigDeskew : Form
	{
		/// <summary>
		/// The step is edited in place, and WorkStep returns the same instance that was passed to
		/// the constructor.
		/// </summary>
		readonly Deskew workStep;
		public Deskew WorkStep { get { return workStep; } }


		public FrmConfigDeskew(Deskew workStep)
		{
			InitializeComponent();
			Icon = Resources.easyRasterIcon32x32;
			this.workStep = workStep;
			// The lists must be filled before TransferDataToGUI, because FindItemIndex looks up
			// the stored pick points among their items.
			this.InitControls();
			this.TransferDataToGUI();
		}


		void InitControls()
		{
			UIHelper.FillListControlPickPoints(this.comboBoxPickPoint1);
			UIHelper.FillListControlPickPoints(this.comboBoxPickPoint2);
		}


		void TransferDataToGUI()
		{
			this.checkBoxAutoDeskew.Checked = workStep.AutoDeskew;
			this.radioButtonEstimateAngle.Checked = workStep.EstimateAngle;
			// Setting the radio buttons raises their CheckedChanged handlers, which set
			// textBoxAngle.Enabled.
			this.radioButtonAngle.Checked = !workStep.EstimateAngle;
			this.textBoxAngle.Text = workStep.Angle.ToString();
			this.checkBoxUsePickPoints.Checked = workStep.UsePickPoints;
			this.comboBoxPickPoint1.SelectedIndex = UIHelper.FindItemIndex(this.comboBoxPickPoint1, workStep.PickPoint1);
			this.comboBoxPickPoint2.SelectedIndex = UIHelper.FindItemIndex(this.comboBoxPickPoint2, workStep.PickPoint2);
		}


		void TransferDataFromGUI()
		{
			workStep.AutoDeskew = this.checkBoxAutoDeskew.Checked;
			workStep.EstimateAngle = this.radioButtonEstimateAngle.Checked;
			// Parse receives the same text that TryParse already accepted in ValidateAngle, since
			// buttonOK_Click calls this method only after validation.
			workStep.Angle = Single.Parse(this.textBoxAngle.Text);
			workStep.UsePickPoints = checkBoxUsePickPoints.Checked;
			workStep.PickPoint1 = (PickPoint) this.comboBoxPickPoint1.SelectedValue;
			workStep.PickPoint2 = (PickPoint) this.comboBoxPickPoint2.SelectedValue;
		}


		bool ValidateAngle()
		{
			if(String.IsNullOrWhiteSpace(this.textBoxAngle.Text))	// No angle value entered?
			{
				MessageBoxes.ShowExclamation(this, "Sie müssen einen Drehwinkel angeben", Text);
				return false;
			}


			Single angle;
			// Valid angle value entered?
			if(!Single.TryParse(this.textBoxAngle.Text, out angle))
			{
				MessageBoxes.ShowExclamation(this, "Der angegebene Drehwinkel ist keine gültige Zahl", Text);
				return false;
			}


			// Valid range entered?
			if(angle < 0 || angle > 360)
			{
				MessageBoxes.ShowExclamation(this, "Der Drehwinkel darf nur Werte von 0° bis 360° annehmen", Text);
				return false;
			}

			return true;
		}


		bool ValidateDataOnGUI()
		{
			// The angle is checked even when estimating or using pick points, so invalid text in a
			// disabled box still blocks OK.
			if(!ValidateAngle())
				return false;

			return true;
		}


		#region EventHandler
		void buttonOK_Click(object sender, EventArgs e)
		{
			if(this.ValidateDataOnGUI())
				this.TransferDataFromGUI();
			else
				DialogResult = DialogResult.None;
		}


		void checkBoxAutoDeskew_CheckedChanged(object sender, EventArgs e)
		{
			Boolean isChecked = checkBoxAutoDeskew.Checked;

			this.radioButtonEstimateAngle.Enabled = isChecked;
			this.radioButtonAngle.Enabled = isChecked;
			// For example, with auto mode on and "estimate" selected, the text box stays disabled.
			this.textBoxAngle.Enabled = (isChecked && radioButtonAngle.Checked);

			if(isChecked)
			{
				// Unchecking the other mode runs its handler with false, which does not enter its
				// branch, so the two handlers do not loop.
				this.checkBoxUsePickPoints.Checked = false;
				this.comboBoxPickPoint1.Enabled = false;
				this.comboBoxPickPoint2.Enabled = false;
				this.labelPickPoint1.Enabled = false;
				this.labelPickPoint2.Enabled = false;
			}
		}


		private void checkBoxUsePickPoints_CheckedChanged(object sender, EventArgs e)
		{
			Boolean isChecked = checkBoxUsePickPoints.Checked;

			this.comboBoxPickPoint1.Enabled = isChecked;
			this.comboBoxPickPoint2.Enabled = isChecked;
			this.labelPickPoint1.Enabled = isChecked;
			this.labelPickPoint2.Enabled = isChecked;

			if(isChecked)
			{
				this.checkBoxAutoDeskew.Checked = false;
				this.radioButtonEstimateAngle.Enabled = false;
				this.radioButtonAngle.Enabled = false;
				this.textBoxAngle.Enabled = false;
			}
		}


		void radioButtonAngle_CheckedChanged(object sender, EventArgs e)
		{
			this.textBoxAngle.Enabled = radioButtonAngle.Checked;
		}


		void radioButtonEstimateAngle_CheckedChanged(object sender, EventArgs e)
		{
			this.textBoxAngle.Enabled = !radioButtonEstimateAngle.Checked;
		}


		void buttonConfigZoom_Click(object sender, EventArgs e)
		{
			try
			{
				// Errors from creating or showing the zoom dialog are reported in a message box
				// rather than propagated.
				using(FrmConfigGlobalZoom frmConfigGlobalZoom = new FrmConfigGlobalZoom())
				{ frmConfigGlobalZoom.ShowDialog(); }
			}
			catch(Exception ex)
			{
				MessageBoxes.ShowError(this, "Fehler beim Konfigurieren der Zoom-Einstellungen:\n" + ex.Message, Text);
			}
		}
		#endregion
	}
}
