using System;
using System.Linq;

namespace EasyRaster.WF
{
    /// <summary>
    /// Flip
    /// </summary>
    [Serializable]
    public class Flip : WorkStepBase, IWorkStep
    {
        #region IWorkStep

        /// <summary>
        /// Unique type identifier for all IWorkStep implementing classes.
        /// </summary>
        public int TypeId
        {
            // Must equal the id that WorkSteps.CreateWorkStep maps back to Flip.
            get { return WorkSteps.TypeIdFlip; }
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
        /// The default name repeats WorkSteps.TypeNameFlip as a separate literal.
        /// </summary>
        private string stepName = "Spiegeln";
        /// <summary>
        /// There is no initializer, so a new step uses the enum's default value until FlipType is
        /// set.
        /// </summary>
        private FlipType flipType;

        #endregion // Variablen

        #region Öffentliche Methoden

        /// <summary>
        /// Initializes a new instance of the <see cref="Flip"/> class.
        /// </summary>
        public Flip()
            : base()
        {
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="Flip"/> class.
        /// </summary>
        /// <param name="workflowId">Workflow identifier.</param>
        public Flip(Guid workflowId)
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
            // The step id is renewed together with the workflow id. The flip type is kept.
            this.id = Guid.NewGuid();
        }


        /// <summary>
        /// Gets a value indicating if the action is executed synchronous within the UI thread (true)
        /// or asynchronous NOT within the UI thread  (false).
        /// </summary>
        public bool ExecutesSynchronous
        {
            get { return true; }
        }

        /// <summary>
        /// Executes the WorkStep.
        /// </summary>
        /// <returns>Result of execution.</returns>
        public WorkStepResult Execute()
        {
            FrmEasyRaster me = FrmEasyRaster.Instance;
            // A single edit. Its boolean outcome becomes the step result, and nothing here has to
            // be rolled back on failure.
            return ToWorkStepResult(me.EditFlipImage(this.flipType));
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
        /// Gets or sets the flip type.
        /// </summary>
        public FlipType FlipType
        {
            get { return this.flipType; }
            set { this.flipType = value; }
        }

        #endregion ////// Eigenschaften (Settings)
    }
}
