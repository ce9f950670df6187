using System;
using System.IO;
using System.Windows.Forms;
using EasyRaster.WF;

namespace EasyRaster {
	static class Program {

		/// <summary>
		/// Der Haupteinstiegspunkt für die Anwendung.
		/// </summary>
		[STAThread]
		static void Main() {
			Application.EnableVisualStyles();
			Application.SetCompatibleTextRenderingDefault(false);
			Application.Run(CreateMainForm());
		}

		/// <summary>
		/// Prüft die Lizenz, legt den Datenordner an und erzeugt das Hauptfenster.
		/// </summary>
		internal static FrmEasyRaster CreateMainForm() {
			CheckLicense();
			// Zoom-Einstellungen, Papierformate, Werkzeuge und Workflows werden in diesem Ordner
			// geladen und gespeichert.
			Directory.CreateDirectory(DataStorage.DataDirectory);
			return new FrmEasyRaster();
		}

		/// <summary>
		/// Lizenzprüfung mit JalroRio. Lehnt sie ab oder scheitert sie, behält License seine
		/// Standardwerte, und das Programm läuft als Testversion.
		/// </summary>
		internal static void CheckLicense() {
			try {
				using (JalroRio.c.Register register = new JalroRio.c.Register()) {
					if (register.RegistrierungGültig(null, new JalroRio.c.Wert())) {
						License.IsValid = true;
						License.IsDemo = register.IstTestversion();
						License.TimeRemaining = register.Restlaufzeit();
					}
				}
			} catch (Exception) {
				// nicht lizenziert: Testversion
			}
		}
	}
}
