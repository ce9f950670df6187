namespace EasyRaster {
	/// <summary>
	/// Holds the license state in memory for the whole process. It starts in demo mode and valid,
	/// and these values can be changed through the setters.
	/// </summary>
	static class License {

		private static bool isDemo = true;
		private static bool isValid = true;
		private static long timeRemaining = 0;
		private static string eula = string.Empty;

		/// <summary>
		/// Ist die Testversion aktiv?
		/// </summary>
		internal static bool IsDemo {
			get { return isDemo; }
			set { isDemo = value; }
		}
		
		/// <summary>
		/// Gilt die Lizenz?
		/// </summary>
		internal static bool IsValid {
			get { return isValid; }
			set { isValid = value; }
		}

		internal static long TimeRemaining {
			get { return timeRemaining; }
			set { timeRemaining = value; }
		}

		/// <summary>
		/// EULA
		/// </summary>
		internal static string Eula {
			get { return eula; }
			set { eula = value; }
		}
	}
}
