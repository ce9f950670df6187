/*
 * Handles the main image window's ribbon and status bar. Public Edit methods check a matching Can
 * guard, set up the image control (an interactive mode, a crop size or a direct operation), update
 * the status bar, and turn any exception into an error box while returning false. The ribbon click
 * handlers pass straight through to these methods or open option dialogs. The scale combo boxes
 * share the suppressComboBoxItemScaleEvents flag, so code that sets them does not re-run their
 * handlers; canChangeZoom does the same job between the image control's zoom callback and the zoom
 * slider. The helpers at the end manage the cursor, enablement, focus and the status fields.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

using DevComponents.DotNetBar;

using MideNo;

using EasyRaster.WF;

namespace EasyRaster
{
	public partial class FrmEasyRaster : Form
	{
		#region Methoden

		/// <summary>
		/// Looks up the configured paper format by id and, if one is found, puts the image control
		/// into frame-cropping mode with that size; only then does it return true. This does not
		/// crop; it only sets up the interactive frame. An unknown id or an exception shows an
		/// error box and returns false, while a false guard returns false with no message.
		/// </summary>
		public bool EditCropImageMM(int paperFormatId)
		{
			bool result = false;

			try
			{
				if (CanEditCropImageMM())
				{
					PaperFormat paperFormat = paperFormats.FindPaperFormat(paperFormatId);
					if (paperFormat != null)
					{
						imageControl.ClipSizeMM = paperFormat;
						imageControl.InteractiveMode = MideNo.InteractiveMode.CropFrame;
						SetStatusLabel(FrmEasyRaster.StatusField.InteractiveMode, "Beschneiden mit Rahmen");

						result = true;
					}
					else
					{
						EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim Beschneiden mit Rahmen:\n" +
							"Ein Papier-Format mit dieser ID ist nicht definiert: " +
							paperFormatId.ToString(), this.Text);
					}
				}
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim Beschneiden mit Rahmen:\n" +
					ex.Message, this.Text);
			}

			return result;
		}

		/// <summary>
		/// Follows the same flow as EditCropImageMM, but the DIN format is passed in directly, so
		/// there is no lookup that can fail. The value goes to ClipSizeDIN instead of ClipSizeMM.
		/// </summary>
		public bool EditCropImageDIN(DinFormat dinFormat)
		{
			bool result = false;

			try
			{
				if (CanEditCropImageDIN())
				{
					imageControl.ClipSizeDIN = dinFormat;
					imageControl.InteractiveMode = MideNo.InteractiveMode.CropFrame;
					SetStatusLabel(FrmEasyRaster.StatusField.InteractiveMode, "Beschneiden nach DIN");

					result = true;
				}
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim Beschneiden nach DIN:\n" +
					ex.Message, this.Text);
			}

			return result;
		}

		/// <summary>
		/// Asks the image control to estimate a DIN format from the current image and sets up the
		/// crop frame with it; the user still confirms the frame interactively.
		/// </summary>
		public bool EditCropImageAutoDIN()
		{
			bool result = false;

			try
			{
				if (CanEditCropImageAutoDIN())
				{
					imageControl.ClipSizeDIN = imageControl.EstimateDinFormat();
					imageControl.InteractiveMode = MideNo.InteractiveMode.CropFrame;
					SetStatusLabel(FrmEasyRaster.StatusField.InteractiveMode, "Beschneiden nach DIN");

					result = true;
				}
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim automatischen Beschneiden nach DIN:\n" +
					ex.Message, this.Text);
			}

			return result;
		}

		/// <summary>
		/// Estimates the nearest configured paper format from an array snapshot of paperFormats and
		/// sets up the crop frame with it, the millimetre counterpart of EditCropImageAutoDIN.
		/// </summary>
		public bool EditCropImageAutoMM()
		{
			bool result = false;

			try
			{
				if (CanEditCropImageAutoMM())
				{
					imageControl.ClipSizeMM = imageControl.EstimatePaperFormat(paperFormats.ToArray());
					imageControl.InteractiveMode = MideNo.InteractiveMode.CropFrame;
					SetStatusLabel(FrmEasyRaster.StatusField.InteractiveMode, "Beschneiden mit Rahmen");

					result = true;
				}
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim automatischen Beschneiden mit Rahmen:\n" +
					ex.Message, this.Text);
			}

			return result;
		}

		/// <summary>
		/// Crops straight away between the rectangles of two zoom settings, without an interactive
		/// frame. Both zoom settings must be non-null; otherwise an error box appears and false is
		/// returned.
		/// </summary>
		public bool EditCropImage(Zoom zoom1, Zoom zoom2)
		{
			bool result = false;

			try
			{
				if (CanEditCropImage())
				{
					if (zoom1 != null && zoom2 != null)
					{
						// Set before the crop call, so autoZoomReset is already true while the
						// image control processes the crop.
						autoZoomReset = true;
						imageControl.CropFree(zoom1.ToMRectangle(), zoom2.ToMRectangle());

						SetStatusLabel(FrmEasyRaster.StatusField.InteractiveMode, "Beschneiden");

						result = true;
					}
					else
					{
						EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim Beschneiden:\n" +
							"Die Zoom-Einstellungen sind ungültig", this.Text);
					}
				}
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim Beschneiden:\n" +
					ex.Message, this.Text);
			}

			return result;
		}

		/// <summary>
		/// Deskewing, like despeckling, dot removal and inversion below, only needs a loaded image.
		/// </summary>
		public bool CanEditDeskewImage()
		{
			return hasImage;
		}

		/// <summary>
		/// Switches to the manual rotate mode; the angle then comes from the user's interaction
		/// with the image control.
		/// </summary>
		public bool EditDeskewImage()
		{
			bool result = false;

			try
			{
				if (CanEditDeskewImage())
				{
					imageControl.InteractiveMode = MideNo.InteractiveMode.Rotate;
					SetStatusLabel(FrmEasyRaster.StatusField.InteractiveMode, "Ausrichten");

					result = true;
				}
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim Ausrichten:\n" +
					ex.Message, this.Text);
			}

			return result;
		}

		/// <summary>
		/// Deskews at once through the image control and leaves the interactive mode and status bar
		/// unchanged.
		/// </summary>
		public bool EditDeskewImageAuto()
		{
			bool result = false;

			try
			{
				if (CanEditDeskewImage())
				{
					imageControl.Deskew();

					result = true;
				}
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim automatischen Ausrichten:\n" +
					ex.Message, this.Text);
			}

			return result;
		}

		/// <summary>
		/// Deskews using two zoom rectangles, with the same null check and autoZoomReset handling
		/// as EditCropImage(Zoom, Zoom).
		/// </summary>
		public bool EditDeskewImage(Zoom zoom1, Zoom zoom2)
		{
			bool result = false;

			try
			{
				if (CanEditDeskewImage())
				{
					if (zoom1 != null && zoom2 != null)
					{
						autoZoomReset = true;
						imageControl.Deskew(zoom1.ToMRectangle(), zoom2.ToMRectangle());

						SetStatusLabel(FrmEasyRaster.StatusField.InteractiveMode, "Ausrichten");

						result = true;
					}
					else
					{
						EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim Ausrichten:\n" +
							"Die Zoom-Einstellungen sind ungültig", this.Text);
					}
				}
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim Ausrichten:\n" +
					ex.Message, this.Text);
			}

			return result;
		}

		/// <summary>
		/// Returns the estimate directly, with no hasImage check and no error box of its own, so
		/// any exception reaches the caller.
		/// </summary>
		public PaperFormat EstimatePaperFormat()
		{
			return imageControl.EstimatePaperFormat(paperFormats.ToArray());
		}

		public bool CanEditDespeckleImage()
		{
			return hasImage;
		}

		public bool CanEditDotRemoveImage()
		{
			return hasImage;
		}

		public bool CanEditInvertImage()
		{
			return hasImage;
		}

		/// <summary>
		/// Runs the image control's general despeckle; removing dots of a given size is done by
		/// EditDotRemoveImage.
		/// </summary>
		public bool EditDespeckleImage()
		{
			bool result = false;

			try
			{
				if (CanEditDespeckleImage())
				{
					imageControl.Despeckle();

					result = true;
				}
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim Bereinigen des Bildes:\n" +
					ex.Message, this.Text);
			}

			return result;
		}

		/// <summary>
		/// Removes dots whose width and height lie between the given minimum and maximum, as passed
		/// to the image control. The ribbon presets below call it with 1x1 as the minimum and 2x2,
		/// 3x3 or 4x4 as the maximum.
		/// </summary>
		public bool EditDotRemoveImage(int minDotWidth, int minDotHeight, int maxDotWidth, int maxDotHeight)
		{
			bool result = false;

			try
			{
				if (CanEditDotRemoveImage())
				{
					imageControl.DotRemove(minDotWidth, minDotHeight, maxDotWidth, maxDotHeight);

					result = true;
				}
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim Bereinigen des Bildes:\n" +
					ex.Message, this.Text);
			}

			return result;
		}

		/// <summary>
		/// Inverts the image's colours through the image control, with the usual guard and error
		/// box.
		/// </summary>
		public bool EditInvertImage()
		{
			bool result = false;

			try
			{
				if (CanEditInvertImage())
				{
					imageControl.Invert();

					result = true;
				}
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim farblichen Invertieren des Bildes:\n" +
					ex.Message, this.Text);
			}

			return result;
		}

		#endregion

		#region Event-Handler für Ribbon-Registerkarte "Datei"

		private void buttonItemFileOpen_Click(object sender, EventArgs e)
		{
			FileLoadImage();
		}

		private void buttonItemFileSave_Click(object sender, EventArgs e)
		{
			FileSaveImage();
		}

		/// <summary>
		/// Re-enables the options entry each time the drop-down opens.
		/// </summary>
		private void buttonItemFileOpen_PopupOpen(object sender, PopupOpenEventArgs e)
		{
			buttonItemFileLoadOptions.Enabled = true;
		}

		private void buttonItemFileSave_PopupOpen(object sender, PopupOpenEventArgs e)
		{
			buttonItemFileSaveOptions.Enabled = true;
		}

		/// <summary>
		/// Copies the four load settings into the dialog, and copies them back only when the dialog
		/// closes with OK, so Cancel leaves loadOptions unchanged.
		/// </summary>
		private void buttonItemFileLoadOptions_Click(object sender, EventArgs e)
		{
			using (EasyRaster.UI.FrmImageFileLoadOptions form = new EasyRaster.UI.FrmImageFileLoadOptions())
			{
				form.MaxPages = loadOptions.MaxPages;
				form.UseMaxPages = loadOptions.UseMaxPages;
				form.RasterizeResolutionDocument = loadOptions.RasterizeResolutionDocument;
				form.RasterizeResolutionVector = loadOptions.RasterizeResolutionVector;

				if (form.ShowDialog() == DialogResult.OK)
				{
					loadOptions.MaxPages = form.MaxPages;
					loadOptions.UseMaxPages = form.UseMaxPages;
					loadOptions.RasterizeResolutionDocument = form.RasterizeResolutionDocument;
					loadOptions.RasterizeResolutionVector = form.RasterizeResolutionVector;
				}
			}
		}

		/// <summary>
		/// Same copy-in, copy-back-on-OK pattern, applied to the save quality only.
		/// </summary>
		private void buttonItemFileSaveOptions_Click(object sender, EventArgs e)
		{
			using (EasyRaster.UI.FrmImageFileSaveOptions form = new EasyRaster.UI.FrmImageFileSaveOptions())
			{
				form.Quality = saveOptions.Quality;
			
				if (form.ShowDialog() == DialogResult.OK)
				{
					saveOptions.Quality = form.Quality;
				}
			}
		}

		private void buttonItemFilePrint_Click(object sender, EventArgs e)
		{
            EasyRaster.UI.MessageBoxes.ShowExclamation(this, "Die Funktion [Drucken] steht derzeit noch nicht zur Verfügung", this.Text);
		}

		private void buttonItemFileClose_Click(object sender, EventArgs e)
		{
			FileCloseImage();
		}

		#endregion

		#region Event-Handler für Ribbon-Registerkarte "Start"

		/// <summary>
		/// Rotate and flip buttons pass fixed enum values to EditRotateImage and EditFlipImage.
		/// </summary>
		private void buttonItemRotate90_Click(object sender, EventArgs e)
		{
			EditRotateImage(RotateType.Rotate90);
		}

		private void buttonItemRotate180_Click(object sender, EventArgs e)
		{
			EditRotateImage(RotateType.Rotate180);
		}

		private void buttonItemRotate270_Click(object sender, EventArgs e)
		{
			EditRotateImage(RotateType.Rotate270);
		}

		private void buttonItemFlipHorizontal_Click(object sender, EventArgs e)
		{
			EditFlipImage(FlipType.Horizontal);
		}

		private void buttonItemFlipVertical_Click(object sender, EventArgs e)
		{
			EditFlipImage(FlipType.Vertical);
		}

		/// <summary>
		/// Brings the three scale combo boxes in line with the current image.
		/// suppressComboBoxItemScaleEvents stays raised for the whole method, so setting
		/// SelectedItem here does not run the SelectedIndexChanged handlers, which would resize or
		/// resample the image. Without an image all three boxes are disabled and cleared; with one,
		/// DIN and DPI are reselected from ImageInfo and the factor box keeps its current
		/// selection.
		/// </summary>
		private void UpdateRasterizeComboBoxes()
		{
			suppressComboBoxItemScaleEvents = true;

			if (hasImage)
			{
				comboBoxItemScaleImageDPI.Enabled = true;
				comboBoxItemScaleImageDIN.Enabled = true;
				comboBoxItemScaleImageFactor.Enabled = true;

				// Read once so that the DIN and DPI updates both use the same info.
				ImageInfo imageInfo = ImageInfo;

				UpdateComboBoxScaleImageDIN(imageInfo);
				UpdateComboBoxScaleImageDPI(imageInfo);
			}
			else
			{
				comboBoxItemScaleImageDPI.Enabled = false;
				comboBoxItemScaleImageDIN.Enabled = false;
				comboBoxItemScaleImageFactor.Enabled = false;

				comboBoxItemScaleImageDIN.SelectedItem = null;
				comboBoxItemScaleImageDPI.SelectedItem = null;
				comboBoxItemScaleImageFactor.SelectedItem = null;
			}

			suppressComboBoxItemScaleEvents = false;
		}

		private void UpdateComboBoxScaleImageDIN(ImageInfo imageInfo)
		{
			comboBoxItemScaleImageDIN.SelectedItem = EnumHelper.DinFormatToString(imageInfo.DinFormat);
		}

		private void UpdateComboBoxScaleImageDPI(ImageInfo imageInfo)
		{
			UpdateComboBoxScaleImageDPI((int)imageInfo.ResolutionX);
		}

		/// <summary>
		/// Selects the given DPI, first adding it to the list if it is not there. For example, 150
		/// with the list {72, 300} is appended and then selected. Because the selection is set with
		/// the events not suppressed, a change can run SelectedIndexChanged.
		/// </summary>
		private void UpdateComboBoxScaleImageDPI(int dpiNew)
		{
			bool alreadyInList = false;

			for (int i = 0; i < comboBoxItemScaleImageDPI.Items.Count; i++)
			{
				// The cast requires every item in this list to be an int, and the values added
				// here are ints.
				int dpiItem = (int)comboBoxItemScaleImageDPI.Items[i];

				if (dpiItem == dpiNew)
				{
					alreadyInList = true;
					break;
				}
			}

			if (!alreadyInList)
			{
				comboBoxItemScaleImageDPI.Items.Add(dpiNew);
			}

			comboBoxItemScaleImageDPI.SelectedItem = dpiNew;
		}

		/// <summary>
		/// Uses the same add-then-select logic for the factor list, comparing floats for exact
		/// equality. So 1.5f matches a stored 1.5f but not a value that differs in its last bit.
		/// </summary>
		private void UpdateComboBoxScaleImageFactor(float factorNew)
		{
			bool alreadyInList = false;

			for (int i = 0; i < comboBoxItemScaleImageFactor.Items.Count; i++)
			{
				float factorItem = (float)comboBoxItemScaleImageFactor.Items[i];

				if (factorItem == factorNew)
				{
					alreadyInList = true;
					break;
				}
			}

			if (!alreadyInList)
			{
				comboBoxItemScaleImageFactor.Items.Add(factorNew);
			}

			comboBoxItemScaleImageFactor.SelectedItem = factorNew;
		}

		/// <summary>
		/// Commits the typed DPI text. Empty or whitespace text clears the error, writes the
		/// image's current resolution back as text and returns false. Valid text is added and
		/// selected, which applies the resolution through SelectedIndexChanged when the selection
		/// changes. Invalid text leaves the error icon in place and returns false.
		/// </summary>
		private bool TryAcceptInputDPI()
		{
			bool result = false;

			if (String.IsNullOrWhiteSpace(comboBoxItemScaleImageDPI.Text))
			{
				errorProviderScaleDPI.Clear();

				// Suppressed so that restoring the text cannot set off the scale handlers.
				suppressComboBoxItemScaleEvents = true;
				comboBoxItemScaleImageDPI.Text = ((int)ImageInfo.ResolutionX).ToString();
				suppressComboBoxItemScaleEvents = false;
			}
			else if (ValidateInputDPI())
			{
				UpdateComboBoxScaleImageDPI(numericInputWrapperScaleDPI.ValueAsInt);

				result = true;
			}

			return result;
		}

		/// <summary>
		/// Factor counterpart of TryAcceptInputDPI, except that empty input just clears the text,
		/// because there is no current factor to restore.
		/// </summary>
		private bool TryAcceptInputFactor()
		{
			bool result = false;

			if (String.IsNullOrWhiteSpace(comboBoxItemScaleImageFactor.Text))
			{
				errorProviderScaleFactor.Clear();

				suppressComboBoxItemScaleEvents = true;
				comboBoxItemScaleImageFactor.Text = String.Empty;
				suppressComboBoxItemScaleEvents = false;
			}
			else if (ValidateInputFactor())
			{
				UpdateComboBoxScaleImageFactor(numericInputWrapperScaleFactor.ValueAsFloat);

				result = true;
			}

			return result;
		}

		/// <summary>
		/// Checks in two stages: the numeric wrapper must parse the text, and the value must lie
		/// within the Rasterize resolution limits, both inclusive. Each failure puts a message on
		/// the combo box through the error provider and returns false; success clears the error.
		/// </summary>
		private bool ValidateInputDPI()
		{
			if (!numericInputWrapperScaleDPI.Validate(false))
			{
				errorProviderScaleDPI.SetError(comboBoxItemScaleImageDPI.ComboBoxEx, "Der Wert für die Auflösung (DPI) ist keine gültige Zahl!");
				return false;
			}

			int res = numericInputWrapperScaleDPI.ValueAsInt;

			if (res < Rasterize.MinResolution || res > Rasterize.MaxResolution)
			{
				errorProviderScaleDPI.SetError(comboBoxItemScaleImageDPI.ComboBoxEx, "Die Auflösung (DPI) darf nur Werte zwischen " +
					Rasterize.MinResolution.ToString() + " und " + Rasterize.MaxResolution.ToString() + " annehmmen!");
				return false;
			}

			errorProviderScaleDPI.Clear();

			return true;
		}

		/// <summary>
		/// Same two-stage check for the factor against Rasterize.MinScaleFactor and MaxScaleFactor,
		/// both bounds inclusive.
		/// </summary>
		private bool ValidateInputFactor()
		{
			if (!numericInputWrapperScaleFactor.Validate(false))
			{
				errorProviderScaleFactor.SetError(comboBoxItemScaleImageFactor.ComboBoxEx, "Der Wert für den Skalierungsfaktor ist keine gültige Zahl!");
				return false;
			}

			float fac = numericInputWrapperScaleFactor.ValueAsFloat;

			if (fac < Rasterize.MinScaleFactor || fac > Rasterize.MaxScaleFactor)
			{
				errorProviderScaleFactor.SetError(comboBoxItemScaleImageFactor.ComboBoxEx, "Der Skalierungsfaktor darf nur Werte zwischen " +
					Rasterize.MinScaleFactor.ToString() + " und " + Rasterize.MaxScaleFactor.ToString() + " annehmmen!");
				return false;
			}

			errorProviderScaleFactor.Clear();

			return true;
		}

		/// <summary>
		/// Enter commits the typed DPI, and Handled stops further processing of the key.
		/// </summary>
		private void comboBoxItemScaleImageDPI_KeyUp(object sender, KeyEventArgs e)
		{
			if (suppressComboBoxItemScaleEvents)
			{
				return;
			}

			if (e.KeyCode == Keys.Return)
			{
				TryAcceptInputDPI();
				e.Handled = true;
			}
		}

		/// <summary>
		/// On leaving the box, typed text is committed only when no list item is selected, so a
		/// chosen item is not processed a second time.
		/// </summary>
		private void comboBoxItemScaleImageDPI_LostFocus(object sender, EventArgs e)
		{
			if (suppressComboBoxItemScaleEvents)
			{
				return;
			}

			if (comboBoxItemScaleImageDPI.SelectedItem == null)
			{
				TryAcceptInputDPI();
			}
		}

		/// <summary>
		/// A selected DPI is applied as both the horizontal and the vertical resolution; any error
		/// left over from earlier typed input is cleared first.
		/// </summary>
		private void comboBoxItemScaleImageDPI_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (suppressComboBoxItemScaleEvents)
			{
				return;
			}

			if (comboBoxItemScaleImageDPI.SelectedItem != null)
			{
				errorProviderScaleDPI.Clear();

				int res = (int)comboBoxItemScaleImageDPI.SelectedItem;
				EditSetImageResolution(res, res);
			}
		}

		/// <summary>
		/// Turns the displayed string back into a DinFormat and resizes the image to it;
		/// UpdateComboBoxScaleImageDIN produced that string with the matching EnumHelper
		/// conversion.
		/// </summary>
		private void comboBoxItemScaleImageDIN_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (suppressComboBoxItemScaleEvents)
			{
				return;
			}

			if(comboBoxItemScaleImageDIN.SelectedItem != null)
			{
				DinFormat dinFormat = EnumHelper.StringToDinFormat(comboBoxItemScaleImageDIN.SelectedItem.ToString());
				EditSetImageSize(dinFormat);
			}
		}

		/// <summary>
		/// Enter commits the typed factor, in the same way as the DPI box.
		/// </summary>
		private void comboBoxItemScaleImageFactor_KeyUp(object sender, KeyEventArgs e)
		{
			if (suppressComboBoxItemScaleEvents)
			{
				return;
			}

			if (e.KeyCode == Keys.Return)
			{
				TryAcceptInputFactor();
				e.Handled = true;
			}
		}

		/// <summary>
		/// Commits typed factor text on leaving the box, but only when no list item is selected.
		/// </summary>
		private void comboBoxItemScaleImageFactor_LostFocus(object sender, EventArgs e)
		{
			if (suppressComboBoxItemScaleEvents)
			{
				return;
			}

			if (comboBoxItemScaleImageFactor.SelectedItem == null)
			{
				TryAcceptInputFactor();
			}
		}

		/// <summary>
		/// Applies the selected factor by stretching the image, after clearing any old input error.
		/// </summary>
		private void comboBoxItemScaleImageFactor_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (suppressComboBoxItemScaleEvents)
			{
				return;
			}

			if (comboBoxItemScaleImageFactor.SelectedItem != null)
			{
				errorProviderScaleFactor.Clear();

				float factor = (float)comboBoxItemScaleImageFactor.SelectedItem;
				EditStretchImage(factor);
			}
		}

		#endregion

		#region Event-Handler für Ribbon-Registerkarte "Bearbeiten"

		private void buttonItemCrop_Click(object sender, EventArgs e)
		{
			EditCropImage();
		}

		private void buttonItemCropAuto_Click(object sender, EventArgs e)
		{
			EditCropImageAuto();
		}

		/// <summary>
		/// Crops to whichever DIN sub-item is checked, or DinA4 when none is.
		/// </summary>
		private void buttonItemCropDIN_Click(object sender, EventArgs e)
		{
			DinFormat dinFormat = GetSelectedDinFormat();
			EditCropImageDIN(dinFormat);
		}

		/// <summary>
		/// Each DIN sub-button holds its DinFormat in Tag. A click makes that button the only
		/// checked one, so the main DIN crop button reuses the format later, and then crops with
		/// it.
		/// </summary>
		private void buttonItemCropDINA_Click(object sender, EventArgs e)
		{
			ButtonItem buttonItem = sender as ButtonItem;
			DinFormat dinFormat = (DinFormat)buttonItem.Tag;

			SetSelectedDinFormat(dinFormat);

			EditCropImageDIN(dinFormat);
		}

		/// <summary>
		/// Returns the Tag of the first checked sub-item, or DinA4 if none is checked. Every
		/// sub-item must be a ButtonItem whose Tag is a DinFormat.
		/// </summary>
		private DinFormat GetSelectedDinFormat()
		{
			DinFormat result = DinFormat.DinA4;

			for (int i = 0; i < buttonItemCropDIN.SubItems.Count; i++)
			{
				ButtonItem buttonItem = buttonItemCropDIN.SubItems[i] as ButtonItem;

				if (buttonItem.Checked)
				{
					result = (DinFormat)buttonItem.Tag;
					break;
				}
			}

			return result;
		}

		/// <summary>
		/// Checks the sub-item whose Tag equals the format and unchecks all the others; if no Tag
		/// matches, every item ends up unchecked and GetSelectedDinFormat falls back to DinA4.
		/// </summary>
		private void SetSelectedDinFormat(DinFormat dinFormat)
		{
			for (int i = 0; i < buttonItemCropDIN.SubItems.Count; i++)
			{
				ButtonItem buttonItem = buttonItemCropDIN.SubItems[i] as ButtonItem;

				if (dinFormat == (DinFormat)buttonItem.Tag)
				{
					buttonItem.Checked = true;
				}
				else
				{
					buttonItem.Checked = false;
				}
			}
		}

		private void buttonItemZoomMinus_Click(object sender, EventArgs e)
		{
			DecrementZoom();
		}

		private void buttonItemZoomPlus_Click(object sender, EventArgs e)
		{
			IncrementZoom();
		}

		private void buttonItemZoomFull_Click(object sender, EventArgs e)
		{
			EditZoomReset();
		}

		/// <summary>
		/// Dot-removal presets: the minimum dot size is 1x1 and the maximum grows from 2x2 through
		/// 3x3 to 4x4.
		/// </summary>
		private void buttonItemDespeckle2x2_Click(object sender, EventArgs e)
		{
			EditDotRemoveImage(1, 1, 2, 2);
		}

		private void buttonItemDespeckle3x3_Click(object sender, EventArgs e)
		{
			EditDotRemoveImage(1, 1, 3, 3);
		}

		private void buttonItemDespeckle4x4_Click(object sender, EventArgs e)
		{
			EditDotRemoveImage(1, 1, 4, 4);
		}

		private void buttonItemDeskew_Click(object sender, EventArgs e)
		{
			EditDeskewImage();
		}

		private void buttonItemDeskewAuto_Click(object sender, EventArgs e)
		{
			EditDeskewImageAuto();
		}

		#endregion

		#region Event-Handler für Ribbon-Registerkarte "Optionen"

		/// <summary>
		/// The dialog's result is not used here; only exceptions are reported.
		/// </summary>
		private void buttonItemConfigGlobalZoom_Click(object sender, EventArgs e)
		{
			try
			{
				using (EasyRaster.UI.FrmConfigGlobalZoom form = new EasyRaster.UI.FrmConfigGlobalZoom())
				{
					form.ShowDialog();
				}
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim Konfigurieren der Zoom-Einstellungen:\n" +
					ex.Message, this.Text);
			}
		}

		/// <summary>
		/// The dialog receives the same paperFormats instance that EditCropImageMM and the estimate
		/// methods read.
		/// </summary>
		private void buttonItemConfigPaperFormats_Click(object sender, EventArgs e)
		{
			try
			{
				using (EasyRaster.UI.FrmConfigPaperFormats form = new EasyRaster.UI.FrmConfigPaperFormats(paperFormats))
				{
					form.ShowDialog();
				}
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim Konfigurieren der Papierformate:\n" +
					ex.Message, this.Text);
			}
		}

		/// <summary>
		/// Applies the chosen style to the style manager; SetTheme gets here by setting
		/// SelectedItem.
		/// </summary>
		private void comboBoxItemThemes_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (comboBoxItemThemes.SelectedItem != null)
			{
				eStyle style = (eStyle)comboBoxItemThemes.SelectedItem;
				styleManager1.ManagerStyle = style;
			}
		}

		/// <summary>
		/// Tints the style manager with the picked colour; SetThemeColor gets here by setting
		/// SelectedColor.
		/// </summary>
		private void colorPickerDropDownColors_SelectedColorChanged(object sender, EventArgs e)
		{
			styleManager1.ManagerColorTint = colorPickerDropDownColors.SelectedColor;
		}

		private void SetTheme(eStyle theme)
		{
			comboBoxItemThemes.SelectedItem = theme;
		}

		private void SetThemeColor(Color themeColor)
		{
			colorPickerDropDownColors.SelectedColor = themeColor;
		}

		#endregion

		#region Event-Handler für Ribbon-Registerkarte "Hilfe"

		/// <summary>
		/// Opens the help file next to the executable through the shell. A missing file or a
		/// missing handler for it shows up as an error box.
		/// </summary>
		private void buttonItemHelp_Click(object sender, EventArgs e)
		{
			try
			{
				System.Diagnostics.Process.Start(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "easyRasterHilfe.chm"));
			}
			catch (Exception ex)
			{
				EasyRaster.UI.MessageBoxes.ShowError(this, "Fehler beim Öffnen des Handbuches:\n" +
					ex.Message, this.Text);
			}
		}

		private void buttonItemInfo_Click(object sender, EventArgs e)
		{
			using (EasyRaster.UI.FrmAbout about = new EasyRaster.UI.FrmAbout())
			{
				about.ShowDialog();
			}
		}

		#endregion

		#region Event-Handler für Ribbon-Registerkarte "OCR"

		private void buttonItemOCR_Click(object sender, EventArgs e)
		{
		}

		#endregion

		#region Event-Handler für Bildsteuerelement

		/// <summary>
		/// Copies the zoom range, step and default from the image control, truncating the double
		/// values to int for the slider.
		/// </summary>
		private void InitZoomControls()
		{
			sliderItemZoom.Minimum = (int)imageControl.ZoomValueMin;
			sliderItemZoom.Maximum = (int)imageControl.ZoomValueMax;
			sliderItemZoom.Step = (int)imageControl.ZoomIncrement;
			sliderItemZoom.Value = (int)imageControl.ZoomValueDefault;
		}

		private void DecrementZoom()
		{
			imageControl.DecrementZoom();
		}

		private void IncrementZoom()
		{
			imageControl.IncrementZoom();
		}

		/// <summary>
		/// Called when the image control's zoom changes. canChangeZoom is lowered so the slider's
		/// ValueChanged does not write the value back. For example, a zoom of 137.6 sets the slider
		/// to 137 without zooming the image to 137.
		/// </summary>
		private void OnZoomChanged(double zoomValue)
		{
			canChangeZoom = false;
			sliderItemZoom.Value = (int)zoomValue;
			canChangeZoom = true;
		}

		#endregion

		#region Event-Handler für Controls der Statusleiste

		/// <summary>
		/// Always refreshes the percent text, but passes the value to the image control only when
		/// canChangeZoom is true, that is, when the slider was moved by the user.
		/// </summary>
		private void sliderItemZoom_ValueChanged(object sender, EventArgs e)
		{
			sliderItemZoom.Text = sliderItemZoom.Value.ToString() + " %";

			if (canChangeZoom)
			{
				imageControl.ZoomValue = (double)sliderItemZoom.Value;
			}
		}

		/// <summary>
		/// Die Felder der Statusleiste, siehe GetStatusLabel.
		/// </summary>
		internal enum StatusField { InteractiveMode, WorkingMode, WorkflowStatus }

		/// <summary>
		/// Clears all four labels, including statusLabelItem4, which no StatusField maps to.
		/// </summary>
		private void ClearStatusLabels()
		{
			statusLabelItem1.Text = String.Empty;
			statusLabelItem2.Text = String.Empty;
			statusLabelItem3.Text = String.Empty;
			statusLabelItem4.Text = String.Empty;
		}

		/// <summary>
		/// Maps each StatusField to its label; any other value gives null.
		/// </summary>
		private LabelItem GetStatusLabel(StatusField statusField)
		{
			switch (statusField)
			{
				case StatusField.InteractiveMode:
					return statusLabelItem1;
				case StatusField.WorkingMode:
					return statusLabelItem2;
				case StatusField.WorkflowStatus:
					return statusLabelItem3;
				default:
					return null;
			}
		}

		private void SetStatusLabel(StatusField statusField, string text)
		{
			LabelItem statusLabel = GetStatusLabel(statusField);
			statusLabel.Text = text;
		}

		#endregion

		#region Allgemeine Hilfsmethoden

		/// <summary>
		/// Restores the cursor saved by the first SetCursor call and forgets it. If nothing is
		/// saved it does nothing, so extra calls are harmless.
		/// </summary>
		private void RestoreCursor()
		{
			if (prevCursor != null)
			{
				this.Cursor = prevCursor;
				prevCursor = null;

				imageControl.UseWaitCursor = false;
			}
		}

		/// <summary>
		/// Saves the original cursor only on the first call. Later calls change the cursor but keep
		/// that first saved one, so RestoreCursor goes back to the state before all of them.
		/// </summary>
		private void SetCursor(Cursor cursor)
		{
			if (prevCursor == null)
			{
				prevCursor = this.Cursor;
				this.Cursor = cursor;

				return;
			}

			this.Cursor = cursor;
		}

		/// <summary>
		/// Enables or disables the ribbon, the toolbar panel and the image control together.
		/// </summary>
		private void EnableGui(bool enable)
		{
			this.ribbonControl.Enabled = enable;
			this.panelToolbar.Enabled = enable;
			this.imageControl.Enabled = enable;
		}

		/// <summary>
		/// DoEvents processes the pending messages so the focus change takes effect at once.
		/// </summary>
		private void SetDefaultFocus()
		{
			imageControl.Focus();
			Application.DoEvents();
		}

		/// <summary>
		/// Zoom is the mode the window returns to after the Edit methods have switched to crop or
		/// rotate.
		/// </summary>
		private void SetDefaultInteractiveMode()
		{
			imageControl.InteractiveMode = MideNo.InteractiveMode.Zoom;
			SetStatusLabel(FrmEasyRaster.StatusField.InteractiveMode, "Zoom");
		}

		/// <summary>
		/// Maps a work step's TypeId to a one-character symbol string, with PreCrop and Crop
		/// sharing the same one. An unknown TypeId throws NotImplementedException and does not
		/// return an empty string.
		/// </summary>
		private static string GetButtonSymbol(IWorkStep workStep)
		{
			string result = string.Empty;

			switch (workStep.TypeId)
			{
				case WorkSteps.TypeIdFileSelection:
					result = "\uF07C";
					break;
				case WorkSteps.TypeIdRasterize:
					result = "\uF0CE";
					break;
				case WorkSteps.TypeIdRotate:
					result = "\uF01E";
					break;
				case WorkSteps.TypeIdDeskew:
					result = "\uF045";
					break;
				case WorkSteps.TypeIdDespeckle:
					result = "\uF00A";
					break;
				case WorkSteps.TypeIdFlip:
					result = "\uF07E";
					break;
				case WorkSteps.TypeIdPreCrop:
					result = "\uF0C4";
					break;
				case WorkSteps.TypeIdCrop:
					result = "\uF0C4";
					break;
				case WorkSteps.TypeIdDataEntry:
					result = "\uF022";
					break;
				case WorkSteps.TypeIdPrint:
					result = "\uF02F";
					break;
				case WorkSteps.TypeIdConfirm:
					result = "\uF00C";
					break;
				default:
					throw new NotImplementedException("FrmEasyRaster.GetButtonSymbol: Ein Arbeitsschritt dieses Typs ist nicht definiert: " + workStep.TypeId);
			}
			return result;
		}
		#endregion
	}
}
