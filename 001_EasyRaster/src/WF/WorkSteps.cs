/*
 * Defines three serializable image work steps that a workflow runs: one straightens the drawing,
 * one removes small specks and one crops it. Each step keeps its settings in fields, and Execute
 * reads them to pick a single edit call on the shared form FrmEasyRaster.Instance. The call's true
 * or false is turned into a WorkStepResult. Every step also carries a workflow Guid, its own Guid,
 * a display name and a position that must not be negative. Reset and Skip are empty in all three
 * steps, so repeating or skipping a step changes none of its settings.
 */
using System;

using Leadtools;
using Leadtools.Codecs;
using Leadtools.ImageProcessing;
using Leadtools.ImageProcessing.Color;


namespace EasyRaster.WF
{
    [Serializable]
    public class WorkStepBase
    {
        /// <summary>
        /// Maps a boolean edit outcome onto the two results: true gives Success and false gives
        /// Failed. Only Despeckle calls it; Deskew and Crop write the same if/else inline.
        /// </summary>
        protected static WorkStepResult ToWorkStepResult(bool result)
        {
            if (result)
            {
                return WorkStepResult.Success;
            }

            return WorkStepResult.Failed;
        }
    }

    [Serializable]
    public class Deskew : WorkStepBase, IWorkStep
    {
		/// <summary>
		/// The workflow Guid stays Guid.Empty until the Guid constructor or NewId sets it, while
		/// every new instance draws a fresh step Guid.
		/// </summary>
		private Guid workflowId = Guid.Empty;
		private Guid id = Guid.NewGuid();

		/// <summary>
		/// Default German display name, which StepName can replace.
		/// </summary>
		private string stepName = "Zeichnungen ausrichten";
        private int position;

        /// <summary>
        /// autoDeskew and usePickPoints start as opposites, and their setters keep them that way;
        /// estimateAngle and angle only matter in automatic mode.
        /// </summary>
        private bool autoDeskew = true;
        private bool estimateAngle = true;
        private float angle;
        private bool usePickPoints = false;
        /// <summary>
        /// pickPoint1 keeps its type's default value, while pickPoint2 starts at RightTop; both are
        /// only used when usePickPoints is set.
        /// </summary>
        private PickPoint pickPoint1;
        private PickPoint pickPoint2 = PickPoint.RightTop;

		#region IWorkStep Members

        public int TypeId
        {
            get
            {
                return WorkSteps.TypeIdDeskew;
            }
        }

        public string StepName
        {
            get
            {
                return stepName;
            }
            set
            {
                stepName = value;
            }
        }

        public int Position
        {
            get
            {
                return position;
            }
            set
            {
                // Zero is accepted; any negative position throws before the field is changed.
                if (value < 0)
                {
                    throw new ArgumentOutOfRangeException("Position", "Der Wert f\u00fcr die Position eines Arbeitsschrittes muss folgender Bedingung gen\u00fcgen: p \u2265 0");
                }

                position = value;
            }
        }

		public Guid WorkflowId
		{
			get
			{
				return workflowId;
			}
			set
			{
				workflowId = value;
			}
		}

		public Guid Id
		{
			get
			{
				return id;
			}
			set
			{
				id = value;
			}
		}
        #endregion

        public PickPoint PickPoint1
        {
            get
            {
                return pickPoint1;
            }
            set
            {
                pickPoint1 = value;
            }
        }

        public PickPoint PickPoint2
        {
            get
            {
                return pickPoint2;
            }
            set
            {
                pickPoint2 = value;
            }
        }

        public bool AutoDeskew
        {
            get
            {
                return autoDeskew;
            }
            set
            {
                autoDeskew = value;
                // Turning automatic deskew on switches pick points off, and the reverse.
                // UsePickPoints mirrors this, so exactly one mode is active after either setter
                // runs.
                usePickPoints = !autoDeskew;
            }
        }

        public bool EstimateAngle
        {
            get
            {
                return estimateAngle;
            }
            set
            {
                estimateAngle = value;
            }
        }

