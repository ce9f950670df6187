using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;

namespace EasyRaster.WF {
	/// <summary>
	///	Stellt für alle Aufgaben der Formatanpassung entsprechende Zoomfaktoren für alle
	/// betroffenen Bereiche bereit.
	/// </summary>
	public sealed class GlobalZoom {
		#region Static
		/// <summary>
		/// Liefert das einzige erzeugte Objekt dieser Klasse (Singleton).
		/// </summary>
		/// <returns>Einzig erzeugtes Objekt dieser Klasse.</returns>
		public static GlobalZoom Instance {
			get { // es sollte nur eine Instanz der Klasse geben, die bei Bedarf erzeugt wird
				if(instance == null) { // falls die Instanz noch nicht erzeugt wurde, wird dies nachgeholt
					instance = new GlobalZoom(); // neues Objekt der Klasse erstellen
				}
				return instance; // erzeugtes Objekt der Klasse zurückgeben
			}
		}

		#endregion

		/// <summary>
		/// Indexed by (int)ZoomRegion, so the order here must match the enum order. Clear and
		/// Contains visit every enum value, so a value without a list throws
		/// IndexOutOfRangeException.
		/// </summary>
		private List<Zoom>[] zooms = new List<Zoom>[] { // wird die Anzahl der möglichen Zoom-Bereiche erweitert, muss auch die Anzahl der List-Objekte angepasst werden
			new List<Zoom>(1), // Bereich oben links
			new List<Zoom>(1), // Bereich unten links
			new List<Zoom>(1), // Bereich oben rechts
			new List<Zoom>(1), // Bereich unten rechts
			new List<Zoom>(1), // Bereich für die gesamte Seite
			new List<Zoom>(4), // Bereich für die Suche nach Mitteilungen (Label)
		};


		private GlobalZoom() {
			// keine Anweisungen in einem privaten Konstruktor
		}


		/// <summary>
		/// Setzt den Inhalt des Objekts auf die Standard-Werte.
		/// </summary>
		public void InitDefault() {
			// Clearing first is required because leftover entries would make the new active areas
			// break the one-active rule in Add.
			Clear();

			Zoom oben_links = new Zoom(ZoomRegion.LeftTop);
			SetZoom(oben_links, -1.55, -3.2, 31.71, 46.12);
			oben_links.Name = "Links Oben";
			oben_links.IsActive = true;
			Add(oben_links);

			Zoom unten_links = new Zoom(ZoomRegion.LeftBottom);
			SetZoom(unten_links, -3.55, 53.42, 39.47, 107.13);
			unten_links.Name = "Links Unten";
			unten_links.IsActive = true;
			Add(unten_links);

			Zoom oben_rechts = new Zoom(ZoomRegion.RightTop);
			SetZoom(oben_rechts, 51.0, -4.57, 103.77, 48.4);
			oben_rechts.Name = "Rechts Oben";
			oben_rechts.IsActive = true;
			Add(oben_rechts);

			Zoom unten_rechts = new Zoom(ZoomRegion.RightBottom);
			SetZoom(unten_rechts, 60.98, 57.99, 103.55, 106.85);
			unten_rechts.Name = "Rechts Unten";
			unten_rechts.IsActive = true;
			Add(unten_rechts);

			Zoom gesamte_seite = new Zoom(ZoomRegion.All);
			SetZoom(gesamte_seite, -2.0, -3.2, 102.22, 105.94);
			gesamte_seite.Name = "Alles";
			gesamte_seite.IsActive = true;
			Add(gesamte_seite);

			Zoom text_1 = new Zoom(ZoomRegion.Label);
			SetZoom(text_1, 39.02, 62.1, 102.66, 104.11);
			text_1.Name = "Zoom 1";
			text_1.IsActive = true;
			Add(text_1);

			Zoom text_2 = new Zoom(ZoomRegion.Label);
			SetZoom(text_2, 0.0, 0.0, 100.0, 100.0);
			text_2.Name = "Zoom 2";
			text_2.IsActive = false;
			Add(text_2);

			Zoom text_3 = new Zoom(ZoomRegion.Label);
			SetZoom(text_3, 63.31, 61.64, 103.77, 109.13);
			text_3.Name = "Zoom 3";
			text_3.IsActive = false;
			Add(text_3);

			Zoom text_4 = new Zoom(ZoomRegion.Label);
			SetZoom(text_4, -2.22, -1.37, 52.11, 56.16);
			text_4.Name = "Zoom 4";
			text_4.IsActive = false;
			Add(text_4);
		}


