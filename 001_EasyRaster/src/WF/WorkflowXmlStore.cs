/*
 * Keeps each workflow in its own XML file in DataStorage.DataDirectory, named after the workflow's
 * Id. Save and Delete both derive the path from the Id alone, and LoadAll reads every *.wfxml file
 * in that directory. CheckConsistency rewrites existing workflow files in place, replacing the
 * DIN_A spellings of paper formats with the DinA spellings.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace EasyRaster.WF
{
    /// <summary>
    /// Implements WorkflowStore in XML files.
    /// </summary>
    public class WorkflowXmlStore : WorkflowStore
    {
        public WorkflowXmlStore()
            : base()
        {
        }
        
        /// <summary>
        /// Deleting a workflow whose file does not exist does nothing; a null workflow fails with
        /// NullReferenceException when the file name is built.
        /// </summary>
        public override void Delete(Workflow workflow)
        {
            string path = CalcWorkflowPath(workflow);
            if (File.Exists(path))
            {
                File.Delete(path);
            }
        }

        public override void Save(Workflow workflow)
        {
            if (workflow == null) throw new ArgumentNullException("workflow");
            string path = CalcWorkflowPath(workflow);
            workflow.SaveToXml(path); 
        }

        /// <summary>
        /// Directory.GetFiles throws if the data directory is missing, and any file that fails to
        /// load stops the whole call; the list keeps GetFiles order, which is not guaranteed to be
        /// sorted.
        /// </summary>
        public override IList<Workflow> LoadAll()
        {
            List<Workflow> result = new List<Workflow>();
            var files = Directory.GetFiles(DataStorage.DataDirectory, "*.wfxml");
            foreach (var s in files)
            {
                Workflow wf = Workflow.LoadFromXml(s);
                result.Add(wf);
            }
            return result;
        }

        private static string CalcWorkflowPath(Workflow workflow)
        {
            return Path.Combine(DataStorage.DataDirectory, CalcWorkflowFileName(workflow));
        }

        private static string CalcWorkflowFileName(Workflow workflow)
        {
            // Guid.ToString gives the hyphenated 36-character form, so saving a workflow again
            // with the same Id overwrites its earlier file.
            return "WF_" + workflow.Id.ToString() + ".wfxml";
        }

        public static void CheckConsistency()
        {
            // update WorkFlow XML files if respective format has changed since last update
            var files = Directory.GetFiles(DataStorage.DataDirectory, "*.wfxml");
            foreach (var filePath in files)
            {
                CheckWorkflowXmlFile(filePath);
            }
        }

        /// <summary>
        /// Updates a WorkflowXml file if respectiv format has changed since last update.
        /// </summary>
        private static void CheckWorkflowXmlFile(string path)
        {
            string xml = null;
            using (StreamReader sr = new StreamReader(path))
            {  
                xml = sr.ReadToEnd();  
            }

            bool fileChanged = false;

            // Rename DIN_A5 to DinA5 in *.wfxml
            string[] someDinNames = new string[] { "DIN_A0", "DIN_A1", "DIN_A2", "DIN_A3", "DIN_A4", "DIN_A5", "DIN_A6", "DIN_A7" };
            string[] someReplacementNames = new string[] { "DinA0", "DinA1", "DinA2", "DinA3", "DinA4", "DinA5", "DinA6", "DinA7" };
            // Plain text replacement over the whole file, so "DIN_A4" becomes "DinA4" wherever it
            // appears. The new names never contain the old ones, so a second run finds nothing and
            // leaves the file unwritten.
            for (int index = 0; index < someDinNames.Length; index++)
			{
                if (xml.Contains(someDinNames[index]))
                {
                    xml = xml.Replace(someDinNames[index], someReplacementNames[index]);
                    fileChanged = true;
                }
			}
            
            if (fileChanged)
            {
                using (StreamWriter sw = new StreamWriter(path)) 
                {
                    sw.Write(xml);
                }
            }
        }
    }
}