        public float Angle
        {
            get
            {
                return angle;
            }
            set
            {
                angle = value;
            }
        }

        public bool UsePickPoints
        {
            get
            {
                return usePickPoints;
            }
            set
            {
                usePickPoints = value;
                autoDeskew = !usePickPoints;
            }
        }

		#region Initialization

        public Deskew()
		{
		}

		public Deskew(Guid workflowId)
		{
			this.workflowId = workflowId;
		}

		/// <summary>
		/// Moves the step to newWorkflowId and replaces its Guid, leaving every setting as it is,
		/// so the same settings can exist under two identities.
		/// </summary>
		public void NewId(Guid newWorkflowId)
		{
			workflowId = newWorkflowId;
			id = Guid.NewGuid();
		}

		#endregion

		#region Action

        public bool ExecutesSynchronous
        {
            get
            {
                // True only in automatic mode without pick points; because the setters keep the
                // two flags opposite, this follows autoDeskew.
                return (!usePickPoints && autoDeskew);
            }
        }

        public WorkStepResult Execute()
        {
            FrmEasyRaster frm = FrmEasyRaster.Instance;

            // Pick-point mode is tested first, so it wins over the automatic settings. Each corner
            // becomes a zoom region, the active zoom for that region is looked up, and both zooms
            // are handed to EditDeskewImage.
            if (usePickPoints)
            {
                Zoom zoom1 = GlobalZoom.Instance.GetActiveZoom(pickPoint1.ToZoomRegion());
                Zoom zoom2 = GlobalZoom.Instance.GetActiveZoom(pickPoint2.ToZoomRegion());

                if (frm.EditDeskewImage(zoom1, zoom2))
                {
                    return WorkStepResult.Success;
                }
                else
                {
                    return WorkStepResult.Failed;
                }
            }

            if (autoDeskew)
            {
                // Angle estimation takes precedence, and the stored angle is ignored while
                // EstimateAngle is true.
                if (estimateAngle)
                {
                    if (frm.EditDeskewImageAuto())
                    {
                        return WorkStepResult.Success;
                    }
                    else
                    {
                        return WorkStepResult.Failed;
                    }
                }
                
                // Only a positive angle rotates the image. For example, Angle = 1.5 calls
                // EditRotateImage(1.5), while 0 or -1.5 skips the rotation and still returns
                // Success.
                if (angle > 0)
                {
                    if (frm.EditRotateImage(angle))
                    {
                        return WorkStepResult.Success;
                    }
                    else
                    {
                        return WorkStepResult.Failed;
                    }
                }

                return WorkStepResult.Success;
            }

            // Reached only when both mode flags are false, a state the two setters do not produce.
            return WorkStepResult.Failed;
        }

        public void Reset(bool toRepeat)
        {
        }

        public void Skip()
        {
        }

		#endregion

	}

    /// <summary>
    /// Beseitigt Punkte, die einen Schmutzfleck simulieren. Ein Schmutzfleck wird als eine Folge von schwarzen Punkten (Bits)
    /// in einer Zeichnung definiert, deren Breite und Höhe einzeln oder gemeinsam bestimmte Grenzen nicht überschreiten.
    /// </summary>
    [Serializable]
    public class Despeckle : WorkStepBase, IWorkStep
    {
		private Guid workflowId = Guid.Empty;
		private Guid id = Guid.NewGuid();

        private string stepName = "Bereinigen";
        private int position;

        /// <summary>
        /// A speck is at most 3 by 3 by default; the setters reject values below 1.
        /// </summary>
        private int maxDotWidth = 3;
        private int maxDotHeight = 3;

		#region IWorkStep Members

        public int TypeId
        {
            get
            {
                return WorkSteps.TypeIdDespeckle;
            }
        }

        public string StepName
        {
            get
            {
                return stepName;
            }
            set
            {
                stepName = value;
            }
        }

        public int Position
        {
            get
            {
                return position;
            }
            set
            {
                if (value < 0)
                {
                    throw new ArgumentOutOfRangeException("Position", "Der Wert f\u00fcr die Position eines Arbeitsschrittes muss folgender Bedingung gen\u00fcgen: p \u2265 0");
                }

                position = value;
            }
        }

