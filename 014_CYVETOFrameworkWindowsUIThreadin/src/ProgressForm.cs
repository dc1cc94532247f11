using System;
using System.Windows.Forms;
namespace CYVETO.Framework.WindowsUI.Threading
{
	#region ProgressForm Class

	/// <summary>
	/// Summary description for ProgressForm.
	/// </summary>
	public class ProgressForm : BaseForm
	{
		#region Fields

		// Delegates
		public delegate void SetTextCallback(string text);

		// Form designer variables
		private ProgressControl progressControl;
		private System.ComponentModel.Container components = null;

		// Local
		private string title = "Status";
		private bool autoClose;
		private bool autoStart;
		private bool canClose;
		private TaskState lastTaskState;

		#endregion Fields

		#region Constructors

		/// <summary>
		/// Initializes a new instance of the <see cref="ProgressForm"/> class.
		/// </summary>
		/// <param name="task">The task.</param>
		public ProgressForm(IProgressWorker task, bool autoStart, bool autoClose) : this(task, autoStart)
		{
			AutoClose = autoClose;
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="ProgressForm"/> class.
		/// </summary>
		/// <param name="task">The task.</param>
		public ProgressForm(IProgressWorker task, bool autoStart) : this(task)
		{
			AutoStart = autoStart;
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="ProgressForm"/> class.
		/// </summary>
		/// <param name="task">The task.</param>
		public ProgressForm(IProgressWorker task) : this()
		{
			Task = task;
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="ProgressForm"/> class.
		/// </summary>
		public ProgressForm() : base()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
			// Esc maps to the control's cancel button, which also acts as the finish button after
			// completion.
			this.CancelButton = progressControl.CancelButton;
		}

		#endregion Constructors

		#region Properties

		/// <summary>
		/// Gets or sets the task.
		/// </summary>
		/// <value>The task.</value>
		public IProgressWorker Task
		{
			get
			{
				return progressControl.Task;
			}
			set
			{
				// Set the new one
				progressControl.Task = value;
				// The handler is added on every set and never removed from a previous task.
				// Setting null throws here, after the control already holds null.
				Task.ProgressChanged += new ProgressChangedEventHandler(Task_ProgressChanged);
			}
		}

		/// <summary>
		/// Gets or sets the text to show when complete.
		/// </summary>
		/// <value>The text to show when complete.</value>
		public string SucessText
		{
			get
			{
				return progressControl.SucessText;
			}
			set
			{
				progressControl.SucessText = value;
			}
		}

		/// <summary>
		/// Gets or sets the failure text.
		/// </summary>
		/// <value>The failure text.</value>
		public string FailureText
		{
			get
			{
				return progressControl.FailureText;
			}
			set
			{
				progressControl.FailureText = value;
			}
		}

		/// <summary>
		/// Gets or sets the auto close value.
		/// </summary>
		/// <value>The auto close value.</value>
		public bool AutoClose
		{
			get
			{
				return autoClose;
			}
			set
			{
				autoClose = value;
			}
		}

		/// <summary>
		/// Gets or sets the auto start value.
		/// </summary>
		/// <value>The auto start value.</value>
		public bool AutoStart 
		{
			get
			{
				return autoStart;
			}
			set
			{
				autoStart = value;
			}
		}

		/// <summary>
		/// Gets or sets whether we should allow string task errors to be re-thrown.
		/// </summary>
		/// <value>The allow exceptions.</value>
		public bool AllowBubbleExceptions
		{
			get
			{
				return progressControl.AllowBubbleExceptions;
			}
			set
			{
				progressControl.AllowBubbleExceptions = value;
			}
		}

		/// <summary>
		/// Gets or sets whether we should display the time taken to finish the task.
		/// </summary>
		/// <value><c>true</c> if we should show the time taken; otherwise, <c>false</c>.</value>
		public bool ShowTimeTaken
		{
			get
			{
				return progressControl.ShowTimeTaken;
			}
			set
			{
				progressControl.ShowTimeTaken = value;
			}
		}

		/// <summary>
		/// Gets or sets whether we can cancel the task.
		/// </summary>
		/// <value><c>true</c> if we should cancel the task; otherwise, <c>false</c>.</value>
		public bool CancelEnabled
		{
			get
			{
				return progressControl.CancelEnabled;
			}
			set
			{
				progressControl.CancelEnabled = value;
			}
		}

		/// <summary>
		/// Gets or sets whether we should confirm just before we exec the cancel of the task.
		/// </summary>
		/// <value><c>true</c> if we should confirm before we cancel the task; otherwise, <c>false</c>.</value>
		public bool ConfirmOnCancel
		{
			get
			{
				return progressControl.ConfirmOnCancel;
			}
			set
			{
				progressControl.ConfirmOnCancel = value;
			}
		}

		/// <summary>
		/// Gets or sets the title to append to the percentage done text.
		/// </summary>
		/// <value>The title.</value>
		public string Title
		{
			get
			{
				return title;
			}
			set
			{
				title = value;
				// Setting the title also replaces the caption. The next progress event overwrites
				// the caption again with the percentage prefix.
				Text = title;
			}
		}

		#endregion Properties

		#region Windows Form Designer Generated Code

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing) 
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.progressControl = new ProgressControl();
            this.SuspendLayout();
            
            //
            // progressControl
            //
            this.progressControl.AllowBubbleExceptions = true;
            this.progressControl.BackColor = System.Drawing.SystemColors.Control;
            this.progressControl.CancelEnabled = true;
            this.progressControl.CancelText = "Cancelled by user";
            this.progressControl.ConfirmOnCancel = false;
			this.progressControl.Dock = System.Windows.Forms.DockStyle.Fill;
			this.progressControl.FailureText = "Failed!";
			this.progressControl.Location = new System.Drawing.Point(0, 0);
			this.progressControl.MessageLines = 5;
			this.progressControl.Name = "progressControl";
			this.progressControl.ShowStatusImages = true;
            this.progressControl.ShowTimeTaken = true;
			this.progressControl.Size = new System.Drawing.Size(386, 136);
			this.progressControl.SucessText = "Completed!";
			this.progressControl.TabIndex = 0;
			this.progressControl.Task = null;
			this.progressControl.TaskCompleted += new CYVETO.Framework.WindowsUI.Threading.ProgressControl.TaskCompletedEventHandler(this.progressControl_TaskCompleted);

            //
			// ProgressForm
			//
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 14);
			this.ClientSize = new System.Drawing.Size(386, 136);
			this.Controls.Add(this.progressControl);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "ProgressForm";
			this.Text = "Status";
			this.Closing += new System.ComponentModel.CancelEventHandler(this.ProgressForm_Closing);
			this.Load += new System.EventHandler(this.ProgressForm_Load);
			this.ResumeLayout(false);
		}

