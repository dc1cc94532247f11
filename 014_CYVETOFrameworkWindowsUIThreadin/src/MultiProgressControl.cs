using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using CYVETO.Framework.WindowsUI.Threading;


namespace CYVETO.Framework.WindowsUI.Threading
{
	/// <summary>
	/// Handler signature for an event that reports completion of several tasks.
	/// </summary>
	public delegate void MultiTasksCompletedEventHandler(object sender, MultiTasksCompletedEventArgs e);

	/// <summary>
	/// Summary description for ProgressControl.
	/// </summary>
	public class MultiProgressControl : System.Windows.Forms.UserControl
	{
		private System.Windows.Forms.ProgressBar mainProgressBar;
		private System.Windows.Forms.ColumnHeader descriptionColumn;
		private System.Windows.Forms.ColumnHeader detailsColumn;
		private System.Windows.Forms.ColumnHeader progressColumn;
		private System.Windows.Forms.Button cancelButton;
		private System.Windows.Forms.Button cancelAllButton;
		private System.Windows.Forms.ListView taskDetailsListView;
		private System.Windows.Forms.Label completedTaskLabel;
		private System.Windows.Forms.ImageList iconImageList;
		private System.Windows.Forms.TabPage tasksTabPage;
		private System.Windows.Forms.TabPage errorsTabPage;
		private System.Windows.Forms.ListView errorsListView;
		private System.Windows.Forms.ImageList errorImageList;
		private System.Windows.Forms.ColumnHeader errorDetailsColumn;
		private System.Windows.Forms.TabControl mTabControl;
		private System.Windows.Forms.ContextMenuStrip ErrorListContextMenu;
		private System.Windows.Forms.ToolStripMenuItem copyToolStripMenuItem;
		private System.ComponentModel.IContainer components;

		private bool useOrderedDependancy;
		private bool useOrderedExecution;

		private bool useRetryAbortCancelOnFailed;

		private bool tasksCompletedRaised;

		#region Public TaskCompleted and TasksCompleted Event Members

		/// <summary>
		/// The delegate for the Workers Completed event. Methods must adhear to this signature.
		/// </summary>
		public delegate void TaskCompletedEventHandler(object sender, TaskCompletedEventArgs e);

		/// <summary>
		/// The delegate for the All Tasks Completed event. Methods must adhear to this signature.
		/// </summary>
		public delegate void TasksCompletedEventHandler(object sender, System.EventArgs e);
		#endregion

		/// <summary>
		/// <para>
		/// A collection of tasks to peform. The tasks will be performed
		/// in the order the tasks appear in the collection.
		/// </para>
		/// A task would typically encapsulate a file download or batch business logic execution.
		/// </summary>
		private ProgressWorkerCollection tasks = new ProgressWorkerCollection();

		/// <summary>
		/// <para>
		/// If set to true (default), Exceptions that occur while executing tasks will be passed 
		/// up the stack to the caller. If set to false the error will be reported visually, but 
		/// not to the caller.
		/// <para>
		/// Caution: You must wrap the Start() command in a try catch block to catch the exceptions.
		/// </para>
		/// </summary>
		private bool allowBubbleExceptions = true;

		/// <summary>
		/// Collection containing all task details.
		/// </summary>
		protected TaskDetail[] TaskDetails = new TaskDetail[0];

		private TasksCompletedEventHandler tasksCompletedHandler;
		private TaskCompletedEventHandler taskCompletedHandler;
		private ProgressChangedEventHandler progressChangedHandler;

		/// <summary>
		/// Constructor for the MultiProgressControl.
		/// </summary>
		public MultiProgressControl()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			// The errors tab is removed until the first error or warning is published, so a fresh
			// control shows only the Tasks tab.
			HideErrorsTab();
		}

