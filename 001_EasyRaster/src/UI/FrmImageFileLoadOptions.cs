/*
 * A dialog for image-file load options: a page limit for multi-page files, and separate
 * rasterizing DPI values for PDF input and for PLT/PCL input. Callers set the properties before
 * showing the dialog and read them after it closes. Each property reads or writes its control
 * directly, so it reflects whatever the control holds. OK and Cancel close the dialog through the
 * DialogResult values set in InitializeComponent.
 */
using System;
using System.Windows.Forms;

namespace EasyRaster.UI
{
    public partial class FrmImageFileLoadOptions : Form
    {
        public FrmImageFileLoadOptions()
        {
            InitializeComponent();
            Icon=EasyRaster.Properties.Resources.easyRasterIcon32x32;
            // The page limit runs from 1 to 500 in steps of 1, since InitializeComponent sets no
            // range for this control.
            integerInputMaxPages.MinValue = 1;
            integerInputMaxPages.MaxValue = 500;
            integerInputMaxPages.Increment = 1;
            // These repeat the 100 to 600 range from InitializeComponent and add a step of 10.
            integerInputRasterizeResolutionDoc.MinValue = 100;
            integerInputRasterizeResolutionDoc.MaxValue = 600;
            integerInputRasterizeResolutionDoc.Increment = 10;
            integerInputRasterizeResolutionVec.MinValue = 100;
            integerInputRasterizeResolutionVec.MaxValue = 600;
            integerInputRasterizeResolutionVec.Increment = 10;
        }

        public bool UseMaxPages
        {
            get { return checkBoxMaxPages.Checked; }
            set
            {
                // Setting Checked raises CheckedChanged only if the value actually changes, and
                // that handler turns the page-count input on or off.
                checkBoxMaxPages.Checked = value;
            }
        }

        public int MaxPages
        {
            get { return integerInputMaxPages.Value; }
            set
            {
                integerInputMaxPages.Value = value;
            }
        }

        public int RasterizeResolutionDocument
        {
            get { return integerInputRasterizeResolutionDoc.Value; }
            set
            {
                integerInputRasterizeResolutionDoc.Value = value;
            }
        }

        public int RasterizeResolutionVector
        {
            get { return integerInputRasterizeResolutionVec.Value; }
            set
            {
                integerInputRasterizeResolutionVec.Value = value;
            }
        }

        private void checkBoxMaxPages_CheckedChanged(object sender, EventArgs e)
        {
            // The page-count input is editable only while the limit checkbox is ticked.
            integerInputMaxPages.Enabled = checkBoxMaxPages.Checked;
        }
    }
}
