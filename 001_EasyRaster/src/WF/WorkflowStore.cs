using System.Collections.Generic;
using System.Xml.Serialization;

namespace EasyRaster.WF
{
    /// <summary>
    /// Base class for Workflow storage.
    /// </summary>
    public abstract class WorkflowStore
    {
        /// <summary>
        /// Deletes the given Workflow.
        /// </summary>
        /// <param name="workflow">Workflow to delete.</param>
        public abstract void Delete(Workflow workflow);

        /// <summary>
        /// Saves the given Workflow.
        /// </summary>
        /// <param name="workflow">Workflow to save.</param>
        public abstract void Save(Workflow workflow);

        /// <summary>
        /// Loads all available Workflows.
        /// </summary>
        /// <returns>List of Workflows.</returns>
        public abstract IList<Workflow> LoadAll();
    }
}
