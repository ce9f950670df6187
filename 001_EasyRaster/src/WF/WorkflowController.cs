/*
 * Drives a Workflow one step at a time from a 100 ms Windows Forms timer (WorkflowPromotor), whose
 * tick calls ExecuteNextWorkStep on the UI thread. Each run stops the timer, raises done,
 * executing and executed events, and then stops the workflow, reports a failure, or restarts the
 * timer when a synchronous step succeeds. An asynchronous step leaves the timer stopped and
 * _WorkflowExecuting set until WorkflowStartNext resumes it, for example through
 * WorkStep_AsynResult. The public control methods wrap each Workflow state change in a pair of
 * "-ing" and "-ed" events and clear _WorkflowExecuting before restarting the timer.
 */
using System;
using System.Linq;

namespace EasyRaster.WF
{
    public class WorkflowController
    {
        #region Events
        public event EventHandler<EventArgs> WorkflowStopped;
        public event EventHandler<EventArgs> WorkflowStopping;
        public event EventHandler<EventArgs> WorkflowStarted;
        public event EventHandler<EventArgs> WorkflowStarting;
        public event EventHandler<EventArgs> WorkflowPaused;
        public event EventHandler<EventArgs> WorkflowPausing;
        public event EventHandler<EventArgs> WorkflowContinued;
        public event EventHandler<EventArgs> WorkflowContinuing;
        public event EventHandler<EventArgs> WorkflowRepeating;
        public event EventHandler<EventArgs> WorkflowRepeated;
        public event EventHandler<EventArgs> WorkflowSkipping;
        public event EventHandler<EventArgs> WorkflowSkipped;
        public event EventHandler<EventArgs> WorkflowStartedNext;
        public event EventHandler<EventArgs> WorkflowStartingNext;
        public event EventHandler<EventArgs> WorkflowFailed;
        public event EventHandler<WorkStepEventArgs> WorkStepExecuting;
        public event EventHandler<WorkStepEventArgs> WorkStepExecuted;
        public event EventHandler<WorkStepEventArgs> WorkStepDone;

        #endregion

        #region Private Fields
        private Workflow _Workflow;
        private WorkflowPromotor _WorkflowPromotor;
        /// <summary>
        /// True while a step is running or an asynchronous step is waiting for its result;
        /// ExecuteNextWorkStep does nothing while it is set.
        /// </summary>
        private bool _WorkflowExecuting;
        /// <summary>
        /// Written only in the Failed branch of ExecuteNextWorkStep and never cleared by the
        /// control methods.
        /// </summary>
        private string _LastError = string.Empty;
        #endregion

        public WorkflowController(Workflow workflow)
        {
            if (workflow == null)
            {
                throw new ArgumentNullException("workflow");
            }

            _Workflow = workflow;
            _WorkflowPromotor = new WorkflowPromotor();
            // Every timer tick leads to an ExecuteNextWorkStep attempt.
            _WorkflowPromotor.TriggerNextWorkStep += new EventHandler<EventArgs>(WorkflowPromotor_TriggerNextWorkStep);

            // A workflow that has not been loaded yet is loaded here, so the controller always
            // works on a loaded workflow.
            if (_Workflow.WorkflowStatus == WorkflowStatus.Undefined)
            {
                _Workflow.Load();
            }
        }

        #region Public Scopes
        public Workflow Workflow
        {
            get { return _Workflow; }
        }

        public string LastError
        {
            get { return _LastError; }
        }
   
        #endregion 