		/// <summary>
		/// Prüft, ob die Daten durchgängig gültig angelegt wurden.
		/// </summary>
		/// <returns>True, wenn die Daten der Instanz gültig angelegt wurden; False sonst.</returns>
		public bool IsInitialized() {
			bool valid = true;

			if(GetCountZooms(ZoomRegion.LeftTop) < 1) {
				valid = false;
			}
			else if(GetCountZooms(ZoomRegion.LeftBottom) < 1) {
				valid = false;
			}
			else if(GetCountZooms(ZoomRegion.RightTop) < 1) {
				valid = false;
			}
			else if(GetCountZooms(ZoomRegion.RightBottom) < 1) {
				valid = false;
			}
			else if(GetCountZooms(ZoomRegion.All) < 1) {
				valid = false;
			}
			else if(GetCountZooms(ZoomRegion.Label) < 4) { // für den Suchbereich der Mitteilungsdaten gibt es vier mögliche Zoom-Bereiche (4 Textsuchen)
				valid = false;
			}

			return valid;
		}


		#region Zommverarbeitung

		/// <summary>
		/// Converts percentages of the page, given as two corners, into integer hundredths as
		/// position plus size. The casts truncate toward zero, so digits beyond two decimals are
		/// dropped. Example: 0.0, 0.0, 100.0, 100.0 gives X = 0, Y = 0, Width = 10000, Height =
		/// 10000.
		/// </summary>
		private static void SetZoom(Zoom zoom, double x1, double y1, double x2, double y2) {
			int ix1 = (int)(100.0 * x1);
			int iy1 = (int)(100.0 * y1);
			// Width and height are taken from the already truncated corners, so X + Width always
			// equals the truncated x2.
			int width = (int)(100.0 * x2) - (int)(100.0 * x1);
			int height = (int)(100.0 * y2) - (int)(100.0 * y1);
			zoom.X = ix1;
			zoom.Y = iy1;
			zoom.Width = width;
			zoom.Height = height;
		}

		#region Zoomobjekte

		private void Add(Zoom zoom) {
			if(zoom == null)
				throw new ArgumentNullException("zoom");
			// Every region is searched, so one object can never sit in two lists.
			if(Contains(zoom))
				throw new ArgumentException("Duplicate-Object Error", "zoom");

			List<Zoom> zoomList = GetZoomList(zoom.ZoomRegion);
			if(FindZoom(zoomList, zoom.Id) != null)
				throw new ArgumentException("Für den Zoom-Bereich <" + zoom.ZoomRegion.ToString() + "> ist bereits eines Zoom-Einstellung mit dieser Identifikations-Nummer vorhanden: " + zoom.Id.ToString(), "zoom");

			// An Id below 1 means "not yet numbered" and gets the smallest free positive number of
			// its region.
			if(zoom.Id < 1)
				zoom.Id = CalcZoomId(zoomList);

			zoomList.Add(zoom);

			// The rule is checked after every Add, so each region's first entry must be active and
			// any later active entry throws. For this reason the active label area is added before
			// the inactive ones.
			CheckForOneActiveZoomOnly(zoom.ZoomRegion);
		}


		/// <summary>
		/// Example: Ids 1, 2 and 4 give 3; an empty list gives 1.
		/// </summary>
		private static int CalcZoomId(List<Zoom> zoomList) {
			int result = 0;
			bool again = true;

			while(again) {
				result++; // im ersten Durchgang nach der ersten nicht vorhandenen Nummern suchen

				again = false; // das jetzt positive Suchergebnis kann nach der Prüfung der vorhandenen Zoom-Objekte wieder auf „false“ gesetzt werden
				for(int index = 0; index < zoomList.Count; index++) {
					if(zoomList[index].Id == result) {
						again = true;
						break;
					}
				}
			}

			return result; // das gefundene Ergebnis stammt vom Ende des letzten Durchlaufs
		}


		private void CheckForOneActiveZoomOnly(ZoomRegion zoomRegion) {
			int count = 0;

			List<Zoom> zoomList = GetZoomList(zoomRegion);
			for(int index = 0; index < zoomList.Count; index++) {
				if(zoomList[index].IsActive)
					count++;
			}

			if(count == 0)
				throw new InvalidOperationException("GlobalZoom.CheckForOneActiveZoomOnly: Es existiert keine aktive Zoom-Einstellung für diesen Zoom-Bereich: " + zoomRegion.ToString());
			if(count > 1)
				throw new InvalidOperationException("GlobalZoom.CheckForOneActiveZoomOnly: Es existiert mehr als eine aktive Zoom-Einstellung für diesen Zoom-Bereich: " + zoomRegion.ToString());
		}


