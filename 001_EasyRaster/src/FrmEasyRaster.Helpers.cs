using System;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Printing;

using Leadtools;
using Leadtools.ImageProcessing;
using Leadtools.Codecs;
using Leadtools.WinForms;
using DevComponents.DotNetBar;

namespace EasyRaster
{
    public partial class FrmEasyRaster : Form
    {

        #region Hilfsmethoden
        /// <summary>
        /// Maps a workflow step to the toolbar icon shown for it. The icon is chosen by the step's
        /// TypeId and, for rotate, deskew and crop steps, by that step's own settings.
        /// </summary>
        private static System.Drawing.Image GetButtonImage(EasyRaster.WF.IWorkStep workStep)
        {
            // This stays null unless a branch below assigns an image, so callers must handle a
            // null result.
            System.Drawing.Image img = null;
            switch (workStep.TypeId)
            {
                case EasyRaster.WF.WorkSteps.TypeIdFileSelection:
                    img = EasyRaster.Properties.Resources.Load;
                    break;
                case EasyRaster.WF.WorkSteps.TypeIdRasterize:
                    img = EasyRaster.Properties.Resources.Rasterize;
                    break;
                case EasyRaster.WF.WorkSteps.TypeIdRotate:
                    // The TypeId determines the concrete step class, so this cast depends on the
                    // id and the object's actual type agreeing.
                    EasyRaster.WF.Rotate rotate = workStep as EasyRaster.WF.Rotate;
                    // When rotate settings are in use, the generic 90-degree icon is shown
                    // whatever RotateTypeAuto holds.
                    if (rotate.UseRotateSettings)
                    {
                        img = EasyRaster.Properties.Resources.Rotate90;
                    }
                    else
                    {
						// Only these three angles have icons, so any other RotateTypeAuto value
						// leaves img null.
						if (rotate.RotateTypeAuto == EasyRaster.WF.RotateType.Rotate90) { img = EasyRaster.Properties.Resources.Rotate90; }
                        if (rotate.RotateTypeAuto == EasyRaster.WF.RotateType.Rotate180) { img = EasyRaster.Properties.Resources.Rotate180; }
						if (rotate.RotateTypeAuto == EasyRaster.WF.RotateType.Rotate270) { img = EasyRaster.Properties.Resources.Rotate270; }
					}
                    break;
                case EasyRaster.WF.WorkSteps.TypeIdDeskew:
                    EasyRaster.WF.Deskew deskew = workStep as EasyRaster.WF.Deskew;
                    // Automatic deskew gets its own icon, and manual deskew falls back to the
                    // plain one.
                    if (deskew.AutoDeskew) 
                    {
						img = EasyRaster.Properties.Resources.DeskewAuto;
					}
                    else
                    {
						img = EasyRaster.Properties.Resources.Deskew;
					}
                    break;
                case EasyRaster.WF.WorkSteps.TypeIdDespeckle:
                    img = EasyRaster.Properties.Resources.Despeckle3x3;
                    break;
                case EasyRaster.WF.WorkSteps.TypeIdFlip:
                    img = EasyRaster.Properties.Resources.FlipH;
                    break;
                case EasyRaster.WF.WorkSteps.TypeIdPreCrop:
                    img = EasyRaster.Properties.Resources.Crop;
                    break;
                case EasyRaster.WF.WorkSteps.TypeIdCrop:
                    EasyRaster.WF.Crop crop = workStep as EasyRaster.WF.Crop;
                    // The three checks are independent, so the last one that is true wins. With
                    // UsePickPoints and UseFrame both set, CropFrame is returned; with none set,
                    // img stays null.
                    if (crop.UsePickPoints)
                    {
                        img = EasyRaster.Properties.Resources.Crop;
                    }
                    if (crop.UseAutoFrame)
                    {
                        img = EasyRaster.Properties.Resources.CropAuto;
                    }
                    if (crop.UseFrame)
                    {
                        img = EasyRaster.Properties.Resources.CropFrame;
                    }
                    break;
                case EasyRaster.WF.WorkSteps.TypeIdDataEntry:
                    img = EasyRaster.Properties.Resources.DataEntry;
                    break;
                case EasyRaster.WF.WorkSteps.TypeIdPrint:
                    img = EasyRaster.Properties.Resources.Print;
                    break;
                case EasyRaster.WF.WorkSteps.TypeIdConfirm:
                    img = EasyRaster.Properties.Resources.OK;
                    break;
                case EasyRaster.WF.WorkSteps.TypeIdRecognize:
                    img = EasyRaster.Properties.Resources.Workflow;
                    break;
                // An unknown TypeId raises an exception instead of yielding a missing icon, so
                // each new step type needs its own case here.
                default:
                    throw new NotImplementedException($"{nameof(FrmEasyRaster) }.{nameof(GetButtonImage) }: Ein Arbeitsschritt dieses Typs ist nicht definiert: {workStep.TypeId.ToString()}");
            }
            return img;
        }

        private void buttonItemOCR_Click_TEST(object sender, EventArgs e)
        {
        }
        #endregion

        /// <summary>
        /// Disposes the designer's component container only on explicit disposal, not on the
        /// finalizer path, then lets the base Form release its handle and child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
