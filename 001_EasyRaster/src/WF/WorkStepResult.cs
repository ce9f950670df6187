using System.Linq;

namespace EasyRaster.WF
{
    /// <summary>
    /// Possible results from an execute of a WorkStep.
    /// </summary>
    public enum WorkStepResult
    {
        /// <summary>
        /// The execution failed.
        /// </summary>
        Failed,
        /// <summary>
        /// The execution was successfull.
        /// </summary>
        Success,
        /// <summary>
        /// The execution is done, no need for further executes.
        /// </summary>
        Done
    }
}