		/// <summary>
		/// Dispose Method<br/>
		/// Disposes of the resources (other than memory) used by the control
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MultiProgressControl));
			this.mainProgressBar = new System.Windows.Forms.ProgressBar();
			this.taskDetailsListView = new System.Windows.Forms.ListView();
			this.descriptionColumn = new System.Windows.Forms.ColumnHeader();
			this.progressColumn = new System.Windows.Forms.ColumnHeader();
			this.detailsColumn = new System.Windows.Forms.ColumnHeader();
			this.iconImageList = new System.Windows.Forms.ImageList(this.components);
			this.cancelButton = new System.Windows.Forms.Button();
			this.cancelAllButton = new System.Windows.Forms.Button();
			this.completedTaskLabel = new System.Windows.Forms.Label();
			this.mTabControl = new System.Windows.Forms.TabControl();
			this.tasksTabPage = new System.Windows.Forms.TabPage();
			this.errorsTabPage = new System.Windows.Forms.TabPage();
			this.errorsListView = new System.Windows.Forms.ListView();
			this.errorDetailsColumn = new System.Windows.Forms.ColumnHeader();
			this.errorImageList = new System.Windows.Forms.ImageList(this.components);
			this.ErrorListContextMenu = new System.Windows.Forms.ContextMenuStrip(this.components);
			this.copyToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.mTabControl.SuspendLayout();
			this.tasksTabPage.SuspendLayout();
			this.errorsTabPage.SuspendLayout();
			this.ErrorListContextMenu.SuspendLayout();
			this.SuspendLayout();
			// 
			// mainProgressBar
			// 
			this.mainProgressBar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right));
			this.mainProgressBar.Location = new System.Drawing.Point(0, 16);
			this.mainProgressBar.Name = "mainProgressBar";
			this.mainProgressBar.Size = new System.Drawing.Size(536, 16);
			this.mainProgressBar.TabIndex = 4;
			// 
			// taskDetailsListView
			// 
			this.taskDetailsListView.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
			this.taskDetailsListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.descriptionColumn,
            this.progressColumn,
            this.detailsColumn});
			this.taskDetailsListView.FullRowSelect = true;
			this.taskDetailsListView.GridLines = true;
			this.taskDetailsListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
			this.taskDetailsListView.Location = new System.Drawing.Point(8, 8);
			this.taskDetailsListView.Name = "taskDetailsListView";
			this.taskDetailsListView.Size = new System.Drawing.Size(512, 177);
			this.taskDetailsListView.StateImageList = this.iconImageList;
			this.taskDetailsListView.TabIndex = 6;
			this.taskDetailsListView.UseCompatibleStateImageBehavior = false;
			this.taskDetailsListView.View = System.Windows.Forms.View.Details;
			this.taskDetailsListView.Resize += new System.EventHandler(this.taskDetailsListView_Resize);
			this.taskDetailsListView.SelectedIndexChanged += new System.EventHandler(this.taskDetailsListView_SelectedIndexChanged);
			// 
			// descriptionColumn
			// 
			this.descriptionColumn.Text = "Task";
			this.descriptionColumn.Width = 146;
			// 
			// progressColumn
			// 
			this.progressColumn.Text = "Progress";
			this.progressColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
			this.progressColumn.Width = 72;
			// 
			// detailsColumn
			// 
			this.detailsColumn.Text = "Details";
			this.detailsColumn.Width = 290;
			// 
			// iconImageList
			// 
			this.iconImageList.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("iconImageList.ImageStream")));
			this.iconImageList.TransparentColor = System.Drawing.Color.Transparent;
			this.iconImageList.Images.SetKeyName(0, "");
			this.iconImageList.Images.SetKeyName(1, "");
			this.iconImageList.Images.SetKeyName(2, "");
			this.iconImageList.Images.SetKeyName(3, "");
			this.iconImageList.Images.SetKeyName(4, "");
			this.iconImageList.Images.SetKeyName(5, "");
			this.iconImageList.Images.SetKeyName(6, "");
			// 
			// cancelButton
			// 
			this.cancelButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.cancelButton.Location = new System.Drawing.Point(445, 191);
			this.cancelButton.Name = "cancelButton";
			this.cancelButton.Size = new System.Drawing.Size(75, 23);
			this.cancelButton.TabIndex = 10;
			this.cancelButton.Text = "Ca&ncel";
			this.cancelButton.Click += new System.EventHandler(this.cancelButton_Click);
			// 
			// cancelAllButton
			// 
			this.cancelAllButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.cancelAllButton.Location = new System.Drawing.Point(364, 191);
			this.cancelAllButton.Name = "cancelAllButton";
			this.cancelAllButton.Size = new System.Drawing.Size(75, 23);
			this.cancelAllButton.TabIndex = 9;
			this.cancelAllButton.Text = "Cancel &All";
			this.cancelAllButton.Click += new System.EventHandler(this.cancelAllButton_Click);
			// 
			// completedTaskLabel
			// 
			this.completedTaskLabel.Location = new System.Drawing.Point(0, 0);
			this.completedTaskLabel.Name = "completedTaskLabel";
			this.completedTaskLabel.Size = new System.Drawing.Size(208, 16);
			this.completedTaskLabel.TabIndex = 11;
			this.completedTaskLabel.Text = "{0} of {1} tasks competed";
			// 
			// mTabControl
			// 
			this.mTabControl.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
			this.mTabControl.Controls.Add(this.tasksTabPage);
			this.mTabControl.Controls.Add(this.errorsTabPage);
			this.mTabControl.ImageList = this.iconImageList;
			this.mTabControl.Location = new System.Drawing.Point(0, 40);
			this.mTabControl.Name = "mTabControl";
			this.mTabControl.SelectedIndex = 0;
			this.mTabControl.Size = new System.Drawing.Size(536, 248);
			this.mTabControl.TabIndex = 12;
			// 
			// tasksTabPage
			// 
			this.tasksTabPage.Controls.Add(this.taskDetailsListView);
			this.tasksTabPage.Controls.Add(this.cancelAllButton);
			this.tasksTabPage.Controls.Add(this.cancelButton);
			this.tasksTabPage.Location = new System.Drawing.Point(4, 23);
			this.tasksTabPage.Name = "tasksTabPage";
			this.tasksTabPage.Size = new System.Drawing.Size(528, 221);
			this.tasksTabPage.TabIndex = 0;
			this.tasksTabPage.Text = "Tasks";
			// 
			// errorsTabPage
			// 
			this.errorsTabPage.Controls.Add(this.errorsListView);
			this.errorsTabPage.ImageIndex = 4;
			this.errorsTabPage.Location = new System.Drawing.Point(4, 23);
			this.errorsTabPage.Name = "errorsTabPage";
			this.errorsTabPage.Size = new System.Drawing.Size(528, 221);
			this.errorsTabPage.TabIndex = 1;
			this.errorsTabPage.Text = "Errors";
			// 
			// errorsListView
			// 
			this.errorsListView.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
			this.errorsListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.errorDetailsColumn});
			this.errorsListView.ContextMenuStrip = this.ErrorListContextMenu;
			this.errorsListView.FullRowSelect = true;
			this.errorsListView.GridLines = true;
			this.errorsListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
			this.errorsListView.LabelEdit = true;
			this.errorsListView.Location = new System.Drawing.Point(8, 8);
			this.errorsListView.Name = "errorsListView";
			this.errorsListView.Size = new System.Drawing.Size(512, 210);
			this.errorsListView.SmallImageList = this.errorImageList;
			this.errorsListView.TabIndex = 0;
			this.errorsListView.UseCompatibleStateImageBehavior = false;
			this.errorsListView.View = System.Windows.Forms.View.Details;
			// 
			// errorDetailsColumn
			// 
			this.errorDetailsColumn.Text = "Details";
			this.errorDetailsColumn.Width = 2000;
			// 
			// errorImageList
			// 
			this.errorImageList.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("errorImageList.ImageStream")));
			this.errorImageList.TransparentColor = System.Drawing.Color.Transparent;
			this.errorImageList.Images.SetKeyName(0, "");
			this.errorImageList.Images.SetKeyName(1, "");
			this.errorImageList.Images.SetKeyName(2, "");
			// 
			// ErrorListContextMenu
			// 
			this.ErrorListContextMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.copyToolStripMenuItem});
			this.ErrorListContextMenu.Name = "ErrorListContextMenu";
			this.ErrorListContextMenu.Size = new System.Drawing.Size(111, 26);
			// 
			// copyToolStripMenuItem
			// 
			this.copyToolStripMenuItem.Name = "copyToolStripMenuItem";
			this.copyToolStripMenuItem.Size = new System.Drawing.Size(152, 22);
			this.copyToolStripMenuItem.Text = "Copy";
			this.copyToolStripMenuItem.Click += new System.EventHandler(this.copyToolStripMenuItem_Click);
			// 
			// MultiProgressControl
			// 
			this.Controls.Add(this.mTabControl);
			this.Controls.Add(this.completedTaskLabel);
			this.Controls.Add(this.mainProgressBar);
			this.Name = "MultiProgressControl";
			this.Size = new System.Drawing.Size(536, 288);
			this.Load += new System.EventHandler(this.MultiProgressControl_Load);
			this.mTabControl.ResumeLayout(false);
			this.tasksTabPage.ResumeLayout(false);
			this.errorsTabPage.ResumeLayout(false);
			this.ErrorListContextMenu.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// <para>
		/// A collection of tasks to peform. The tasks will be performed
		/// in the order the tasks appear in the collection.
		/// </para>
		/// A task would typically encapsulate a file download or batch business logic execution.
		/// </summary>
		public ProgressWorkerCollection Tasks
		{
			get
			{
				return tasks;
			}
			set
			{
				// The detail array is resized to match the new collection but not filled; every
				// entry starts as the default TaskDetail until Start runs.
				TaskDetails = new TaskDetail[value.Count];
				tasks = value;
			}
		}

		/// <summary>
		/// The number of workers in progress.
		/// </summary>
		public int RunningWorkersCount
		{
			get
			{
				int i = 0;

				// Reads the detail array rather than the task collection, so the count reflects
				// states recorded on the UI thread, not whatever the workers are doing right now.
				foreach (TaskDetail td in TaskDetails)
				{
					if (td.State == TaskState.InProgress)
						i++;
				}
				return i;
			}
		}

		/// <summary>
		/// Indicates the execution status of all tasks <br/>
		/// <em>True</em> if every task passed <br/>
		/// <em>False</em> if any task failed, was not started or was cancelled
		/// </summary>
		public bool IsAllPassed
		{
			get
			{
				bool result = true;
				// With no tasks the loop never runs and this reports true.
				foreach (TaskDetail td in TaskDetails)
				{
					if (td.State != TaskState.Completed)
					{
						result = false;
						break;
					}
				}
				return result;
			}
		}


		/// <summary>
		/// Property to set or retreive the update task execution
		/// i.e. Do you want it to run in a pre-defined order
		/// one after the other, or as a free-for-all
		/// </summary>
		public bool UseOrderedExecution
		{
			get
			{
				return useOrderedExecution;
			}
			set
			{
				useOrderedExecution = value;
			}
		}

		/// <summary>
		/// Property to set or retreive whether the control will allow multiple processes
		/// to run out of sync on failure of a task in an ordered execution (for example
		/// a task dependant on an authenticated session will fail if the user cancels the
		/// sign-on process.) This property is only valid when UseOrderedExecution is set to true.
		/// </summary>
		public bool UseOrderedDependancy
		{
			get
			{
				return useOrderedDependancy;
			}
			set
			{
				useOrderedDependancy = value;
			}
		}

		/// <summary>
		/// <para>
		/// If set to true (default), Exceptions that occur while executing tasks will be passed 
		/// up the stack to the caller. If set to false the error will be reported visually, but 
		/// not to the caller.
		/// <para>
		/// Caution: You must wrap the Start() command in a try catch block to catch the exceptions.
		/// </para>
		/// </summary>
		public bool AllowBubbleExceptions
		{
			get
			{
				return allowBubbleExceptions;
			}
			set
			{
				allowBubbleExceptions = value;
			}
		}

		/// <summary>
		/// If set to true, upon completion of a background worker failing, the user will be
		/// presented with a modal dialog box asking if they would like to Retry the task, Abort
		/// the remaining task or attempt to continue with the remaining tasks.
		/// </summary>
		public bool UseRetryAbortCancelOnFailed
		{
			get
			{
				return useRetryAbortCancelOnFailed;
			}
			set
			{
				useRetryAbortCancelOnFailed = value;
			}
		}

		/// <summary>
		/// Event raised when the sequence of all tasks complete. 
		/// (Not raised at the individual task level)
		/// </summary>
		public event TasksCompletedEventHandler TasksCompleted
		{
			// Synchronized accessors lock on the instance, so subscribing from another thread
			// cannot lose a handler while the delegate is being combined.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				tasksCompletedHandler += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				tasksCompletedHandler -= value;
			}
		}


		/// <summary>
		/// Event raised when a task completes (passes or fails). Subscribe to 
		/// this event and inspect TaskCompletedEventArgs for a value indicating 
		/// whether the task completed or failed.
		/// </summary>
		public event TaskCompletedEventHandler TaskCompleted
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				taskCompletedHandler += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				taskCompletedHandler -= value;
			}
		}

		/// <summary>
		/// Event notification of progress changed.
		/// </summary>
		public event ProgressChangedEventHandler ProgressChanged
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				progressChangedHandler += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				progressChangedHandler -= value;
			}
		}

		/// <summary>
		/// Raise the TasksCompleted event.
		/// </summary>
		protected void OnTasksCompleted()
		{
			// The overall bar is hidden whenever the batch is reported finished; nothing in this
			// control shows it again.
			mainProgressBar.Visible = false;

			// Launch all subscribed event handlers
			if (tasksCompletedHandler != null)
			{
				tasksCompletedHandler(this, System.EventArgs.Empty);
			}
		}

		protected void OnTaskCompleted(IProgressWorker task, TaskState state)
		{
			// Launch all subscribed event handlers
			if (taskCompletedHandler != null)
			{
				taskCompletedHandler(this, new TaskCompletedEventArgs(task, state));
			}
		}

		protected void OnProgressChanged(ProgressChangedEventArgs e)
		{
			if (progressChangedHandler != null)
			{
				progressChangedHandler(this, e);
			}
		}

		/// <summary>
		/// Calling this method will cause the tasks to begin execution.
		/// </summary>
		public void Start()
		{
			HideErrorsTab();

			//clear items from list
			taskDetailsListView.Items.Clear();

			//clear items from error list
			errorsListView.Items.Clear();

			//add items to view collection based on the process collection
			TaskDetails = new TaskDetail[tasks.Count];
			tasksCompletedRaised = false;

			//refresh the controls (buttons etc)
			taskDetailsListView_SelectedIndexChanged(null, System.EventArgs.Empty);

			// Every row is added before any task is kicked off, because progress and completion
			// handlers index the list view by task position.
			int i;
			for (i = 0; i < Tasks.Count; i++)
			{
				IProgressWorker progressWorker = Tasks[i];

				ListViewItem item = new ListViewItem(new string[] {progressWorker.Description, "", ""});
				item.StateImageIndex = (int) TaskState.NotStarted;
				taskDetailsListView.Items.Add(item);
			}

			if (UseOrderedExecution)
			{
				// If we are NOT doing all tasks at once
				// then kickoff the first one
				// and then kickoff the second one when the first
				// one completes etc
				if (Tasks.Count > 0)
					KickOffTask(0);
			}
			else
			{
				// all tasks
				// kick off every task at once.
				int j;
				// All tasks start on thread-pool threads in one pass; their completions can arrive
				// in any order.
				for (j = 0; j < Tasks.Count; j++)
					KickOffTask(j);
			}
		}

		/// <summary>
		/// Kickoff the task with the given Index.
		/// </summary>
		private void KickOffTask(int taskIndex)
		{
			IProgressWorker worker = Tasks[taskIndex];
			// A handler is added on every kick-off, including a retry, so a retried worker gets
			// one more subscription each time and reports each progress change that many times.
			worker.ProgressChanged += new ProgressChangedEventHandler(task_ProgressChanged);
			// Reset runs before Run so a retried worker starts from a clean state.
			worker.Reset();
			ProgressWorkerRunDelegate runMethod = new ProgressWorkerRunDelegate(worker.Run);
			AsyncCallback cb = new AsyncCallback(task_CompleteCallback);
			// The delegate itself is passed as the async state so the callback can recover both
			// the worker (its Target) and the delegate needed for EndInvoke.
			runMethod.BeginInvoke(cb, runMethod);

			// Marked in progress only after BeginInvoke returns; the completion callback is
			// marshalled to the UI thread, so it cannot read the state before this line runs.
			TaskDetails[taskIndex].State = TaskState.InProgress;
		}



		private void task_CompleteCallback(IAsyncResult iar)
		{
			//if not on UI thread, use BeginInvoke
			if (InvokeRequired)
			{
				AsyncCallback cb = new AsyncCallback(task_CompleteCallback);
				// Re-posts this same callback onto the UI thread; all state and control updates
				// below must run there.
				BeginInvoke(cb, new object[] {iar});
			}
			else
			{
				ProgressWorkerRunDelegate runMethod = (ProgressWorkerRunDelegate) iar.AsyncState;
				IProgressWorker worker = (IProgressWorker) runMethod.Target;
				// The index is found by reference, so adding the same worker instance twice would
				// always resolve to the first position.
				int workerIndex = Tasks.IndexOf(worker);


				CompleteTask(runMethod, iar, workerIndex);
			}
		}

		/// <summary>
		/// Controls the debriefing stage of our wait for a thread
		/// to complete. Ends the asynchronous run, records the result,
		/// optionally asks the user whether to retry, abort or ignore a
		/// failed task, and kicks off the next task in an ordered execution.
		/// </summary>
		/// <param name="iar"></param>
		private void CompleteTask(ProgressWorkerRunDelegate runMethod, IAsyncResult iar, int index)
		{
			bool success = false;
			string exceptionMessage = String.Empty;

			try
			{
				// EndInvoke rethrows any exception raised inside Run, which sends it to the catch
				// block below.
				success = runMethod.EndInvoke(iar);

				//if operation was not cancelled
				if (TaskDetails[index].State != TaskState.Cancelled)
				{
					// A task the user cancelled keeps its Cancelled state even if Run later
					// returns true or false.
					TaskDetails[index].State = success ? TaskState.Completed : TaskState.Failed;

					if (success == false)
						PublishError(index, "Failed");
				}
			}
			catch (Exception ex)
			{
				// The message is kept so the retry dialog in the finally block can show it.
				exceptionMessage = ex.Message;
				//Alert the user with error message.
				HandleException(index, ex);

				// Bubbles up only the first exception in batch
				if (AllowBubbleExceptions)
					throw;
			}
			finally
			{
				// Set on Retry or Abort, so the ordered chain does not also start the next task
				// while the failed one is running again or after the rest were cancelled.
				bool actionChosen = false;

				//a background worker failed, decide what to do.
				if (!success && useRetryAbortCancelOnFailed && TaskDetails[index].State != TaskState.Cancelled)
				{
					// A task the user cancelled keeps its Cancelled state, so only failures reach
					// this dialog. Button2 makes Retry the default.
					DialogResult result =
						MessageBox.Show(this,
										"An error occurred on task: " + Tasks[index].Description + Environment.
												NewLine + Environment.NewLine + "Error Description:" +
										Environment.NewLine + exceptionMessage,
										Application.ProductName + " " + new Version(Application.ProductVersion).ToString(2),
										MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Error,
										MessageBoxDefaultButton.Button2);

					switch (result)
					{
						case (DialogResult.Retry):
							// run the failed task again
							actionChosen = true;
							// Retry puts the same index back in progress; its completion comes
							// through this method again, so the dialog can repeat until the user
							// stops retrying.
							KickOffTask(index);

							break;

						case (DialogResult.Abort):
							//cancel all remaining tasks
							actionChosen = true;
							for (int i = index + 1; i < Tasks.Count; i++)
								CancelTask(i, false);
							// Abort cancels only the tasks after this one; in an unordered run,
							// earlier tasks still running are left alone.
							break;

						case (DialogResult.Ignore):
							break;
					}
				}

				//to start another task batch at the end of the batch
				if (!actionChosen && UseOrderedExecution && index < (tasks.Count - 1))
				{
					//if we need them all
					if (UseOrderedDependancy)
					{
						// Notify of task cancellation if dependant upon a task 
						if (TaskDetails[index].State == TaskState.Cancelled ||
						    TaskDetails[index].State == TaskState.Failed)
						{
							//just get out. We need them all.
							for (int i = index + 1; i < Tasks.Count; i++)
							{
								// Under ordered dependancy a cancelled or failed task stops the
								// chain: every later task is cancelled instead of started.
								CancelTask(i, false);
							}
						}
						else
						{
							KickOffTask(index + 1);
						}
					}
					else
						KickOffTask(index + 1);
				}

				// Runs after the next task is kicked off, so the overall count already sees that
				// task as in progress and does not report the batch finished early.
				EndTaskUI(index);

				// Handlers receive the final state after the UI is updated; with bubbling on, this
				// still runs before the exception leaves the method.
				OnTaskCompleted(Tasks[index], TaskDetails[index].State);
			}
		}

		#region Event Handlers

		private void task_ProgressChanged(object sender, ProgressChangedEventArgs e)
		{
			//if not on UI thread, use BeginInvoke
			if (InvokeRequired)
			{
				ProgressChangedEventHandler pceh = new ProgressChangedEventHandler(task_ProgressChanged);
				BeginInvoke(pceh, new object[] {sender, e});
			}
			else
			{
				IProgressWorker currentWorker = null;

				if (sender is IProgressWorker)
					currentWorker = (IProgressWorker) sender;

				// Guards against progress reported before Start has filled the list.
				if (currentWorker != null && taskDetailsListView.Items.Count > 0)
				{
					int index = Tasks.IndexOf(currentWorker);
					ListViewItem row = taskDetailsListView.Items[index];

					//clean the values
					if (e.Percentage > 100)
						e.Percentage = 100;

					if (e.Percentage < 0)
						e.Percentage = 0;

					// The value is clamped to 0 to 100 before being displayed or stored, because
					// the overall bar value is taken from the average of these values.
					row.SubItems[1].Text = String.Format("{0}%", e.Percentage);
					row.SubItems[2].Text = CleanMessage(e.Message);

					TaskDetails[index].Percentage = e.Percentage;

					UpdateProgressUI();
				}
			}
		}

		#endregion

		/// <summary>
		/// Determine how much progress has been made with
		/// the current submission.
		/// </summary>
		private void UpdateProgressUI()
		{
			double percentProgressTotal = 0, percentTotal;
			int totalComplete = 0, totalIncomplete = 0, totalVoid = 0;

			RefreshTaskDetails();

			//determine running total of completed files
			int i;
			for (i = 0; i < TaskDetails.Length; i++)
			{
				percentProgressTotal += TaskDetails[i].Percentage;
				totalComplete += (TaskDetails[i].State == TaskState.Completed) ? 1 : 0;
				totalIncomplete += (TaskDetails[i].State == TaskState.InProgress) ? 1 : 0;
				totalVoid += (TaskDetails[i].State == TaskState.NotStarted) ? 1 : 0;
			}

			//update progress bars
			percentTotal = percentProgressTotal/TaskDetails.Length;

			if (Double.IsNaN(percentTotal))
				percentTotal = 0d;

			// Default for the value reported through ProgressChanged when no branch below changes
			// it.
			int progress = mainProgressBar.Minimum;

			if (totalIncomplete > 0)
			{
				// Example: three tasks at 100, 50 and 0 average to 50, giving a bar value of 50.
				// This assumes the bar keeps its 0 to 100 range.
				progress = (int) Math.Round(percentTotal);
				mainProgressBar.Value = progress;
			}
			else if (Tasks.Count == 0)
			{
				// don't show if done, and no tasks
				progress = mainProgressBar.Minimum;
				mainProgressBar.Value = progress;
			}
			else if (totalVoid > 0)
			{
				// don't show if done, but tasks were not started
				progress = mainProgressBar.Minimum;
				mainProgressBar.Value = progress;
			}
			else
			{
				//all done
				progress = mainProgressBar.Maximum;
				mainProgressBar.Value = progress;
				if (errorsListView.Items.Count > 0)
					mTabControl.SelectedTab = errorsTabPage;
				// Fires once per batch; later refreshes that find the same end state do not raise
				// the completed event again.
				if (!tasksCompletedRaised)
				{
					tasksCompletedRaised = true;
					OnTasksCompleted();
				}
			}

			//display completed summary
			string completedDisplayText = String.Format("{0} of {1} have completed successfully",
			                                            totalComplete, TaskDetails.Length);
			completedTaskLabel.Text = completedDisplayText;

			//check if cancel all should be enabled
			cancelAllButton.Enabled = (GetCancellableCount() > 0);

			// Raised on every refresh, not only on change, with an empty message.
			OnProgressChanged(new ProgressChangedEventArgs(String.Empty, progress));
		}

		/// <summary>
		/// Set any final UI elements to done for a particular task.
		/// </summary>
		private void EndTaskUI(int index)
		{
			//force UI to end state
			TaskDetails[index].Percentage = 100;

			//update the progress bar
			UpdateProgressUI();

			//update the listview
			ListViewItem item = taskDetailsListView.Items[index];
			// The progress column switches from a percentage to the state name once a task ends.
			item.SubItems[1].Text = TaskDetails[index].State.ToString();
			// The state's numeric value is used as the icon index, so the order of TaskState
			// values must match the order of images in iconImageList.
			item.StateImageIndex = Convert.ToInt32(TaskDetails[index].State);
		}

		/// <summary>
		/// Display exception visually on the form.
		/// </summary>
		private void HandleException(int index, Exception e)
		{
			//update the state to reflect a fail.
			TaskDetails[index].State = TaskState.Failed;

			//visual feedback
			PublishError(index, e.Message);
		}

		/// <summary>
		/// Displays a visual representation of an error..
		/// </summary>
		private void PublishError(int index, string message)
		{
			//format message
			string errorMessage = String.Format("{0} - {1}", Tasks[index].Description, CleanMessage(message));

			errorsListView.Items.Add(errorMessage, 0);
			ShowErrorsTab();
		}

		/// <summary>
		/// Displays a visual representation of a warning..
		/// </summary>
		private void PublishWarning(int index, string message)
		{
			//format message
			string warningMessage = String.Format("{0} - {1}", Tasks[index].Description, CleanMessage(message));

			errorsListView.Items.Add(warningMessage, 1);
			ShowErrorsTab();
		}

		private void HideErrorsTab()
		{
			if (mTabControl.TabPages.Contains(errorsTabPage))
				mTabControl.TabPages.Remove(errorsTabPage);
		}

		private void ShowErrorsTab()
		{
			if (!mTabControl.TabPages.Contains(errorsTabPage))
				mTabControl.TabPages.Add(errorsTabPage);
		}


		/// <summary>
		/// Cancel's the task whether it is running, or actually just cancel's it.
		/// </summary>
		private void CancelTask(int index, bool byUser)
		{
			IProgressWorker worker = Tasks[index];

			// Only tasks that have not finished can be cancelled; calling this on a completed,
			// failed or cancelled task does nothing.
			if (TaskDetails[index].State == TaskState.NotStarted || TaskDetails[index].State == TaskState.InProgress)
			{
				// The state is set before Cancel so that CompleteTask, when the worker returns,
				// sees Cancelled and keeps it.
				TaskDetails[index].State = TaskState.Cancelled;

				worker.Cancel();
				EndTaskUI(index);

				if (byUser)
				{
					PublishWarning(index, String.Format("Cancelled by user"));
				}
				else if (!byUser && UseOrderedExecution && UseOrderedDependancy)
				{
					// Notify of task cancellation if dependant upon a task 
					for (int i = 0; i < tasks.Count; i++)
					{
						if (TaskDetails[i].State == TaskState.Cancelled || TaskDetails[i].State == TaskState.Failed)
						{
							// The warning names the first cancelled or failed task in the list,
							// which is not always the one that started the chain.
							PublishWarning(index, String.Format("Cancelled due to dependancy on {0}", Tasks[i].Description));
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Gets the number of processes that are cancellable.
		/// </summary>
		private int GetCancellableCount()
		{
			int cancellableCount = 0;

			//refresh internal collection
			RefreshTaskDetails();

			int i;
			for (i = 0; i < Tasks.Count; i++)
			{
				if (TaskDetails[i].State == TaskState.InProgress
				    || TaskDetails[i].State == TaskState.NotStarted)
					cancellableCount++;
			}
			return cancellableCount;
		}

		/// <summary>
		/// Gets the number of processes in the selected collection that are cancellable.
		/// </summary>
		private int GetCancellableCount(ListView.SelectedIndexCollection indices)
		{
			int cancellableCount = 0;

			//refresh internal collection
			RefreshTaskDetails();

			foreach (int i in indices)
			{
				if (TaskDetails[i].State == TaskState.InProgress
				    || TaskDetails[i].State == TaskState.NotStarted)
					cancellableCount++;
			}
			return cancellableCount;
		}


		/// <summary>
		/// <para>Tiny method for cleaning newline data from strings.</para>
		/// Takes a passed <see cref="String"/> and removes carriage return
		/// and replaces new line characters with spaces.
		/// </summary>
		/// <param name="message">A message to clean.</param>
		/// <returns>The message with no new lines.</returns>
		private string CleanMessage(string message)
		{
			string cleaned = message;
			cleaned = cleaned.Replace("\r", "");
			cleaned = cleaned.Replace("\n", " ");
			return cleaned;
		}

		/// <summary>
		/// Check we have a set of progress objects that are the same size as the task details.
		/// </summary>
		private void RefreshTaskDetails()
		{
			// Grows the array only when it is shorter than the task list; it is never shrunk, and
			// a new array discards all recorded states.
			if (TaskDetails.GetUpperBound(0) < (tasks.Count - 1))
				TaskDetails = new TaskDetail[tasks.Count];
		}

		/// <summary>
		/// Cancels Selected Tasks
		/// </summary>
		private void cancelButton_Click(object sender, System.EventArgs e)
		{
			foreach (int i in taskDetailsListView.SelectedIndices)
			{
				// foreach- reset to a state which will cancel.
				CancelTask(i, true);
			}
		}

		/// <summary>
		/// Cancels all Tasks
		/// </summary>
		private void cancelAllButton_Click(object sender, System.EventArgs e)
		{
			//cancel all
			for (int i = 0; i < Tasks.Count; i++)
				CancelTask(i, true);
		}

		private void taskDetailsListView_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			cancelButton.Enabled = (GetCancellableCount(taskDetailsListView.SelectedIndices) > 0);
		}

		/// <summary>
		/// Force an update of UI on first load.
		/// </summary>
		private void MultiProgressControl_Load(object sender, System.EventArgs e)
		{
			UpdateProgressUI();
		}

		/// <summary>
		/// Make the track column autosizeable upon resize of control (works for design & runtime)
		/// </summary>
		private void taskDetailsListView_Resize(object sender, System.EventArgs e)
		{
			descriptionColumn.Width = 146;
			progressColumn.Width = 72;

			// Example: a 528 pixel display width leaves 528 - 146 - 72 = 310 pixels for the
			// details column.
			int availableWidth = taskDetailsListView.DisplayRectangle.Width - descriptionColumn.Width - progressColumn.Width;

			/* handles horizontal scrollers. resize works out that we need a horizontal scroller
			 * if the width of the column autosized to is less than the minimum size.
			 */
			if (availableWidth > 120)
				detailsColumn.Width = availableWidth;
			else
				detailsColumn.Width = 120;
		}

		private void copyToolStripMenuItem_Click(object sender, EventArgs e)
		{
			if (errorsListView.FocusedItem != null)
				Clipboard.SetText(errorsListView.FocusedItem.Text);
		}

		#region Nested type: TaskDetail

		protected struct TaskDetail
		{
			public TaskState State;
			public int Percentage;
		}

		#endregion
	}

	/// <summary>
	/// Thrown when a background worker is cancelled.
	/// </summary>
	public class WorkerCancelledException : ApplicationException
	{
		/// <summary>
		/// Default constructor
		/// </summary>
		public WorkerCancelledException()
		{
		}

		/// <summary>
		/// Constructor with user friendly message
		/// </summary>
		/// <param name="message">Message given when exception is thrown.</param>
		public WorkerCancelledException(string message)
			: base(message)
		{
		}
	}
}