		private void Clear() {
			Array zra = Enum.GetValues(typeof(ZoomRegion));
			foreach(ZoomRegion zoomRegion in zra) {
				List<Zoom> zoomList = GetZoomList(zoomRegion);
				zoomList.Clear();
			}
		}


		private bool Contains(Zoom zoom) {
			bool result = false;

			Array zra = Enum.GetValues(typeof(ZoomRegion));
			foreach(ZoomRegion zoomRegion in zra) {
				List<Zoom> zoomList = GetZoomList(zoomRegion);
				if(zoomList.Contains(zoom)) {
					result = true;
					break;
				}
			}

			return result;
		}


		/// <summary>
		/// Returns the first active entry, or null if there is none.
		/// </summary>
		private Zoom FindActiveZoom(ZoomRegion zoomRegion) {
			Zoom result = null;

			List<Zoom> zoomList = GetZoomList(zoomRegion);
			for(int index = 0; index < zoomList.Count; index++) {
				Zoom zoom = zoomList[index];
				if((zoom.ZoomRegion == zoomRegion) && zoom.IsActive) {
					result = zoom;
					break;
				}
			}

			return result;
		}


		public Zoom FindZoom(ZoomRegion zoomRegion, int id) {
			List<Zoom> zoomList = GetZoomList(zoomRegion);
			return FindZoom(zoomList, id);
		}


		private static Zoom FindZoom(List<Zoom> zoomList, int id) {
			Zoom result = null;

			for(int index = 0; index < zoomList.Count; index++) {
				Zoom zoom = zoomList[index];
				if(zoom.Id == id) {
					result = zoom;
					break;
				}
			}

			return result;
		}


		public Zoom GetActiveZoom(ZoomRegion zoomRegion) {
			Zoom result = FindActiveZoom(zoomRegion);
			if(result == null) {
				// Callers get an exception instead of null when no area is active.
				throw new ArgumentException("Für diesen Zoom-Bereich ist keine aktive Zoom-Einstellung vorhanden: " + zoomRegion.ToString(), "zoomRegion");
			}

			return result;
		}


		public int GetCountZooms(ZoomRegion zoomRegion) {
			List<Zoom> zoomList = GetZoomList(zoomRegion);
			return zoomList.Count;
		}


		public Zoom GetZoom(ZoomRegion zoomRegion, int index) {
			List<Zoom> zoomList = GetZoomList(zoomRegion);
			// An index outside 0 to Count - 1 throws ArgumentOutOfRangeException.
			return zoomList[index];
		}


		private List<Zoom> GetZoomList(ZoomRegion zoomRegion) {
			return zooms[(int)zoomRegion];
		}


		#region Private

		/// <summary>
		/// Order is by region index, then by insertion order within the region.
		/// </summary>
		private Zoom[] ZoomsToArray() {
			List<Zoom> all = new List<Zoom>();
			for(int index = 0; index < zooms.Length; index++) {
				all.AddRange(zooms[index]);
			}
			return all.ToArray();
		}


		private void ArrayToZooms(Zoom[] zoomArray) {
			for(int index = 0; index < zoomArray.Length; index++) {
				Zoom zoom = zoomArray[index];
				List<Zoom> zl = GetZoomList(zoom.ZoomRegion);
				zl.Add(zoom);
			}
		}

		#endregion

		#endregion

		#endregion

		#region XML-Ausgabe

		[XmlArray("Zooms"), XmlArrayItem(typeof(Zoom))]
		public Zoom[] XmlZooms {
			get {
				return ZoomsToArray();
			}
			set {
				// Loaded entries go straight into the lists, so no Ids are assigned and the
				// one-active rule is not checked.
				Clear();
				ArrayToZooms(value);
			}
		}

		#region Laden und Speichern

		/// <summary>
		/// This replaces the shared instance, so references to the old object keep its old data.
		/// </summary>
		static void LoadFromXml(string path) {
			instance = ObjectXmlSerializer.Load<GlobalZoom>(path);
		}


		public void LoadFromXml() {
			LoadFromXml(DataStorage.PathGlobalZoom);
		}


		static void SaveToXml(string path) {
			ObjectXmlSerializer.Save<GlobalZoom>(instance, path);
		}

		public void SaveToXml() {
			SaveToXml(DataStorage.PathGlobalZoom);
		}

		#endregion

		#endregion

		#region Eigenschaften und Methodenzeiger


		/// <summary>
		/// Einzig erzeugtes Objekt dieser Klasse (Singleton)
		/// </summary>
		private static GlobalZoom instance;

		#endregion
	}
}