        #region Private Methods
        /// <summary>
        /// Returns true only for Success; Done, Failed, any other result, or a call skipped by the
        /// status and flag guard all return false.
        /// </summary>
        private bool ExecuteNextWorkStep()
        {
            bool ret = false; 

            if ((_Workflow.WorkflowStatus == WorkflowStatus.Started) && (!_WorkflowExecuting))
            {
                // The timer is stopped first so that no further tick starts another step while
                // this one runs or until the result decides how to go on.
                _WorkflowPromotor.Stop();
                _WorkflowExecuting = true;

                /*
                 * Notify current workstep exec done 
                 * and next workstep exec is about to start
                 */
                IWorkStep curWorkStep = _Workflow.PrevWorkStep;
                // PrevWorkStep is the step that finished before this one; when it is null, no
                // WorkStepDone event is raised.
                if (curWorkStep != null && WorkStepDone != null)
                    WorkStepDone(this, new WorkStepEventArgs(curWorkStep));

                // notify
                IWorkStep nextWorkStep = _Workflow.NextWorkStep;
                if (WorkStepExecuting != null)
                    WorkStepExecuting(this, new WorkStepEventArgs(nextWorkStep));

                // Read before execution because the Success branch needs it to decide whether to
                // restart the timer.
                bool execSynch = nextWorkStep.ExecutesSynchronous;
                WorkStepResult workStepResult = WorkStepResult.Failed;
                System.Exception workStepException = null;

                try
                {
                    // An exception from the step is turned into Failed and kept, so the failure
                    // path also covers thrown errors.
                    workStepResult = _Workflow.ExecuteNextWorkStep();
                }
                catch (System.Exception ex)
                {
                    workStepResult = WorkStepResult.Failed;
                    workStepException = ex;
                }

                if (WorkStepExecuted != null)
                    WorkStepExecuted(this, new WorkStepEventArgs(nextWorkStep, workStepResult));

                switch (workStepResult)
                {
                    case WorkStepResult.Done:
                        // Done ends the workflow through the normal stop path, so the stopping and
                        // stopped events are raised.
                        WorkflowStop();
                        break;

                    case (WorkStepResult.Success):
                        // A synchronous step frees the flag and restarts the timer, so the next
                        // tick runs the following step; an asynchronous step keeps both blocked
                        // until WorkflowStartNext.
                        if (execSynch)
                        {
                            _WorkflowExecuting = false;
                            _WorkflowPromotor.Start();
                        }
                        ret = true;
                        break;
               
                    case WorkStepResult.Failed:
                        // When the step returns Failed without throwing, workStepException is null
                        // and the message ends right after the colon.
                        _LastError = "Fehler beim Ausführen des Arbeitsschrittes [" + nextWorkStep.StepName + "]: " + workStepException;
                        WorkflowFailure();
                        WorkflowStop();
                        break;

                    // Any other result leaves the timer stopped and the flag set, so nothing runs
                    // until a control method is called.
                    default:
                        break;
                }
            }

            return ret;
        }

        private void WorkflowFailure()
        {
            if (WorkflowFailed != null)
                WorkflowFailed(this, new EventArgs());
        }

        #endregion

        #region Public Methods
        /// <summary>
        /// A stopped workflow is reset before it starts, and the timer is started last so that the
        /// first tick happens only after Workflow.Start.
        /// </summary>
        public void WorkflowStart()
        {
            if (_Workflow.WorkflowStatus == WorkflowStatus.Stopped)
            {
                _Workflow.Reset(false);
            }

            if (WorkflowStarting != null)
                WorkflowStarting(this, new EventArgs());

            _WorkflowExecuting = false;
            _Workflow.Start();

            if (WorkflowStarted != null)
                WorkflowStarted(this, new EventArgs());

            _WorkflowPromotor.Start();
        }

        /// <summary>
        /// Stopping the timer first keeps a tick from starting a step while the workflow is being
        /// stopped.
        /// </summary>
        public void WorkflowStop()
        {
            _WorkflowPromotor.Stop();

            if (WorkflowStopping != null)
                WorkflowStopping(this, new EventArgs());

            _WorkflowExecuting = false;
            _Workflow.Stop();

            if (WorkflowStopped != null)
                WorkflowStopped(this, new EventArgs());
        }

        /// <summary>
        /// Toggles between pause and continue; any status other than Started or Paused is ignored.
        /// </summary>
        public void WorkflowPauseContinue()
        {
            switch (_Workflow.WorkflowStatus)
            {
                case WorkflowStatus.Started:
                    WorkflowPause();
                    break;
                case WorkflowStatus.Paused:
                    WorkflowContinue();
                    break;
                default:
                    break;
            } 
        }

        public void WorkflowPause()
        {
            _WorkflowPromotor.Stop();

            if (WorkflowPausing != null)
                WorkflowPausing(this, new EventArgs());

            _WorkflowExecuting = false;
            _Workflow.Pause();

            if (WorkflowPaused != null)
                WorkflowPaused(this, new EventArgs());

        }

        /// <summary>
        /// Does not check the current status before calling Workflow.Continue.
        /// </summary>
        public void WorkflowContinue()
        {
            if (WorkflowContinuing != null)
                WorkflowContinuing(this, new EventArgs());

            _WorkflowExecuting = false;
            _Workflow.Continue();

            if (WorkflowContinued != null)
                WorkflowContinued(this, new EventArgs());

            _WorkflowPromotor.Start();
        }