		public Guid WorkflowId
		{
			get
			{
				return workflowId;
			}
			set
			{
				workflowId = value;
			}
		}

		public Guid Id
		{
			get
			{
				return id;
			}
			set
			{
				id = value;
			}
		}
        #endregion

        /// <summary>
        /// Die maximale Breite eines Schmutz-Flecks.
        /// </summary>
        public int MaxDotWidth
        {
            get
            {
                return maxDotWidth;
            }
            set
            {
                if (value < 1)
                {
                    throw new ArgumentOutOfRangeException("MaxDotWidth", "Der Wert f\u00fcr die maximale Breite eines Schmutz-Flecks muss folgender Bedingung gen\u00fcgen: w > 0");
                }

                maxDotWidth = value;
            }
        }

        /// <summary>
        /// Die maximale Höhe eines Schmutz-Flecks.
        /// </summary>
        public int MaxDotHeight
        {
            get
            {
                return maxDotHeight;
            }
            set
            {
                if (value < 1)
                {
                    throw new ArgumentOutOfRangeException("MaxDotHeight", "Der Wert f\u00fcr die maximale H\u00f6he eines Schmutz-Flecks muss folgender Bedingung gen\u00fcgen: h > 0");
                }

                maxDotHeight = value;
            }
        }

        #region Initialization

        public Despeckle()
		{
		}

		public Despeckle(Guid workflowId)
		{
			this.workflowId = workflowId;
		}

		public void NewId(Guid newWorkflowId)
		{
			workflowId = newWorkflowId;
			id = Guid.NewGuid();
		}
		#endregion

		#region Action

        public bool ExecutesSynchronous
        {
            get
            {
                return true;
            }
        }

        public WorkStepResult Execute()
        {
            FrmEasyRaster frm = FrmEasyRaster.Instance;

            // Starts out false, so the dot removal runs unless the bit-depth test below sets this.
            bool skipStep = false;

            // DotRemove funktioniert nur bei bitonalen Bildern:
            Workflow workflow = frm.Workflow;

            // The bit depth is only checked when the form has a workflow and this step belongs to
            // it. Then any image without exactly 1 bit per pixel turns the step into a no-op that
            // reports Success. With no workflow, or one that lacks this step, the removal is
            // attempted at any bit depth.
            if (workflow != null)
            {
                if (workflow.Contains(this))
                {
                    if (frm.ImageInfo.BitsPerPixel != 1)
                        skipStep = true;
                }
            }

            if (skipStep)
            {
                return WorkStepResult.Success;
            }

            // The first two arguments are fixed at 1; only the largest speck width and height come
            // from this step's settings.
            return ToWorkStepResult(frm.EditDotRemoveImage(1, 1, maxDotWidth, maxDotHeight));
        }

        public void Reset(bool toRepeat)
        {
        }

        public void Skip()
        {
        }

		#endregion
	}

    [Serializable]
    public class Crop : WorkStepBase, IWorkStep
    {
		private Guid workflowId = Guid.Empty;
		private Guid id = Guid.NewGuid();

		private string stepName = "Zeichnungen beschneiden";
        private int position;

        /// <summary>
        /// Crop starts in pick-point mode with its second corner at RightBottom, so the automatic
        /// and framed modes only take effect once UsePickPoints is switched off.
        /// </summary>
        private bool usePickPoints = true;
        private PickPoint pickPoint1;
        private PickPoint pickPoint2 = PickPoint.RightBottom;

        private bool useAutoFrame;
        /// <summary>
        /// preZoomAll only matters in auto-frame mode, where it resets the zoom before cropping.
        /// </summary>
        private bool preZoomAll = false;

        private bool useFrame;
        /// <summary>
        /// Frame width handed to EditCropImageMM when useFrame is set; the setter puts no range
        /// check on it, unlike the other numeric settings.
        /// </summary>
        private int frame = 5;

        #region IWorkStep Members

        public int TypeId
        {
            get
            {
                return WorkSteps.TypeIdCrop;
            }
        }