		#endregion Windows Form Designer Generated Code

		#region Event Handlers

		/// <summary>
		/// Runs on whichever thread raises TaskCompleted. Only the cancelled, failed-with-bubbling
		/// and non-failed auto-close paths call FinishTask; the rest wait for the finish button.
		/// </summary>
		private void progressControl_TaskCompleted(object sender, TaskCompletedEventArgs e)
		{
			// Let the user know we are done
			Speaker.Beep();
			// Must be set before FinishTask calls Close, or the Closing handler would cancel the
			// close and send a cancel request to the control.
			canClose = true;
			lastTaskState = e.CompletionState;
			
			// Check the final state of the task
			if 
				(
					e.CompletionState == TaskState.Cancelled && AutoClose
						||
					e.CompletionState == TaskState.Failed && AllowBubbleExceptions
						||
					e.CompletionState != TaskState.Failed && AutoClose
				)
				FinishTask(lastTaskState);
			else
			{
				// Enable the finish button
				AcceptButton = progressControl.CancelButton;
				// The cancel button doubles as the finish button. Each completion that reaches
				// this branch adds one more handler, so a second run on the same form closes
				// through FinishTask more than once.
				progressControl.CancelButton.Click += new EventHandler(FinishButton_Click);
			}
		}

		private void Task_ProgressChanged(object sender, ProgressChangedEventArgs e)
		{
			// Update the status text
			SetText(string.Format("{0} % Completed - {1}", e.Percentage, title));
		}

		/// <summary>
		/// Sets the text.
		/// </summary>
		/// <param name="text">The text.</param>
		private void SetText(string text)
		{
			// InvokeRequired required compares the thread ID of the
			// calling thread to the thread ID of the creating thread.
			// If these threads are different, it returns true.
			if (this.InvokeRequired)
			{
				// Progress events can come from a worker thread. Invoke marshals to the UI thread
				// and blocks the caller until the title is set.
				SetTextCallback d = new SetTextCallback(SetText);
				Invoke(d, new object[] { text});
			}
			else
			{
				this.Text = text;
			}
		}

		/// <summary>
		/// The title is copied from the owner before any progress text is built, so the percentage
		/// text carries the owner's caption. For example, "40 % Completed - Orders".
		/// </summary>
		private void ProgressForm_Load(object sender, System.EventArgs e)
		{
			// Set the title if the form is not the owner
			if (Owner != null)
			{
				title = Owner.Text;
			}
			
			// See if we should auto-start
			if (AutoStart && Task != null)
			{
				// Start it up
				Start();
			}
		}

		/// <summary>
		/// While a task runs, a close request becomes a cancel request and the form stays open. It
		/// closes later through FinishTask, once canClose is true.
		/// </summary>
		private void ProgressForm_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if (!canClose)
			{
				progressControl.Cancel();
				e.Cancel = true;
			}
		}

		private void FinishButton_Click(object sender, System.EventArgs e)
		{
			FinishTask(lastTaskState);
		}

		#endregion Event Handlers

		#region Methods

		/// <summary>
		/// Starts this instance.
		/// </summary>
		public void Start()
		{
			// The finish path sets AcceptButton, so clearing it here keeps Enter from acting on
			// the button while a new run is in progress.
			AcceptButton = null;
			progressControl.Start();
		}

		#endregion Methods

		#region Other Methods

		/// <summary>
		/// Finishes the task.
		/// </summary>
		private void FinishTask(TaskState state)
		{
			// Set the dialog result
			if (state == TaskState.Completed)
			{
				// Any state other than these three leaves DialogResult unchanged before Close.
				DialogResult = DialogResult.OK;
			}
			else if (state == TaskState.Cancelled)
			{
				DialogResult = DialogResult.Cancel;
			}
			else if (state == TaskState.Failed)
			{
				DialogResult = DialogResult.Abort;
			}

			// Exit
			Close();
		}

		#endregion Other Methods
	}

	#endregion ProgressForm Class
}
