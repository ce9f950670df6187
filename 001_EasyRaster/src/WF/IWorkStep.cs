/*
 * Contract for one workflow step, identified by Id and WorkflowId and ordered by Position; Execute
 * reports its outcome as a WorkStepResult.
 */
using System;

namespace EasyRaster.WF
{
    public interface IWorkStep
    {
        Int32 TypeId { get; }

        string StepName { get; set; }

        int Position { get; set; }

        System.Guid WorkflowId { get; set;}

        System.Guid Id { get; set; }

        bool ExecutesSynchronous { get; }

        WorkStepResult Execute();

        void Reset(bool toRepeat);

        void Skip();

        void NewId(System.Guid newWorkflowId);
    }
}