        public string StepName
        {
            get
            {
                return stepName;
            }
            set
            {
                stepName = value;
            }
        }

        public int Position
        {
            get
            {
                return position;
            }
            set
            {
                if (value < 0)
                {
                    throw new ArgumentOutOfRangeException("Position", "Der Wert f\u00fcr die Position eines Arbeitsschrittes muss folgender Bedingung gen\u00fcgen: p \u2265 0");
                }

                position = value;
            }
        }

        public Guid WorkflowId
        {
            get
            {
                return workflowId;
            }
            set
            {
                workflowId = value;
            }
        }

        public Guid Id
        {
            get
            {
                return id;
            }
            set
            {
                id = value;
            }
        }
        #endregion

        public PickPoint PickPoint1
        {
            get
            {
                return pickPoint1;
            }
            set
            {
                pickPoint1 = value;
            }
        }

        public PickPoint PickPoint2
        {
            get
            {
                return pickPoint2;
            }
            set
            {
                pickPoint2 = value;
            }
        }

        /// <summary>
        /// Unlike in Deskew, this setter clears no other flag, so several crop modes can be set at
        /// once and Execute picks one by order.
        /// </summary>
        public bool UsePickPoints
        {
            get 
            {
                return usePickPoints;
            }
            set 
            {
                usePickPoints = value;
            }
        }

        public bool UseAutoFrame
        {
            get
            {
                return useAutoFrame;
            }
            set
            {
                useAutoFrame = value;
            }
        }

        public bool PreZoomAll
        {
            get
            {
                return preZoomAll;
            }
            set
            {
                preZoomAll = value;
            }
        }

        public bool UseFrame
        {
            get
            {
                return useFrame;
            }
            set
            {
                useFrame = value;
            }
        }

        public int Frame
        {
            get
            {
                return frame;
            }
            set
            {
                frame = value;
            }
        }

		#region Initialization

        public Crop()
		{
		}

		public Crop(Guid workflowId)
		{
			this.workflowId = workflowId;
		}

		public void NewId(Guid newWorkflowId)
		{
			workflowId = newWorkflowId;
			id = Guid.NewGuid();
		}
		#endregion

		#region Action

        public bool ExecutesSynchronous
        {
            get
            {
                // Cropping always reports false here, in every mode.
                return false;
            }
        }

        public WorkStepResult Execute()
        {
            FrmEasyRaster frm = FrmEasyRaster.Instance;

            // Precedence is pick points, then the automatic frame, then the fixed frame; the first
            // enabled mode decides the result and hides the rest. Both corners are resolved to
            // active zooms in the same way as in Deskew.
            if (usePickPoints)
            {
                Zoom zoom1 = GlobalZoom.Instance.GetActiveZoom(pickPoint1.ToZoomRegion());
                Zoom zoom2 = GlobalZoom.Instance.GetActiveZoom(pickPoint2.ToZoomRegion());

                if (frm.EditCropImage(zoom1, zoom2))
                {
                    return WorkStepResult.Success;
                }
                else
                {
                    return WorkStepResult.Failed;
                }
            }

            if (useAutoFrame)
            {
                if (preZoomAll)
                {
                    // A failed zoom reset ends the step as Failed before any cropping is tried.
                    if (!frm.EditZoomReset())
                    {
                        return WorkStepResult.Failed;
                    }
                }

                if (frm.EditCropImageAutoMM())
                {
                    return WorkStepResult.Success;
                }
                else
                {
                    return WorkStepResult.Failed;
                }
            }

            if (useFrame)
            {
                if (frm.EditCropImageMM(frame))
                {
                    return WorkStepResult.Success;
                }
                else
                {
                    return WorkStepResult.Failed;
                }
            }

            // With all three crop modes off, the step does nothing and reports Failed.
            return WorkStepResult.Failed;
        }

        /// <summary>
        /// Both methods have no body, so the settings survive a repeat or skip unchanged.
        /// </summary>
        public void Reset(bool toRepeat)
        {
        }

        public void Skip()
        {
        }

		#endregion
	}
}
