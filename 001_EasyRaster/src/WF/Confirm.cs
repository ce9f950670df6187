/*
 * Runs a workflow step that asks the user for manual confirmation through the main form's
 * PerformManualConfirmation and turns its answer into a WorkStepResult with
 * WorkStepBase.ToWorkStepResult. The step reports synchronous execution, so the controller moves
 * on as soon as Execute returns, and Reset and Skip leave its state untouched.
 */
using System;

namespace EasyRaster.WF
{
    [Serializable]
    public class Confirm : WorkStepBase, IWorkStep
    {
        private Guid workflowId = Guid.Empty;

        /// <summary>
        /// Each instance gets a fresh identifier, and NewId replaces it together with the workflow
        /// id.
        /// </summary>
        private Guid id = Guid.NewGuid();
        private string stepName = "Bestätigen manuell";
        private int position;
        /// <summary>
        /// Five is only the default, and it is ignored unless useWaitingPeriod is true.
        /// </summary>
        private int waitingPeriod = 5;
        private bool useWaitingPeriod = false;

        public int TypeId
        {
            get { return WorkSteps.TypeIdConfirm; }
        }

        public string StepName
        {
            set { stepName = value; }
            get { return stepName; }
        }

        public int Position
        {
            get { return position; }
            set
            {
                if (value < 0)
                {
                    throw new ArgumentOutOfRangeException("Position", "Der Wert für die Position eines Arbeitsschrittes muss folgender Bedingung genügen: p ≥ 0");
                }
                position = value;
            }
        }

        public Guid WorkflowId
        {
            get { return workflowId; }
            set { workflowId = value; }
        }

        public Guid Id
        {
            get { return id; }
            set { id = value; }
        }

        public int WaitingPeriod
        {
            get { return waitingPeriod; }
            set
            {
                if (value < 0)
                {
                    throw new ArgumentException("Der Wert für die Wartezeit muss folgender Bedingung genügen: t ≥ 0", "WaitingPeriod");
                }
                waitingPeriod = value;
            }
        }

        public bool UseWaitingPeriod
        {
            get { return useWaitingPeriod; }
            set { useWaitingPeriod = value; }
        }

        public Confirm()
        {
        }

        public Confirm(Guid workflowId)
        {
            this.workflowId = workflowId;
        }

        /// <summary>
        /// Moves the step to another workflow and gives it a new identifier in the same call, so
        /// the old id is never kept under the new workflow.
        /// </summary>
        public void NewId(Guid newWorkflowId)
        {
            workflowId = newWorkflowId;
            id = Guid.NewGuid();
        }

        /// <summary>
        /// Returning true tells the controller to restart its timer right after a Success result,
        /// without waiting for an asynchronous callback.
        /// </summary>
        public bool ExecutesSynchronous
        {
            get { return true; }
        }

        public EasyRaster.WF.WorkStepResult Execute()
        {
            FrmEasyRaster eR = FrmEasyRaster.Instance;
            // With useWaitingPeriod false and waitingPeriod 5, the form receives 0; with it true,
            // it receives 5.
            return WorkStepBase.ToWorkStepResult(eR.PerformManualConfirmation(useWaitingPeriod ? waitingPeriod : 0)); 
        }

        public void Reset(bool toRepeat)
        {
            
        }

        public void Skip()
        {
        }
    }
}
