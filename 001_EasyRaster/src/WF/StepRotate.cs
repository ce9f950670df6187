using System;
using System.Collections.Generic;
using System.Xml.Serialization;


namespace EasyRaster.WF
{
	/// <summary>
	/// Arbeitsschritt zum (automatischen) Drehen einer Zeichnung
	/// </summary>
	[Serializable]
	public class Rotate : WorkStepBase, IWorkStep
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
		/// The step id is created before the constructors run, so InitRotateSettings already links
		/// each default setting to this id.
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
			get { return WorkSteps.TypeIdRotate; }
		}
		
		
		private string stepName = "Zeichnungen drehen";
		
		/// <summary>
		/// Name des Arbeitsschritts
		/// </summary>
		public string StepName
		{
			get { return stepName; }
			set { stepName = value; }
		}		
		

		private RotateType rotateTypeAuto = RotateType.Rotate90;
		
		/// <summary>
		/// Dreh-Kategorie für die automatische Dreh-Erkennung
		/// </summary>
		public RotateType RotateTypeAuto
		{
			get { return rotateTypeAuto; }
			set { rotateTypeAuto = value; }
		}
		
		private bool useRotateSettings = false;
		
		/// <summary>
		/// Flag für die Verwendung von RotateSettings
		/// </summary>
		public bool UseRotateSettings
		{
			get { return useRotateSettings; }
			set { useRotateSettings = value; }
		}
		
		
		private List<RotateSetting> rotateSettings = new List<RotateSetting>();
		
		/// <summary>
		/// RotateSettings
		/// </summary>
		[XmlArray("RotateSettings"), XmlArrayItem (typeof (RotateSetting))]
		public RotateSetting[] XmlRotateSettings
		{
			// Serialization works on a copy of the list, so modifying the returned array does not
			// change the step.
			get { return rotateSettings.ToArray (); }
			set 
			{ 
				// The setter replaces the whole list, including the eight defaults added by the
				// constructor; AddRange throws if the value is null.
				rotateSettings.Clear (); 
				rotateSettings.AddRange (value);
			}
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
		public Rotate ()
		{
			// Defaults are created here because both constructors leave the list empty otherwise;
			// formats 1 to 8 are covered, each with one portrait and one landscape rotation.
			InitRotateSettings ();
		}
		
		/// <summary>
		/// Konstruktor
		/// </summary>
		/// <param name="workflowId">Id des zugehörigen Workflows</param>
		public Rotate (Guid workflowId)
		{
			this.workflowId = workflowId;
			InitRotateSettings ();
		}

		private void InitRotateSettings ()
		{
			RotateSetting rs;
			
			rs = new RotateSetting (id);
			rs.PaperFormatId = 1;
			rs.RotateTypeLandscape = RotateType.Rotate0;
			rs.RotateTypePortrait = RotateType.Rotate90;
			rotateSettings.Add (rs);

			rs = new RotateSetting (id);
			rs.PaperFormatId = 2;
			rs.RotateTypeLandscape = RotateType.Rotate0;
			rs.RotateTypePortrait = RotateType.Rotate90;
			rotateSettings.Add (rs);

			rs = new RotateSetting (id);
			rs.PaperFormatId = 3;
			rs.RotateTypeLandscape = RotateType.Rotate0;
			rs.RotateTypePortrait = RotateType.Rotate90;
			rotateSettings.Add (rs);

			rs = new RotateSetting (id);
			rs.PaperFormatId = 4;
			rs.RotateTypeLandscape = RotateType.Rotate0;
			rs.RotateTypePortrait = RotateType.Rotate90;
			rotateSettings.Add (rs);

			// Format 5 is the only default that rotates landscape pages by 90 degrees and leaves
			// portrait pages unchanged.
			rs = new RotateSetting (id);
			rs.PaperFormatId = 5;
			rs.RotateTypeLandscape = RotateType.Rotate90;
			rs.RotateTypePortrait = RotateType.Rotate0;
			rotateSettings.Add (rs);

			rs = new RotateSetting (id);
			rs.PaperFormatId = 6;
			rs.RotateTypeLandscape = RotateType.Rotate0;
			rs.RotateTypePortrait = RotateType.Rotate90;
			rotateSettings.Add (rs);

			rs = new RotateSetting (id);
			rs.PaperFormatId = 7;
			rs.RotateTypeLandscape = RotateType.Rotate0;
			rs.RotateTypePortrait = RotateType.Rotate90;
			rotateSettings.Add (rs);

			rs = new RotateSetting (id);
			rs.PaperFormatId = 8;
			rs.RotateTypeLandscape = RotateType.Rotate0;
			rs.RotateTypePortrait = RotateType.Rotate90;
			rotateSettings.Add (rs);
		}


		#endregion 
		
		
		#region allgemeine Memberfunktionen
		
		/// <summary>
		/// Erstellt neue Ids für diesen Schritt
		/// </summary>
		/// <param name="newWorkflowId">neue Id des übergeordneten Workflows</param>
		public void NewId (Guid newWorkflowId)
		{
			workflowId = newWorkflowId;
			id = Guid.NewGuid ();
			
			// Every setting receives the new step id, keeping RotateId equal to Id after the step
			// is copied.
			for (int i = 0; i < rotateSettings.Count; i++)
			{
				rotateSettings[i].NewId (id);
			}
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
			FrmEasyRaster era = FrmEasyRaster.Instance;

			// With per-format settings enabled, the rotation depends on both the estimated paper
			// format and the image alignment; otherwise rotateTypeAuto is used for every image.
			if (useRotateSettings)
			{
				// This value stays Rotate0 when the alignment is neither landscape nor portrait,
				// so such an image is passed on without rotation.
				RotateType rt = RotateType.Rotate0;

				MideNo.PaperFormat pf = era.EstimatePaperFormat (); 
				
				if (pf != null)
				{
					RotateSetting rs = FindRotateSetting (pf.Id);
					
					if (rs != null)
					{
						MideNo.Alignment al = era.ImageInfo.Alignment;

						switch (al)
						{
							case MideNo.Alignment.Landscape:
								rt = rs.RotateTypeLandscape;
								break;

							case MideNo.Alignment.Portrait:
								rt = rs.RotateTypePortrait;
								break;
						}
						
						return WorkStepBase.ToWorkStepResult (era.EditRotateImage (rt));
					}
					else
					{
						// A format without a matching setting throws instead of falling back to
						// rotateTypeAuto.
						throw new InvalidOperationException ("Rotate.Execute: Für dieses Papier-Format sind keine invididuellen Dreh-Einstellungen definiert: " + pf.Name);
					}
				}
				else
				{
					// If no paper format can be estimated, the step throws instead of returning a
					// failed result.
					throw new InvalidOperationException ("Rotate.Execute: Dem Dokument konnte kein Papier-Format zugeordnet werden");
				}
			}
			else
			{
				return WorkStepBase.ToWorkStepResult (era.EditRotateImage (rotateTypeAuto));
			}
		}
		
		
		/// <summary>
		/// Setzt den Arbeitsschritt auf den Ursprungszustand zurück
		/// </summary>
		/// <param name="toRepeat">Statusrückstellung bei Wiederholung</param>
		public void Reset (bool toRepeat)
		{
			return;
		}


		/// <summary>
		/// Führt diesen Arbeitsschritt nicht aus, tut nichts
		/// </summary>
		public void Skip ()
		{
			return;
		}
		
		#endregion 

		#region RotateSettings-Memberfunktionen

		/// <summary>
		/// Anzahl der Dreh-Einstellungen
		/// </summary>
		public int CountRotateSettings
		{
			get { return rotateSettings.Count; } 
		}

		
		/// <summary>
		/// Fügt eine neue Dreh-Einstellung ein
		/// </summary>
		/// <param name="rotateSetting">einzufügende Dreh-Einstellung</param>
		public void Add (RotateSetting rotateSetting)
		{
			if (rotateSetting == null)
			{
				throw new ArgumentNullException ("rotateSetting");
			}

			// List.Contains compares by reference here unless RotateSetting overrides Equals,
			// which it does not in this file.
			if (this.Contains (rotateSetting))
			{
				throw new ArgumentException ("Diese Dreh-Einstellung ist bereits vorhanden: " + rotateSetting.ToString (), "rotateSetting");
			}

			// At most one setting may exist per paper format, because FindRotateSetting returns
			// only the first match.
			if (this.FindRotateSetting (rotateSetting.PaperFormatId) != null)
			{
				throw new ArgumentException ("Eine Dreh-Einstellung für dieses Papier-Format ist bereits vorhanden: ID = " + rotateSetting.PaperFormatId.ToString (), "rotateSetting");
			}

			// The setting is attached to this step by overwriting whatever RotateId it carried
			// before.
			rotateSetting.RotateId = this.Id;
			this.rotateSettings.Add (rotateSetting);
		}

		
		/// <summary>
		/// Prüft, ob die Dreh-Einstellung bereits vorhanden ist
		/// </summary>
		/// <param name="rotateSetting">zu prüfende Dreh-Einstellung</param>
		/// <returns>ggf. true, sonst false</returns>
		public bool Contains (RotateSetting rotateSetting)
		{
			return rotateSettings.Contains (rotateSetting);
		}
		
		
		/// <summary>
		/// Sucht die Dreh-Einstellung zum angegebenen Papier-Format
		/// </summary>
		/// <param name="paperFormatId">Papier-Format ID</param>
		/// <returns>ggf. zum angegebenen Papier-Format zugehörige Dreh-Einstellung, sonst null</returns>
		public RotateSetting FindRotateSetting (int paperFormatId)
		{
			RotateSetting result = null;

			for (int i = 0; i < rotateSettings.Count; i++)
			{
				RotateSetting rs = rotateSettings[i];

				if (rs.PaperFormatId == paperFormatId)
				{
					result = rs;
					break;
				}
			}

			return result;
		}
		
		
		/// <summary>
		/// Liefert die Dreh-Einstellung mit dem angegebenen Index
		/// </summary>
		/// <param name="index">Index</param>
		/// <returns>Dreh-Einstellung</returns>
		public RotateSetting GetRotateSetting (int index)
		{
			// An index outside 0 to CountRotateSettings minus 1 throws ArgumentOutOfRangeException
			// from the list.
			return rotateSettings[index];
		}


		/// <summary>
		/// Löscht alle Rotate-Settings, die mit den Papier-Format-Einträgen
		/// nicht mehr übereinstimmen
		/// </summary>
		public void EnsureRotateSettingsWithPaperFormats ()
		{
			FrmEasyRaster era = FrmEasyRaster.Instance;
			PaperFormats pfs = era.PaperFormats;

			// Matches are collected first and removed afterwards, because removing while iterating
			// by index would skip entries.
			List<RotateSetting> invalids = new List<RotateSetting> (rotateSettings.Count);

			// Unbezogene Dreh-Einstellungen suchen
			for (int i = 0; i < rotateSettings.Count; i++)
			{
				RotateSetting rs = rotateSettings[i];

				MideNo.PaperFormat pf = pfs.FindPaperFormat (rs.PaperFormatId);

				if (pf == null)
				{
					invalids.Add (rs);
				}
			}

			// Unbezogene Dreh-Einstellungen löschen
			for (int i = 0; i < invalids.Count; i++)
			{
				rotateSettings.Remove (invalids[i]);
			}
		}

		#endregion 
	}
	
	
	/// <summary>
	/// Dreh-Einstellungen zu einem Papier-Format
	/// </summary>
	[Serializable]
	public class RotateSetting
	{
		#region Properties

		private Guid id = Guid.NewGuid ();
		
		/// <summary>
		/// Id dieser Einstellung
		/// </summary>
		public Guid Id
		{
			get { return id; }
			set { id = value; }
		}

		private Guid rotateId = Guid.Empty;
		
		/// <summary>
		/// Id der Dreh-Einstellungen (innerhalb des Workflows)
		/// </summary>
		public Guid RotateId
		{
			get { return rotateId; }
			set { rotateId = value; }
		}
		
		/// <summary>
		/// A setting created without an explicit format defaults to format id 5.
		/// </summary>
		private int paperFormatId = 5;
		
		/// <summary>
		/// Id des Papier-Formats
		/// </summary>
		public int PaperFormatId
		{
			get { return paperFormatId; }
			set { paperFormatId = value; }
		}
		
		/// <summary>
		/// Both rotations default to the first value of RotateType unless they are set.
		/// </summary>
		private RotateType rotateTypePortrait;
		
		/// <summary>
		/// Drehung, wenn Hochformat
		/// </summary>
		public RotateType RotateTypePortrait
		{
			get { return rotateTypePortrait; }
			set { rotateTypePortrait = value; }
		}
		
		
		private RotateType rotateTypeLandscape;
		
		/// <summary>
		/// Drehung, wenn Querformat
		/// </summary>
		public RotateType RotateTypeLandscape
		{
			get { return rotateTypeLandscape; }
			set { rotateTypeLandscape = value; }
		}
		
		#endregion 
		
		#region Konstruktoren
		
		/// <summary>
		/// Konstruktor
		/// </summary>
		public RotateSetting ()
		{
		}
		
		/// <summary>
		/// Konstruktor
		/// </summary>
		/// <param name="rotateId">Id des zugehörigen Rotate-Schrittes</param>
		public RotateSetting (Guid rotateId)
		{
			this.rotateId = rotateId;
		}

		#endregion 
		
		/// <summary>
		/// Erstellt eine neue Id
		/// </summary>
		/// <param name="newRotateId">neue Rotate-Id</param>
		public void NewId (Guid newRotateId)
		{
			rotateId = newRotateId;
			id = Guid.NewGuid ();
		}
	}
}