        /// <summary>
        /// At most one block runs, because the first block does not change the status. A Started
        /// workflow only has its flag cleared and its timer restarted, which releases a waiting
        /// asynchronous step. A Paused workflow is started again first, and any other status does
        /// nothing.
        /// </summary>
        public void WorkflowStartNext()
        {
            if (_Workflow.WorkflowStatus == WorkflowStatus.Started)
            {
                // Workflow läuft und wir starten den nächsten Step
                if (WorkflowStartingNext != null)
                    WorkflowStartingNext(this, new EventArgs());

                _WorkflowExecuting = false;

                if (WorkflowStartedNext != null)
                    WorkflowStartedNext(this, new EventArgs());

                _WorkflowPromotor.Start();

            }

            if (_Workflow.WorkflowStatus == WorkflowStatus.Paused)
            {
                // Workflow wurde pausiert, wir setzen fort
                if (WorkflowStartingNext != null)
                    WorkflowStartingNext(this, new EventArgs());

                _WorkflowExecuting = false;
                _Workflow.Start();

                if (WorkflowStartedNext != null)
                    WorkflowStartedNext(this, new EventArgs());

                _WorkflowPromotor.Start();
            }
        }

        /// <summary>
        /// Resets with toRepeat true and then resumes through WorkflowStartNext, which also starts
        /// a paused workflow.
        /// </summary>
        public void WorkflowRepeat()
        {
            if ((_Workflow.WorkflowStatus == WorkflowStatus.Started) || (_Workflow.WorkflowStatus == WorkflowStatus.Paused))
            {
                if (WorkflowRepeating != null)
                    WorkflowRepeating(this, new EventArgs());

                _Workflow.Reset(true);

                if (WorkflowRepeated != null)
                    WorkflowRepeated(this, new EventArgs());

                this.WorkflowStartNext();
            }
        }

        /// <summary>
        /// Same sequence as WorkflowRepeat, but advances the workflow with Skip instead of
        /// resetting it.
        /// </summary>
        public void WorkflowSkip()
        {
            if ((_Workflow.WorkflowStatus == WorkflowStatus.Started) || (_Workflow.WorkflowStatus == WorkflowStatus.Paused))
            {
                if (WorkflowSkipping != null)
                    WorkflowSkipping(this, new EventArgs());

                _Workflow.Skip();

                if (WorkflowSkipped != null)
                    WorkflowSkipped(this, new EventArgs());


                this.WorkflowStartNext();
            }
        }

        /// <summary>
        /// The AsyncResult value is not read; any callback resumes the workflow.
        /// </summary>
        public void WorkStep_AsynResult(object sender, AsyncResultEventArgs e)
        {
            this.WorkflowStartNext();
        }


        #endregion

        #region Events Handling
        void WorkflowPromotor_TriggerNextWorkStep(object sender, EventArgs e)
        {
            ExecuteNextWorkStep();
        }

        #endregion

    }

    #region Event Args Classes
    public class WorkStepEventArgs : EventArgs
    {
        #region Private Fields
        private IWorkStep workStep;
        /// <summary>
        /// Defaults to Success for events created without a result, such as WorkStepDone and
        /// WorkStepExecuting.
        /// </summary>
        private WorkStepResult workStepResult = WorkStepResult.Success;
        #endregion

        public WorkStepEventArgs(IWorkStep workStep)
        {
            this.workStep = workStep;
        }

        public WorkStepEventArgs(IWorkStep workStep, WorkStepResult workStepResult)
        {
            this.workStep = workStep;
            this.workStepResult = workStepResult;
        }

        public IWorkStep WorkStep
        {
            get { return workStep; }
        }

        public WorkStepResult WorkStepResult
        {
            get { return workStepResult; }
        }
    }

    public class AsyncResultEventArgs : EventArgs
    {
        #region Private Fields

        private int asyncResult;

        #endregion

        #region Constructors

        public AsyncResultEventArgs(int asyncResult)
        {
            this.asyncResult = asyncResult;
        }

        #endregion

        #region Public Scopes

        public int AsyncResult
        {
            get
            {
                return asyncResult;
            }
        }

        #endregion

    }
    #endregion 

    #region Workflow Promotor Class
    /// <summary>
    /// Wraps a Windows Forms timer, so TriggerNextWorkStep fires on the UI thread and only while
    /// Start is in effect.
    /// </summary>
    public class WorkflowPromotor
    {
        #region Events 

        public event EventHandler<EventArgs> TriggerNextWorkStep;

        #endregion
        
        #region Private Fields

        System.Windows.Forms.Timer _Timer = new System.Windows.Forms.Timer();

        #endregion

        #region Constructors

        public WorkflowPromotor()
        {
            // At 100 ms the timer can trigger at most about ten step attempts per second.
            _Timer.Interval = 100;
            _Timer.Tick += new EventHandler(Timer_Tick);
        }

        #endregion

        #region Public Methods
        public void Start()
        {
            _Timer.Start();
        }

        public void Stop()
        {
            _Timer.Stop();
        }

        #endregion

        #region Event Handlers

        void Timer_Tick(object sender, EventArgs e)
        {
            // With no subscriber, a tick does nothing.
            if (TriggerNextWorkStep != null)
                TriggerNextWorkStep(this, e);
        }

        #endregion

    }

    #endregion
}
