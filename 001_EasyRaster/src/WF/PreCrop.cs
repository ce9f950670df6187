using System;
using System.Linq;

namespace EasyRaster.WF
{
    /// <summary>
    /// Pre-Crop for Microfilm drawings.
    /// </summary>
    [Serializable]
    public class PreCrop : WorkStepBase, IWorkStep
    {
        #region IWorkStep

        /// <summary>
        /// Unique type identifier for all IWorkStep implementing classes.
        /// </summary>
        public int TypeId
        {
            // Must equal the id that WorkSteps.CreateWorkStep maps back to PreCrop.
            get { return WorkSteps.TypeIdPreCrop; }
        }

        /// <summary>
        /// Name of the IWorkStep instance.
        /// </summary>
        public string StepName
        {
            get { return this.stepName; }
            set { this.stepName = value; }
        }

        private int position;

        /// <summary>
        /// Gets or sets the Position.
        /// Valid only in the context of a Workflow instance.
        /// </summary>
        public int Position
        {
            get { return this.position; }
            set
            {
                // Zero is accepted. Only negative positions throw.
                if (value < 0) throw new ArgumentOutOfRangeException("Position", "Der Wert für die Position eines Arbeitsschrittes muss folgender Bedingung genügen: p ≥ 0");
                this.position = value;
            }
        }

        #endregion

        #region Variablen

        /// <summary>
        /// Workflow identifier.
        /// </summary>
        private Guid workflowId = Guid.Empty;

        /// <summary>
        /// Gets or sets the workflow identifier.
        /// </summary>
        public Guid WorkflowId
        {
            get { return this.workflowId; }
            set { this.workflowId = value; }
        }

        /// <summary>
        /// WorkStepBase identifier.
        /// </summary>
        private Guid id = Guid.NewGuid();

        /// <summary>
        /// Gets or sets the identifier.
        /// </summary>
        public Guid Id
        {
            get { return this.id; }
            set { this.id = value; }
        }

        /// <summary>
        /// The default name repeats WorkSteps.TypeNamePreCrop as a separate literal.
        /// </summary>
        private string stepName = "Zeichnungen vorschneiden";
        private PickPoint pickPoint1;
        /// <summary>
        /// The second pick point defaults to RightBottom. The first has no initializer and uses the
        /// enum's default value.
        /// </summary>
        private PickPoint pickPoint2 = PickPoint.RightBottom;

        #endregion // Variablen

        #region Öffentliche Methoden

        /// <summary>
        /// Initializes a new instance of the <see cref="PreCrop"/> class.
        /// </summary>
        public PreCrop()
            : base()
        {
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="PreCrop"/> class.
        /// </summary>
        /// <param name="workflowId">Workflow identifier.</param>
        public PreCrop(Guid workflowId)
            : base()
        {
            this.workflowId = workflowId;
        }

        /// <summary>
        /// Generates a new Id for this WorkStep.
        /// Valid only in the context of a Workflow instance.
        /// </summary>
        public void NewId(Guid newWorkflowId)
        {
            this.workflowId = newWorkflowId;
            // The step id is renewed together with the workflow id. Both pick points are kept.
            this.id = Guid.NewGuid();
        }


        /// <summary>
        /// Gets a value indicating if the action is executed synchronous within the UI thread (true)
        /// or asynchronous NOT within the UI thread (false).
        /// </summary>
        public bool ExecutesSynchronous
        {
            // Unlike Rasterize and Flip, this step reports that it does not run on the UI thread.
            get { return false; }
        }

        /// <summary>
        /// Executes the WorkStep.
        /// </summary>
        /// <returns>Result of execution.</returns>
        public WorkStepResult Execute()
        {
            // Only the pick points are stored. Their zoom regions are looked up in GlobalZoom when
            // the step runs, so later changes to the global zoom settings affect saved workflows.
            FrmEasyRaster me = FrmEasyRaster.Instance;
            Zoom zoom1 = GlobalZoom.Instance.GetActiveZoom(EnumHelper.ToZoomRegion(this.pickPoint1));
            Zoom zoom2 = GlobalZoom.Instance.GetActiveZoom(EnumHelper.ToZoomRegion(this.pickPoint2));
            // The crop is defined by the zooms of pick point 1 and pick point 2, passed in that
            // order.
            return ToWorkStepResult(me.EditCropImage(zoom1, zoom2));
        }

        /// <summary>
        /// Resets the status.
        /// </summary>
        public void Reset(bool toRepeat)
        {
            // nothing to do
        }

        /// <summary>
        /// Skips the next step.
        /// </summary>
        /// <remarks>Do not call this method from outside, Workflow instance must call it.</remarks>
        public void Skip()
        {
            // nothing to do
        }

        #endregion ////// Öffentliche Methoden

        #region Eigenschaften (Settings)

        /// <summary>
        /// Gets or sets the first pick point.
        /// </summary>
        public PickPoint PickPoint1
        {
            get { return this.pickPoint1; }
            set { this.pickPoint1 = value; }
        }

        /// <summary>
        /// Gets or sets the second pick point.
        /// </summary>
        public PickPoint PickPoint2
        {
            get { return this.pickPoint2; }
            set { this.pickPoint2 = value; }
        }

        #endregion ////// Eigenschaften (Settings)
    }
}
