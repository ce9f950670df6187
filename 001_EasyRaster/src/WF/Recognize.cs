using System;

namespace EasyRaster.WF
{
	/// <summary>
	/// Arbeitsschritt zur OCR-Erkennung
	/// </summary>
	[Serializable]
	public class Recognize : WorkStepBase, IWorkStep
	{
		#region Member variables und Properties

		private Guid workflowId = Guid.Empty;

		/// <summary>
		/// Id des zugehörigen Workflows
		/// </summary>
		public Guid WorkflowId
		{
			get { return workflowId; }
			set { workflowId = value; }
		}

		/// <summary>
		/// A new step gets a fresh id at construction, while the workflow id stays Guid.Empty until
		/// it is passed in or NewId assigns one.
		/// </summary>
		private Guid id = Guid.NewGuid ();
		
		/// <summary>
		/// Gibt die Schritt-Id an
		/// </summary>
		public Guid Id 
		{ 
			get { return id; }
			set { id = value; }
		}


		/// <summary>
		/// Typkennung des Arbeitsschritts
		/// </summary>
		public int TypeId 
		{ 
			// This fixed type code identifies the step kind and is never stored in a field, so
			// changing it changes how every saved step of this class is recognised.
			get { return WorkSteps.TypeIdRecognize; }
		}
		
		private string stepName = "OCR-Lesen";

		/// <summary>
		/// Name des Arbeitsschritts
		/// </summary>
		public string StepName
		{
			get { return stepName; }
			set { stepName = value; }
		}		
		
		private int position = 0;
		
		/// <summary>
		/// Position innerhalb des Arbeitsablaufs, fortlaufend von 0 ... n
		/// </summary>
		public int Position
		{
			get { return position; }
			set
			{ 
				// Negative positions are rejected; zero is the first step, and the setter does not
				// check for gaps or duplicates between steps.
				if (value < 0)
				{
					throw new ArgumentOutOfRangeException ("Position", "Der Wert für die Position eines Arbeitsschrittes muss folgender Bedingung genügen: p ≥ 0");
				}

				position = value; 
			}
		}
		
		#endregion 

		#region Konstruktoren

		/// <summary>
		/// Konstruktor
		/// </summary>
		public Recognize ()
		{
		}
	
		/// <summary>
		/// Konstruktor
		/// </summary>
		/// <param name="workflowId">Id des zugehörigen Workflows</param>
		public Recognize (Guid workflowId)
		{
			// Only the workflow id is taken over; the step id keeps the value created by its field
			// initializer.
			this.workflowId = workflowId;
		}
	
		#endregion 
	
	
		#region allgemeine Memberfunktionen

		/// <summary>
		/// Erstellt neue Ids für diesen Schritt
		/// </summary>
		/// <param name="newWorkflowId">neue Id des übergeordneten Workflows</param>
		public void NewId (Guid newWorkflowId)
		{
			// The workflow id is replaced and the step id renewed together, so a copied step does
			// not share either id with its source.
			workflowId = newWorkflowId;
			id = Guid.NewGuid ();
		}
	
		#endregion 

		
		#region IWorkStep-Memberfunktionen

		/// <summary>
		/// Dieser Arbeitsschritt kann nicht parallel ausgeführt werden.
		/// </summary>
		public bool ExecutesSynchronous { get { return true; } }

		/// <summary>
		/// Führt den Arbeitsschritt aus
		/// </summary>
		/// <returns>Ergebnis des Arbeitsschritts</returns>
		public WorkStepResult Execute ()
		{
			// Hier besteht nur ein Platzhalter
			return WorkStepResult.Failed;
		}
	
	
		/// <summary>
		/// Setzt den Arbeitsschritt auf den Ursprungszustand zurück
		/// </summary>
		/// <param name="toRepeat">Statusrückstellung bei Wiederholung</param>
		public void Reset (bool toRepeat)
		{
		}


		/// <summary>
		/// Führt diesen Arbeitsschritt nicht aus, tut nichts
		/// </summary>
		public void Skip ()
		{
		}
		
		#endregion 

	}
}
