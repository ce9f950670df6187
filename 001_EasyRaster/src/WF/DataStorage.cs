using System;
using System.IO;

namespace EasyRaster.WF
{
    /// <summary>
    /// Ort und Name der Datendateien.
    /// </summary>
    /// <remarks>
    /// Datendateien:
    ///     "GlobalZoom.xml",
    ///     "PaperFormats.xml",
    ///     "ToolCommands.xml",
    ///     *.wfxml
    /// </remarks>
    static class DataStorage
    {
        /// <summary>
        /// true => use user directory for data files, false => use publich directory for data
        /// </summary>
        static bool useDataDirectoryUser = false; // (könnte beim nächsten Programmaufruf mit einer Einstellung geändert werden)
 
        /// <summary>
        /// Gets the path to GlobalZoom file.
        /// </summary>
        internal static string PathGlobalZoom
        {
            get { return System.IO.Path.Combine(DataDirectory, "GlobalZoom.xml"); }
        }

        /// <summary>
        /// Gets the path to PaperFormats file.
        /// </summary>
        internal static string PathPaperFormats
        {
            get { return System.IO.Path.Combine(DataDirectory, "PaperFormats.xml"); }
        }

        internal static string PathToolCommands
        {
            get { return System.IO.Path.Combine(DataDirectory, "ToolCommands.xml"); }
        }

        /// <summary>
        /// Gets the directory for all data files .
        /// </summary>
        internal static string DataDirectory
        {
            // Recomputed on every access. Only the special folder root may be created; the
            // appended subfolders are not.
            get
            {
                // useDataDirectoryUser is private and nothing in this class sets it, so the shared
                // public folder is always used.
                if (useDataDirectoryUser)
                {
                    return _DataDirectoryUser;
                }
                else
                {
                    return _DataDirectory;
                }
            }
        }

		/// <summary>
        /// Gets the OCR runtime directory.
        /// </summary>
		internal static string OcrAdvantageRuntimeDirectory
		{
			get
			{
				// The runtime folder is always under CommonApplicationData and does not follow
				// useDataDirectoryUser.
				return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData, Environment.SpecialFolderOption.Create), @"Obvelia GmbH\easyRaster\OcrAdvantageRuntime");
			}
		}

        /// <summary>
        /// Gets the directory for all data files in public space, e.g. on Windows 7: C:\(ProgramData?)\Frankenraster GmbH\easyRaster\Data
        /// </summary>
        private static string _DataDirectory
        {
            get
            {
                // SpecialFolderOption.Create creates the CommonApplicationData root if missing,
                // not the subfolders appended here.
                return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData, Environment.SpecialFolderOption.Create), @"Obvelia GmbH\easyRaster\Data");
            }
        }

        /// <summary>
        /// Gets the directory for all data files in user profile space
        /// </summary>
        private static string _DataDirectoryUser
        {
            get
            {
                // The per-user alternative is an "easyRaster" folder under the Personal special
                // folder.
                return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal, Environment.SpecialFolderOption.Create), "easyRaster");
            }
        }

    }
}
