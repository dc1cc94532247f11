using System;

namespace CYVETO.Framework.WindowsUI.Threading
{
    /// <summary>
    /// Summary description for TaskCompletedArgs.
    /// </summary>
    public class TaskCompletedEventArgs : EventArgs
    {
        private IProgressWorker task;

        private TaskState completionState;
        /// <summary>
	    /// Empty Constructor required as per the 
	    /// .NET spec for the EventArgs class
	    /// </summary>
	    public TaskCompletedEventArgs()
	    {
	    }


	    /// <summary>
	    /// A typical constructor for this class
	    /// </summary>
	    public TaskCompletedEventArgs(IProgressWorker task, TaskState completionState) 
            : this()
	    {
		    // Setting through the properties keeps this constructor behaving the same as assigning
		    // them after using the empty constructor.
		    Task = task;
            CompletionState = completionState;
	    }

	    /// <summary>
	    /// Property to hold the task that completed
	    /// </summary>
        public IProgressWorker Task
	    {
		    get { return task; }
		    set { task = value; }
	    }

        /// <summary>
        /// Property for holding whether the task succeeded.
        /// </summary>
        public TaskState CompletionState
        {
            get { return completionState; }
            // The state is settable, so a handler that changes it changes what later handlers on
            // the same event see.
            set { completionState = value; }
        }
    }
}
