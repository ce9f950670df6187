/*
 * Runs an ordered list of work steps as a state machine: Load moves the workflow to Loaded and
 * resets every step, and Start or Continue puts it in Started. Each ExecuteNextWorkStep call then
 * runs the step at the current index. A successful step advances the index; passing the last step
 * wraps it to zero and counts another cycle, while any other result stops the workflow. The index
 * and cycle count together decide which step PrevWorkStep reports, and Continue and Skip rely on
 * that. Steps are bound to the workflow through its id, and the list is written to and read from
 * XML through XmlWorkSteps.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace EasyRaster.WF
{
	[Serializable()]
	public class Workflow
	{
		#region Fields 

		private Guid id = Guid.NewGuid();
		private string name = String.Empty;
		private List<IWorkStep> workSteps = new List<IWorkStep>();
    /// <summary>
    /// Index of the step that ExecuteNextWorkStep runs next; reaching Count wraps it back to 0, so
    /// it stays within 0..Count-1 while steps exist.
    /// </summary>
    private int workStepIndex = 0;
    /// <summary>
    /// Starts at 1 and grows by one each time the index wraps past the last step or Skip is called;
    /// a value above 1 lets PrevWorkStep wrap from the first step back to the last.
    /// </summary>
    private int countCycles = 1;
		/// <summary>
		/// Changed only by Load, Start, Pause, Continue, Stop, Reset(false) and a step that does
		/// not succeed, since the property exposes no setter.
		/// </summary>
		WorkflowStatus workflowStatus = WorkflowStatus.Undefined;

		#endregion 

		#region Constructors 

		public Workflow()
		{
		}

		#endregion 
	
		#region Internal Methods 

		/// <summary>
		/// Gives the workflow a fresh id and passes it to every step, so each step's workflow id
		/// keeps matching the id check in Add.
		/// </summary>
		internal void NewId()
		{
			id = Guid.NewGuid();
			for (int i = 0; i < workSteps.Count; i++)
			{   
				workSteps[i].NewId(id);
			}
		}
		
		#endregion 
	
		#region Public Properties 

    public int CountWorkSteps
    {
      get 
      {
        return workSteps.Count; 
      }
    }

		public IWorkStep this[int index]
		{
			get { return workSteps[index]; }
		}

		/// <summary>
		/// Gets or sets the id of the workflow
		/// </summary>
		public Guid Id
		{
			get { return id; }
			set { id = value; }
		}

		public string Name
		{
			get { return name; }
			set { name = value; }
		}

		public WorkflowStatus WorkflowStatus
		{
			get { return workflowStatus; }
		}
		
		#endregion

		#region Public Methods 

    public void Add(IWorkStep workStep)
    {
      if (workStep == null)
        throw new ArgumentNullException("workStep");

      // Contains uses the list's equality test, so the same step cannot be added twice.
      if (Contains(workStep))
        throw new ArgumentException("Dieser Arbeitsschritt ist bereits Teil des Arbeitsablaufes: " + workStep.ToString(), "workStep");

      // A step whose workflow id is empty is claimed by taking this workflow's id; a step already
      // bound to another workflow is rejected.
      if (id.CompareTo(workStep.WorkflowId) != 0)
      {
		  // ID des Workflow unterscheiden sich -> 2 Möglichkeiten:
		  // 1) ID des Arbeitsschritts hat noch nicht den Workflow ID, dann den Arbeitsschritt umdefinieren
		  // 2) ID des Arbeitsschritts hat einen anderen Workflow ID, dann ist der Arbeitsschritt ungültig

		  if (workStep.WorkflowId.Equals(Guid.Empty))
			  workStep.WorkflowId = id;
		  else
			  throw new ArgumentException("Dieser Arbeitschritt hat einen anderen Workflow-Identifizierer: " + workStep.ToString(), "workStep");
      }

      this.workSteps.Add(workStep);
    }

    public void Clear()
    {
      workSteps.Clear();
    }

    public bool Contains(IWorkStep workStep)
    {
      return workSteps.Contains(workStep);
    }

		public IWorkStep NextWorkStep
		{
			get 
			{
        if (workStepIndex < 0 || workStepIndex >= workSteps.Count)
          return null;

				return this.workSteps[workStepIndex];
			}
		}

    public IWorkStep PrevWorkStep
    {
      get
      {
        // Example with three steps: at index 0 in the first cycle there is no previous step and
        // null is returned; once countCycles is 2, index 0 yields the step at index 2, the last
        // one run in the earlier cycle.
        if (workStepIndex < 0 || workStepIndex >= workSteps.Count)
          return null;

        int prevWorkStepIndex = workStepIndex - 1;

        if (countCycles > 1)
        {
          if (prevWorkStepIndex != -1)
            return this.workSteps[prevWorkStepIndex];

          return this.workSteps[this.workSteps.Count - 1];
        }

        if (prevWorkStepIndex != -1)
          return this.workSteps[prevWorkStepIndex];

        return null;
      }
    }

		/// <summary>
		/// Execute the next WorkStep and increment the poviter
		/// </summary>
		public WorkStepResult ExecuteNextWorkStep()
		{
			if (workflowStatus != WorkflowStatus.Started)
				throw new InvalidOperationException("Workflow.ExecuteNextWorkStep: Der nächste Arbeitsschritt kann nicht ausgeführt werden: Workflow-Status: " + workflowStatus.ToString()); 

			WorkStepResult workStepResult = WorkStepResult.Failed;

      workStepResult = this.workSteps[workStepIndex].Execute();

			if (workStepResult == WorkStepResult.Success)
			{
				workStepIndex++;

        // Passing the last step wraps to the first and counts a finished cycle; with three steps,
        // success at index 2 sets the index to 0 and countCycles from 1 to 2.
        if (workStepIndex >= this.workSteps.Count)
        {
          this.workStepIndex = 0;
          this.countCycles++;
        }
			}
			else
			{
				// Any result other than Success stops the workflow and leaves the index on the
				// step that did not succeed.
				this.workflowStatus = WorkflowStatus.Stopped;
			}

			return workStepResult;
		}

		public void Continue()
		{
			if (workflowStatus == WorkflowStatus.Paused)
				workflowStatus = WorkflowStatus.Started;
			else
				throw new InvalidOperationException("Unzulässiger Zustandsübergang im Workflow: " + workflowStatus + " > " + WorkflowStatus.Loaded);

			// When the previously run step does not execute synchronously, the index moves back
			// one, wrapping from 0 to the last step, so the next ExecuteNextWorkStep runs that
			// step again.
			if (this.PrevWorkStep != null && this.PrevWorkStep.ExecutesSynchronous == false)
			{
        // Für den "alten" vorherigen Arbeitsschritt nochmals ExecuteNext durchführen.
				if (this.workStepIndex > 0)
				{
					this.workStepIndex--;
				}
				else
				{
          this.workStepIndex = this.workSteps.Count - 1;
				}
			}
		}

		public void Load()
		{
			if (workflowStatus == WorkflowStatus.Undefined || workflowStatus == WorkflowStatus.Ejected)
				workflowStatus = WorkflowStatus.Loaded;
			else
				throw new InvalidOperationException("Unzulässiger Zustandsübergang im Workflow: " + workflowStatus + " > " + WorkflowStatus.Loaded);

      // Reset(false) also sets the index to 0, the cycle count to 1 and the status to Loaded.
      Reset(false);
		}

		public void Start()
		{
			if (workflowStatus == WorkflowStatus.Loaded || workflowStatus == WorkflowStatus.Paused)
				workflowStatus = WorkflowStatus.Started;
			else
				throw new InvalidOperationException("Unzulässiger Zustandsübergang im Workflow: " + workflowStatus + " > " + WorkflowStatus.Started);
		}

		public void Pause()
		{
			if (workflowStatus == WorkflowStatus.Started)
				workflowStatus = WorkflowStatus.Paused;
			else
				throw new InvalidOperationException("Unzulässiger Zustandsübergang im Workflow: " + workflowStatus + " > " + WorkflowStatus.Paused);
		}

		public void Stop()
		{
			if (workflowStatus == WorkflowStatus.Started || workflowStatus == WorkflowStatus.Paused || workflowStatus == WorkflowStatus.Stopped)
				workflowStatus = WorkflowStatus.Stopped;
			else
				throw new InvalidOperationException("Unzulässiger Zustandsübergang im Workflow: " + workflowStatus + " > " + WorkflowStatus.Stopped);
		}

		public void Reset(bool toRepeat)
		{
			// Every step is reset first and receives the same flag.
			for (int i = 0; i < workSteps.Count; i++)
				workSteps[i].Reset(toRepeat);

      // A repeat keeps the status and gives back one counted cycle without going below 1; a full
      // reset returns to index 0, cycle 1 and status Loaded, whatever the current status is.
      if (toRepeat == true)
      {
        this.workStepIndex = 0;

        if (countCycles > 1)
          countCycles--;
      }
      else
      {
        this.workStepIndex = 0;
        this.countCycles = 1;
        this.workflowStatus = WorkflowStatus.Loaded;
      }
		}

    public void Skip()
    {
      // Marks every step from the current index to the end as skipped, then step 0, and starts a
      // new cycle at index 0 as if the cycle had finished.
      for (int i = workStepIndex; i < this.workSteps.Count; i++)
        this.workSteps[i].Skip();

      workSteps[0].Skip();

      this.workStepIndex = 0;
      this.countCycles++;
    }

    /// <summary>
    /// These attributes name the array element WorkSteps and list the concrete step types an
    /// XmlSerializer may write and read for it.
    /// </summary>
    [XmlArrayItem(typeof(EasyRaster.WF.Recognize))]
    [XmlArrayItem(typeof(EasyRaster.WF.Confirm))]
    [XmlArrayItem(typeof(EasyRaster.WF.DataEntry))]
    [XmlArrayItem(typeof(EasyRaster.WF.Crop))]
    [XmlArrayItem(typeof(EasyRaster.WF.Deskew))]
    [XmlArrayItem(typeof(EasyRaster.WF.Despeckle))]
    [XmlArrayItem(typeof(EasyRaster.WF.FileSelection))]
    [XmlArrayItem(typeof(EasyRaster.WF.Flip))]
    [XmlArrayItem(typeof(EasyRaster.WF.PreCrop))]
    [XmlArrayItem(typeof(EasyRaster.WF.Print))]
    [XmlArrayItem(typeof(EasyRaster.WF.Rasterize))]
    [XmlArrayItem(typeof(EasyRaster.WF.Rotate))]
    [XmlArray("WorkSteps")]
    public WorkStepBase[] XmlWorkSteps
    {
      get 
      {
        WorkStepBase[] workSteps = new WorkStepBase[this.workSteps.Count];
        for (int i = 0; i < this.workSteps.Count; i++)
        {
          // A step that does not derive from WorkStepBase becomes a null entry here.
          workSteps[i]= (this.workSteps[i] as WorkStepBase);
        }

        return workSteps; 
      }
      set 
      {
        if (value == null)
          throw new ArgumentNullException("XmlWorksteps");

        // The setter fills the list directly, so the duplicate and workflow id checks in Add are
        // not applied to the new steps.
        workSteps.Clear();

        foreach (WorkStepBase item in value)
          workSteps.Add(item as IWorkStep);
      }
    }

    /// <summary>
    /// Save the workflow to an XML-file
    /// </summary>
    /// <param name="path">Path to the xml-file</param>
    public void SaveToXml(string path)
    {
      ObjectXmlSerializer.Save<Workflow>(this, path);
    }

    /// <summary>
    /// Load the workflow from an XML-file
    /// </summary>
    /// <param name="path">Path to the xml-file</param>
    /// <returns>New workflow instance that has been loaded from the file</returns>
    public static Workflow LoadFromXml(string path)
    {
      return ObjectXmlSerializer.Load<Workflow>(path);
    }
		#endregion 
	}
}
