/*
 * Workflow lifecycle states; Undefined is explicitly 7, so values 5 and 6 are unused.
 */
namespace EasyRaster.WF
{
    public enum WorkflowStatus
    {
        Loaded,
        Started,
        Paused,
        Stopped,
        Ejected,
        Undefined = 7
    }

}
