/*
 * Checks characters and strings against the platform's invalid path and file name sets, gives a
 * fixed character list for showing to users, and tests whether a path is in a list regardless of
 * case.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Linq;

namespace EasyRaster.WF
{
    /// <summary>
    /// File utilities.
    /// </summary>
    public static class FileUtils
    {
        /// <summary>
        /// This list only builds the display string; the checks below use the platform sets, which
        /// can hold more characters, such as control characters.
        /// </summary>
        private static char[] invalidFileNameCharsForDisplay = new char[] { '/', '\\', ':', '?', '*', '"', '<', '>', '|' };
        private static char[] invalidFileNameChars = Path.GetInvalidFileNameChars();
        private static char[] invalidPathChars = Path.GetInvalidPathChars();
        
        public static bool IsInvalidFileNameChar(char c)
        {
            return invalidPathChars.Contains(c) || invalidFileNameChars.Contains(c);
        }

        public static bool ContainsInvalidFileNameChars(string str)
        {
            if (str == null) throw new ArgumentNullException("str");
            for (int i = 0; i < str.Length; i++)
            {
                if (IsInvalidFileNameChar(str[i])) return true;
            }
            return false;
        }

        public static string InvalidFileNameCharsForDisplay
        {
            get { return new string(invalidFileNameCharsForDisplay); }
        }

        public static bool ContainsPath(IList<string> paths, string path)
        {
            if (paths == null) throw new ArgumentNullException("paths");
            bool contained = false;
            for (int i = 0; i < paths.Count; i++)
            {
                string existingPath = paths[i];
                // String.Compare with ignoreCase true matches "C:\A.txt" against "c:\a.txt"; a
                // null path matches only a null entry.
                if (String.Compare(existingPath, path, true) == 0)
                {
                    contained = true;
                    break;
                }
            }
            return contained;
        }

    }
}
