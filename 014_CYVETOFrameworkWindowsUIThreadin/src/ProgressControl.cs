/*
 * Shows the progress of one IProgressWorker while it runs on another thread, and reports how it
 * ended. Start resets the UI, subscribes to the worker's ProgressChanged, calls Reset, and then
 * runs Run on a thread-pool thread through the delegate's BeginInvoke. Progress reports and the
 * completion callback arrive on the worker thread, so they are re-posted to the UI thread before
 * any control is touched. CompleteTask works out the final TaskState from Run's result and from
 * taskState, which the cancel button may already have set. It then finishes the UI and raises
 * TaskCompleted. A one-second timer shows the time elapsed since timeStarted.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Threading;
using System.Reflection;
using System.IO;
using System.Runtime.CompilerServices;

namespace CYVETO.Framework.WindowsUI.Threading
{
	public delegate bool ProgressWorkerRunDelegate();

	public enum TaskState
	{
		NotStarted,
		InProgress,
		Completed,
		Cancelled, 
		Failed
	};

	public class ProgressControl : UserControl
	{	
		public delegate void TaskCompletedEventHandler(object sender, TaskCompletedEventArgs e);

		private const string defaultFailureText = "Failed!";
		private bool allowBubbleExceptions = true;
		private bool cancelEnabled = true;
		private bool showStatusImages = true;
		/// <summary>
		/// This field is shared by cancelButton_Click, CompleteTask and EndTaskUI. A Cancelled
		/// value set here before the worker finishes takes priority over Run's return value.
		/// </summary>
		private TaskState taskState = TaskState.InProgress;
		private string sucessText = "Completed!";
		/// <summary>
		/// This starts equal to defaultFailureText. CompleteTask compares the two to decide whether
		/// to append an exception message.
		/// </summary>
		private string failureText = defaultFailureText;
		private string cancelText = "Cancelled by user";
		private int messageLines = 1;

		#region Designer Generated
		private Button cancelButton; 
		private System.Windows.Forms.RichTextBox detailsLabel;
		private System.Windows.Forms.ProgressBar mainProgressBar;
		private System.Windows.Forms.Panel panel1;
		private System.Windows.Forms.PictureBox statusPictureBox;  
		private Label lblTimeTaken;
		private System.Windows.Forms.Timer timeTakenTimer;
		private System.ComponentModel.IContainer components;
		#endregion
		
		//Instance data
		private IProgressWorker task;
		private bool confirmOnCancel;
		private DateTime timeStarted;
		/// <summary>
		/// Backing delegate for the TaskCompleted event; handlers are added and removed through the
		/// synchronized accessors.
		/// </summary>
		private TaskCompletedEventHandler TaskCompletedEvent;

		public ProgressControl()
		{
			//This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			
			base.Dispose( disposing );
		}
			 
		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ProgressControl));
			this.cancelButton = new System.Windows.Forms.Button();
			this.detailsLabel = new System.Windows.Forms.RichTextBox();
			this.mainProgressBar = new System.Windows.Forms.ProgressBar();
			this.panel1 = new System.Windows.Forms.Panel();
			this.statusPictureBox = new System.Windows.Forms.PictureBox();
			this.lblTimeTaken = new System.Windows.Forms.Label();
			this.timeTakenTimer = new System.Windows.Forms.Timer(this.components);
			this.panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// cancelButton
			// 
			this.cancelButton.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right))));
			this.cancelButton.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.cancelButton.Location = new System.Drawing.Point(288, 116);
			this.cancelButton.Name = "cancelButton";
			this.cancelButton.TabIndex = 4;
			this.cancelButton.Text = "Cancel";
			this.cancelButton.Click += new System.EventHandler(this.cancelButton_Click);
			// 
			// detailsLabel
			// 
			this.detailsLabel.AcceptsTab = true;
			this.detailsLabel.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.detailsLabel.BackColor = System.Drawing.SystemColors.Control;
			this.detailsLabel.BorderStyle = System.Windows.Forms.BorderStyle.None;
			this.detailsLabel.Location = new System.Drawing.Point(52, 16);
			this.detailsLabel.MaxLength = 0;
			this.detailsLabel.Name = "detailsLabel";
			this.detailsLabel.ReadOnly = true;
			this.detailsLabel.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical;
			this.detailsLabel.Size = new System.Drawing.Size(312, 56);
			this.detailsLabel.TabIndex = 5;
			this.detailsLabel.TabStop = false;
			this.detailsLabel.Text = "";
			this.detailsLabel.TextChanged += new System.EventHandler(this.detailsLabel_TextChanged);
			// 
			// mainProgressBar
			// 
			this.mainProgressBar.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.mainProgressBar.Location = new System.Drawing.Point(8, 88);
			this.mainProgressBar.Name = "mainProgressBar";
			this.mainProgressBar.Size = new System.Drawing.Size(356, 23);
			this.mainProgressBar.TabIndex = 6;
			// 
			// panel1
			// 
			this.panel1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.panel1.BackColor = System.Drawing.SystemColors.Control;
			this.panel1.Controls.Add(this.detailsLabel);
			this.panel1.Controls.Add(this.statusPictureBox);
			this.panel1.Location = new System.Drawing.Point(0, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(372, 76);
			this.panel1.TabIndex = 7;
			// 
			// statusPictureBox
			// 
			this.statusPictureBox.BackColor = System.Drawing.SystemColors.Control;
			this.statusPictureBox.Image = ((System.Drawing.Image)(resources.GetObject("statusPictureBox.Image")));
			this.statusPictureBox.Location = new System.Drawing.Point(8, 8);
			this.statusPictureBox.Name = "statusPictureBox";
			this.statusPictureBox.Size = new System.Drawing.Size(40, 36);
			this.statusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
			this.statusPictureBox.TabIndex = 6;
			this.statusPictureBox.TabStop = false;
			this.statusPictureBox.Click += new System.EventHandler(this.statusPictureBox_Click);
			// 
			// lblTimeTaken
			// 
			this.lblTimeTaken.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.lblTimeTaken.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblTimeTaken.Location = new System.Drawing.Point(8, 124);
			this.lblTimeTaken.Name = "lblTimeTaken";
			this.lblTimeTaken.Size = new System.Drawing.Size(164, 16);
			this.lblTimeTaken.TabIndex = 8;
			this.lblTimeTaken.Tag = "Time taken: {0} seconds";
			// 
			// timeTakenTimer
			// 
			this.timeTakenTimer.Interval = 1000;
			this.timeTakenTimer.Tick += new System.EventHandler(this.timeTakenTimer_Tick);
			// 
			// ProgressControl
			// 
			this.BackColor = System.Drawing.SystemColors.Control;
			this.Controls.Add(this.lblTimeTaken);
			this.Controls.Add(this.cancelButton);
			this.Controls.Add(this.panel1);
			this.Controls.Add(this.mainProgressBar);
			this.Name = "ProgressControl";
			this.Size = new System.Drawing.Size(372, 144);
			this.panel1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion
		
		public IProgressWorker Task
		{
			set{task = value;}
			get{return task;}
		}

		public bool AllowBubbleExceptions
		{
			set{allowBubbleExceptions = value;}
			get{return allowBubbleExceptions;}
		}

		public bool ShowTimeTaken
		{
			set { lblTimeTaken.Visible = value;}
			get { return lblTimeTaken.Visible;}
		}

		public bool ShowStatusImages
		{
			set 
			{
				showStatusImages = value;
				if(!value)
				{
					// Filling the panel lets the message take the space otherwise used by the
					// status picture.
					detailsLabel.Dock = DockStyle.Fill;
				}

			}
			get {return showStatusImages;}
		}
		 

		/// <summary>
		/// Expose the cancel button so it can be repositioned etc
		/// </summary>
		public Button CancelButton{get{return cancelButton;}}

		public string SucessText
		{
			set{sucessText = value;}
			get{return sucessText;}
		} 

		public string FailureText
		{
			set{failureText= value;}
			get{return failureText;}
		}
		
		public string CancelText
		{
			set{cancelText= value;}
			get{return cancelText;}
		}

		public bool CancelEnabled
		{
			set{cancelEnabled = value;}
			get{return cancelEnabled;}
		}

		/// <summary>
		/// Will prompt 'Are you sure you really want to cancel?' if set t true.
		/// </summary>
		public bool ConfirmOnCancel
		{
			set{confirmOnCancel = value;}
			get{return confirmOnCancel;}
		}

		/// <summary>
		/// Get or sets the number of lines that ProgressControl will render to avoid constant resizing of the control....
		/// </summary>
		public int MessageLines 
		{
			set 
			{	
				// Zero or negative values are rejected before the field changes. Update then
				// repaints any invalidated area right away.
				if(value <= 0) throw NewMessageLinesOutOfRangeException(value);
				messageLines = value;
				Update();
			}
			get {return messageLines;}
		}

		private ArgumentOutOfRangeException NewMessageLinesOutOfRangeException(int value)
		{
			return new ArgumentOutOfRangeException("value", value, "MessageLines must be greater than or equal to 1.");
		}
		/// <summary>
		/// Starts runnning the task and UI updates
		/// </summary>
		public void Start()
		{
			// The start time is recorded before the timer starts, so every tick measures from this
			// point.
			timeStarted = DateTime.Now;
			taskState = TaskState.InProgress;
			cancelButton.Text = "Cancel";
			timeTakenTimer.Start();
			detailsLabel.Text = String.Empty;
			mainProgressBar.Value = mainProgressBar.Minimum;
			cancelButton.Enabled = this.CancelEnabled;
			if (Task != null) 
			{
				Task.ProgressChanged +=new ProgressChangedEventHandler(task_ProgressChanged);
				// Reset runs on the UI thread and finishes before Run begins on the pool thread.
				Task.Reset();

				// Fire off a thread to keep the UI active
				ProgressWorkerRunDelegate dlgt = new ProgressWorkerRunDelegate(Task.Run);
				AsyncCallback callback = new AsyncCallback(task_CompleteCallback);
				// BeginInvoke runs Task.Run on a thread-pool thread. The delegate itself is passed
				// as the async state so that CompleteTask can call EndInvoke on it.
				dlgt.BeginInvoke(callback, dlgt);					

			}
		}

		/// <summary>
		/// Use to programmatically cancel the task
		/// </summary>
		public void Cancel()
		{
			// This goes through the same path as a button click. That includes the confirmation
			// prompt when ConfirmOnCancel is set and the task is in progress.
			cancelButton_Click(cancelButton, EventArgs.Empty);
		}

		private void task_ProgressChanged(object sender, ProgressChangedEventArgs e) 
		{
			// Workers raise this event on their own thread, but controls may only be touched on
			// the UI thread. The call is therefore posted there with the same arguments, and this
			// method runs again.
			if (this.InvokeRequired) 
			{
				ProgressChangedEventHandler d=new ProgressChangedEventHandler(task_ProgressChanged);
				this.BeginInvoke(d, new object[] {sender,e});
				return;
			}
			
			detailsLabel.Text = e.Message;
			// The ProgressBar throws if the percentage lies outside its Minimum to Maximum range,
			// which is 0 to 100 by default.
			mainProgressBar.Value = e.Percentage;
		}

		//Asynchronous callback
		private void task_CompleteCallback(IAsyncResult iar) 
		{
			// we have to doctor the call back to make sure its on the right thread!
			if (this.InvokeRequired) 
			{
				// The completion callback runs on the pool thread. It is posted asynchronously to
				// the UI thread so that CompleteTask can update controls.
				AsyncCallback callback = new AsyncCallback(task_CompleteCallback);
				this.BeginInvoke(callback, new object[] {iar});
				return;
			}
			CompleteTask(iar);
		}

		private void CompleteTask(IAsyncResult iar)
		{
			ProgressWorkerRunDelegate dlgt = (ProgressWorkerRunDelegate)iar.AsyncState;
			TaskState state = TaskState.Completed;
			try
			{				
				// EndInvoke returns Run's result, or rethrows any exception that Run threw.
				bool succeeded = dlgt.EndInvoke(iar);
				state = succeeded ? TaskState.Completed : TaskState.Failed;
				// If a cancel happened while Run was working, Cancelled wins. For example, if
				// cancel is clicked and Run still returns true, the final state is Cancelled.
				if(taskState != TaskState.InProgress)
					state = taskState;  //Error from cancel or failure
			}
			catch(WorkerCancelledException)
			{
				state = TaskState.Cancelled;
			}
			catch (Exception ex)
			{
				state = TaskState.Failed;
				// The exception message is appended only while the text is still the default, so a
				// custom FailureText is kept. For example, "Disk full" gives "Failed!: Disk full".
				if (defaultFailureText == failureText) 
					failureText = "Failed!: " + ex.Message;
				// When the exception is rethrown, the finally block still runs first. The UI is
				// finished and TaskCompleted is raised before the exception leaves this method on
				// the UI thread.
				if (AllowBubbleExceptions)
					throw;
			}
			finally
			{
				EndTaskUI(state);
				OnTaskCompleted(state);
			}

		}


		private void EndTaskUI(TaskState state)
		{			
			// After the task ends, the button reads Close and is enabled even if CancelEnabled is
			// false.
			cancelButton.Text = "Close";
			cancelButton.Enabled = true;
			timeTakenTimer.Stop();
			// Storing the final state means later clicks skip the confirmation, which is only
			// shown while the state is InProgress.
			taskState = state;

			// For any state not handled below, the text stays empty and the last progress message
			// remains shown.
			string text = String.Empty;
			switch (state) 
			{
				case TaskState.Completed:
					text = sucessText;
					if (showStatusImages) 
					{
						SetPictureBoxFromResource(@"CYVETO.Framework.WindowsUI.Threading.Images.pass.png");
					}
					break;
				case TaskState.Failed:
					text = failureText;
					if (showStatusImages)
					{
						SetPictureBoxFromResource(@"CYVETO.Framework.WindowsUI.Threading.Images.fail.png");
					}
					break;
				case TaskState.Cancelled:
					text = cancelText;
					if (showStatusImages )
					{
						SetPictureBoxFromResource(@"CYVETO.Framework.WindowsUI.Threading.Images.fail.png");
					}
					break;
			}
			if(text.Length > 0) detailsLabel.Text = text;
			// The bar is filled for every outcome, including failure and cancel.
			mainProgressBar.Value = mainProgressBar.Maximum;
		}


		private void SetPictureBoxFromResource(string bmpName)
		{
			// The name is looked up among the manifest resources of the assembly of the object's
			// runtime type. If the resource is missing, the result is null and the current image
			// stays.
			Stream s = this.GetType().Assembly.GetManifestResourceStream(bmpName);
			if (s != null) 
			{
				Bitmap bmp = new Bitmap(s);
				if(bmp != null)
				{ 
					statusPictureBox.Image=bmp;
				}
			}		
		}		
		private void HandleExceptionUI(Exception ex)
		{
			detailsLabel.Text = string.Format("Failed - {0}", ex.Message);
		}

		public event TaskCompletedEventHandler TaskCompleted
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { TaskCompletedEvent += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { TaskCompletedEvent -= value; }
		}

		protected void OnTaskCompleted(TaskState state) 
		{         
			// Copying the delegate to a local keeps the null check and the call on the same
			// handler list.
			TaskCompletedEventHandler handler = TaskCompletedEvent;
			if (handler != null)
			{
				// This is raised on the UI thread, because CompleteTask is only reached there.
				handler(this, new TaskCompletedEventArgs(Task, state));
			}
		}

		private void cancelButton_Click(object sender, System.EventArgs e)
		{
			DialogResult ret = DialogResult.Yes;
			// Confirmation is asked only while the task is in progress. In any other state the
			// click goes ahead at once.
			if (confirmOnCancel && taskState == TaskState.InProgress)
			{
				ret = MessageBoxHelper.ShowQuestion(this, 
					string.Format("Are you sure that you want to cancel the '{0}' task?", Task.Description), 
					string.Format("{0} - Cancel Task", Application.ProductName), 
					MessageBoxButtons.YesNo);
			}
			if (ret == DialogResult.Yes) 
			{
				// The state is set before Task.Cancel, so CompleteTask reports Cancelled whatever
				// Run returns.
				taskState = TaskState.Cancelled;
				Task.Cancel();		
			}
		}
		 

		private void timeTakenTimer_Tick(object sender, System.EventArgs e)
		{
			TimeSpan ts = DateTime.Now.Subtract(timeStarted);
			// The label's Tag holds the format string. For example, 12.6 seconds elapsed becomes
			// 13 through Convert.ToInt32, which shows "Time taken: 13 seconds".
			lblTimeTaken.Text = String.Format((string)lblTimeTaken.Tag, (Convert.ToInt32 (ts.TotalSeconds)));
		}

		private void statusPictureBox_Click(object sender, System.EventArgs e)
		{

		}

		private void detailsLabel_TextChanged(object sender, System.EventArgs e)
		{

		}
	} // ProgressControl
}
