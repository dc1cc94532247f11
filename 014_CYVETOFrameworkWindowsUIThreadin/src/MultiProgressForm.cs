using System;
using System.Windows.Forms;
namespace CYVETO.Framework.WindowsUI.Threading {
	#region MultiProgressForm Class
	/// <summary>
	/// <p>Represents an instance of a <see cref="MultiProgressForm"/>.</p>
	/// </summary>
	public class MultiProgressForm : BaseForm {
		#region Fields
		private MultiProgressControl ctlMultiProgress;
		private System.Windows.Forms.Button btnClose;
		private System.Windows.Forms.LinkLabel linkCYVETOBranding;
		private System.Windows.Forms.Timer timeTakenTimer;
		private System.Windows.Forms.StatusBar sbStatus;
		private System.Windows.Forms.StatusBarPanel sbpStatus;
		private System.ComponentModel.IContainer components = null;
		private bool autoClose;
		private bool autoStart;
		private bool canClose;
		private bool allPassed = true;
		private string _title = "Status";
		/// <summary>
		/// Start resets this value, so the value set at construction only matters if TimeTaken runs
		/// before Start.
		/// </summary>
		private DateTime timeStarted = DateTime.Now;
		#endregion Fields
		#region Constructors
		/// <summary>
		/// <p>Initialises an instance of <see cref="MultiProgressForm"/>.</p>
		/// <p>By default, <see cref="AutoStart"/> and <see cref="AutoClose"/> are 
		/// enabled for this form.</p>
		/// </summary>
		/// <param name="tasks">The <see cref="ProgressWorkerCollection"/> to be processed.</param>
		/// <param name="autoStart"><c>true</c> if the tasks are to be started automatically.</param>
		/// <param name="autoClose"><c>true</c> if the form is to be automatically closed when all 
		/// tasks are completed.</param>
		public MultiProgressForm(ProgressWorkerCollection tasks, 
								 bool autoStart, bool autoClose) : this(tasks, autoStart) {
			AutoClose = autoClose;
		}
		/// <summary>
		/// <p>Initialises an instance of <see cref="MultiProgressForm"/>.</p>
		/// <p>By default, <see cref="AutoStart"/> is enabled, but the form is not automatically
		/// closed when all tasks have been completed.</p>
		/// </summary>
		/// <param name="tasks">The <see cref="ProgressWorkerCollection"/> to be processed.</param>
		/// <param name="autoStart"><c>true</c> if the tasks are to be started automatically.</param>
		public MultiProgressForm(ProgressWorkerCollection tasks, 
								bool autoStart) : this(tasks) {
			AutoStart = autoStart;
		}
		/// <summary>
		/// <p>Initialises an instance of <see cref="MultiProgressForm"/>.</p>
		/// <p>By default, <see cref="AutoStart"/> and <see cref="AutoClose"/> are disabled
		/// for this form.</p>
		/// </summary>
		/// <param name="tasks">The <see cref="ProgressWorkerCollection"/> to be processed.</param>
		public MultiProgressForm(ProgressWorkerCollection tasks) : this() {
			Tasks = tasks;
		}
		/// <summary>
		/// <p>Initialises an instance of <see cref="MultiProgressForm"/>.</p>
		/// </summary>
		public MultiProgressForm() {
			InitializeComponent();
		}
		#endregion Constructors
		#region Properties
		/// <summary>
		/// <p>Gets or sets the branding <see cref="System.Windows.Forms.LinkLabel"/> shown on the form.</p>
		/// </summary>
		public System.Windows.Forms.LinkLabel BrandingLink {
			get {
				return linkCYVETOBranding;
			}
			set {
				linkCYVETOBranding = value;
			}
		}
		/// <summary>
		/// <p>Gets or sets the <see cref="ProgressWorkerCollection"/> as a reference for the <see cref="MultiProgressControl"/>.</p>
		/// </summary>
		/// <value>The <see cref="ProgressWorkerCollection"/> as the referenced <see cref="Tasks"/>.</value>
		public ProgressWorkerCollection Tasks {
			get {
				return ctlMultiProgress.Tasks;
			}
			set {
				ctlMultiProgress.Tasks = value;
			}
		}
		/// <summary>
		/// <p>Gets or sets a <see cref="System.Boolean"/> indicating whether this form is to be closed 
		/// automatically when all the associated tasks have been completed.</p>
		/// </summary>
		/// <value><c>true</c> if the form is to be closed after all tasks have been completed.</value>
		public bool AutoClose {
			get {
				return autoClose;
			}
			set {
				autoClose = value;
			}
		}
		/// <summary>
		/// <p>Gets or sets a <see cref="System.Boolean"/> indicating whether the associated tasks are started automatically.</p>
		/// </summary>
		/// <value><c>true</c> if the associated tasks are to be started automatically.</value>
		public bool AutoStart {
			get {
				return autoStart;
			}
			set {
				autoStart = value;
			}
		}
		/// <summary>
		/// <p>Gets or sets a <see cref="System.Boolean"/> indicating whether exceptions accumulated from the 
		/// underlying tasks are bubbled up and displayed.</p>
		/// </summary>
		/// <value><c>true</c> if exceptions from the underlying tasks are displayed.</value>
		public bool AllowBubbleExceptions {
			get {
				return ctlMultiProgress.AllowBubbleExceptions;
			}
			set {
				ctlMultiProgress.AllowBubbleExceptions = value;
			}
		}
		/// <summary>
		/// <p>Gets or sets a <see cref="System.Boolean"/> indicating whether the processing of 
		/// the tasks is in an ordered manner.</p>
		/// </summary>
		/// <value><c>true</c> if tasks are processed in an ordered fashion.</value>
		public bool UseOrderedDependancy {
			get {
				return ctlMultiProgress.UseOrderedDependancy;
			}
			set {
				ctlMultiProgress.UseOrderedDependancy = value;
			}
		}
		/// <summary>
		/// <p>Gets or sets a <see cref="System.Boolean"/> indicating whether the tasks are to be 
		/// executed in an ordered manner, in which the next task is dependant on the success of the 
		/// previous task.</p>
		/// </summary>
		/// <value><c>true</c> if orderded execution with sequential dependancy is to be used.</value>
		public bool UseOrderedExecution {
			get {
				return ctlMultiProgress.UseOrderedExecution;
			}
			set {
				ctlMultiProgress.UseOrderedExecution = value;
			}
		}
		/// <summary>
		/// <p>Gets or sets a <see cref="System.Boolean"/> indicating whether the tasks are to provide
		/// a retry, abort or cancel option on failure.</p>
		/// </summary>
		/// <value><c>true</c> if a retry, abort or cancel option is to provided when a task fails.</value>
		public bool UseRetryAbortCancelOnFailed {
			get {
				return ctlMultiProgress.UseRetryAbortCancelOnFailed;
			}
			set {
				ctlMultiProgress.UseRetryAbortCancelOnFailed = value;
			}
		}
		/// <summary>
		/// <p>Gets or sets the <see cref="System.String"/> containing the title of the <see cref="MultiProgressForm"/>.</p>
		/// </summary>
		public string Title {
			get {
				return _title;
			}
			set {
				_title = value;
				Text = _title;
			}
		}
		#endregion Properties
		#region Windows Form Designer Generated Code
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing) {
			if (disposing) {
				if(components != null) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
			this.components = new System.ComponentModel.Container();
			this.ctlMultiProgress = new MultiProgressControl();
			this.btnClose = new System.Windows.Forms.Button();
			this.linkCYVETOBranding = new System.Windows.Forms.LinkLabel();
			this.timeTakenTimer = new System.Windows.Forms.Timer(this.components);
			this.sbStatus = new System.Windows.Forms.StatusBar();
			this.sbpStatus = new System.Windows.Forms.StatusBarPanel();
			((System.ComponentModel.ISupportInitialize)(this.sbpStatus)).BeginInit();
			this.SuspendLayout();
			// 
			// ctlMultiProgress
			// 
			this.ctlMultiProgress.AllowBubbleExceptions = true;
			this.ctlMultiProgress.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.ctlMultiProgress.Location = new System.Drawing.Point(16, 8);
			this.ctlMultiProgress.Name = "ctlMultiProgress";
			this.ctlMultiProgress.Size = new System.Drawing.Size(528, 244);
			this.ctlMultiProgress.TabIndex = 33;
			this.ctlMultiProgress.UseOrderedDependancy = false;
			this.ctlMultiProgress.UseOrderedExecution = false;
			this.ctlMultiProgress.UseRetryAbortCancelOnFailed = false;
			this.ctlMultiProgress.TasksCompleted += new CYVETO.Framework.WindowsUI.Threading.MultiProgressControl.TasksCompletedEventHandler(this.TasksCompleted);
			this.ctlMultiProgress.ProgressChanged += new CYVETO.Framework.WindowsUI.Threading.ProgressChangedEventHandler(this.Multi_ProgressChanged);
			// 
			// btnClose
			// 
			this.btnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.btnClose.Enabled = false;
			this.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.btnClose.Location = new System.Drawing.Point(469, 256);
			this.btnClose.Name = "btnClose";
			this.btnClose.TabIndex = 2;
			this.btnClose.Text = "Close";
			this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
			// 
			// linkCYVETOBranding
			// 
			this.linkCYVETOBranding.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.linkCYVETOBranding.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.linkCYVETOBranding.LinkArea = new System.Windows.Forms.LinkArea(0, 0);
			this.linkCYVETOBranding.Location = new System.Drawing.Point(16, 260);
			this.linkCYVETOBranding.Name = "linkCYVETOBranding";
			this.linkCYVETOBranding.Size = new System.Drawing.Size(440, 16);
			this.linkCYVETOBranding.TabIndex = 31;
			this.linkCYVETOBranding.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkCYVETOBranding_LinkClicked);
			// 
			// timeTakenTimer
			// 
			this.timeTakenTimer.Tick += new System.EventHandler(this.timeTakenTimer_Tick);
			// 
			// sbStatus
			// 
			this.sbStatus.Location = new System.Drawing.Point(0, 280);
			this.sbStatus.Name = "sbStatus";
			this.sbStatus.Panels.AddRange(new System.Windows.Forms.StatusBarPanel[] {
																						this.sbpStatus});
			this.sbStatus.ShowPanels = true;
			this.sbStatus.Size = new System.Drawing.Size(560, 22);
			this.sbStatus.SizingGrip = false;
			this.sbStatus.TabIndex = 34;
			this.sbStatus.Text = "Time taken: 0 s";
			// 
			// sbpStatus
			// 
			this.sbpStatus.Text = "Time taken: 0 s";
			this.sbpStatus.Width = 2000;
			// 
			// MultiProgressForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 14);
			this.ClientSize = new System.Drawing.Size(560, 302);
			this.Controls.Add(this.sbStatus);
			this.Controls.Add(this.linkCYVETOBranding);
			this.Controls.Add(this.btnClose);
			this.Controls.Add(this.ctlMultiProgress);
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.MinimumSize = new System.Drawing.Size(400, 250);
			this.Name = "MultiProgressForm";
			this.Text = "Status";
			this.Closing += new System.ComponentModel.CancelEventHandler(this.MultiProgressForm_Closing);
			this.Load += new System.EventHandler(this.MultiProgressForm_Load);
			((System.ComponentModel.ISupportInitialize)(this.sbpStatus)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion Windows Form Designer Generated Code
		#region Event Handling
		/// <summary>
		/// <p>Represents the event to be raised when multiple task completion occurs.</p>
		/// </summary>
		public event MultiTasksCompletedEventHandler MultiTasksCompleted;
		/// <summary>
		/// <p>Raises the associated event when multiple tasks are completed.</p>
		/// </summary>
		protected void OnMultiTasksCompleted()
		{
			MultiTasksCompletedEventHandler h = this.MultiTasksCompleted;
			if (h != null)
			{
				// The args are built only when there is at least one subscriber.
				MultiTasksCompletedEventArgs args = new MultiTasksCompletedEventArgs(ctlMultiProgress.IsAllPassed);
				h(this, args);
			}
		}
		#endregion Event Handling
		#region Event Handlers
		/// <summary>
		/// <p>Represents the handler fired when the <see cref="MultiProgressForm"/> is loaded.</p>
		/// </summary>
		/// <param name="sender">The sender of this method invocation.</param>
		/// <param name="e">The <see cref="System.EventArgs"/> defining the event arguments.</param>
		private void MultiProgressForm_Load(object sender, System.EventArgs e) {
			// Set the title if the form is not the owner
			if (Owner != null) {
				// Going through Title also changes the caption at once, unlike ProgressForm, which
				// writes only the field.
				Title = Owner.Text;
			}
			// See if we should auto-start
			if (AutoStart && Tasks != null) {
				// Start it up
				Start();
			}
		}
		/// <summary>
		/// <p>Represents the handler fired when the <see cref="MultiProgressForm"/> is closing.</p>
		/// </summary>
		/// <param name="sender">The sender of this method invocation.</param>
		/// <param name="e">The <see cref="System.ComponentModel.CancelEventArgs"/> defining the event arguments.</param>
		private void MultiProgressForm_Closing(object sender, System.ComponentModel.CancelEventArgs e) {
			// See if it can close
			if (!canClose) {
				// Until TasksCompleted or FinishTask sets canClose, every close, including the
				// system close box, is refused. Unlike ProgressForm, nothing is cancelled here.
				e.Cancel = true;
			}
			// Set the dialog result
			if (allPassed) {
				// allPassed starts as true, so a close before any run reports OK.
				DialogResult = DialogResult.OK;
			} else {
				DialogResult = DialogResult.Abort;
			}
		}
		/// <summary>
		/// <p>Starts the associated <see cref="Tasks"/>.</p>
		/// </summary>
		public void Start() {
			// Start it up
			timeStarted = DateTime.Now;
			// The timer keeps its default interval, since only the Tick handler is set.
			timeTakenTimer.Enabled = true;
			ctlMultiProgress.Start();
			// The wait cursor stays until TasksCompleted resets it.
			Cursor = Cursors.WaitCursor;
		}
		/// <summary>
		/// <p>Represents the handler fired when completion is reached.</p>
		/// </summary>
		/// <param name="sender">The sender of this method invocation.</param>
		/// <param name="e">The <see cref="System.EventArgs"/> defining the event arguments.</param>
		private void TasksCompleted(object sender, System.EventArgs e) {
			// Stop the timer
			timeTakenTimer.Enabled = false;
			// Show the time taken, final time
			TimeTaken();
			// Change the form cursor
			Cursor = Cursors.Default;
			// Let the user know we are done
			Speaker.Beep();
			// See how it finished
			allPassed = ctlMultiProgress.IsAllPassed;
			// Subscribers are notified before the form may close itself, so handlers still see an
			// open form.
			OnMultiTasksCompleted();
			// Check for bubbling exceptions
			if ((!allPassed && AllowBubbleExceptions) || (allPassed && AutoClose)) {
				// FinishTask sets canClose before Close; reversing that order would make the
				// Closing handler veto the close.
				FinishTask();
			} else {
				// Not autoclose, let the user click
				btnClose.Enabled = true;
				// Let it close
				canClose = true;
			}
		}
		/// <summary>
		/// <p>Represents the handler fired when the CYVETO <see cref="System.Windows.Forms.LinkLabel"/> is clicked.</p>
		/// </summary>
		/// <param name="sender">The sender of this method invocation.</param>
		/// <param name="e">The <see cref="System.Windows.Forms.LinkLabelLinkClickedEventArgs"/> defining the event arguments.</param>
		private void linkCYVETOBranding_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e) {
			// Open the link
			string url = linkCYVETOBranding.Tag.ToString();
			// Tag must be set before a click. A null Tag throws here, and an empty string opens
			// nothing.
			if (url.Length > 0)
				System.Diagnostics.Process.Start(url);
		}
		/// <summary>
		/// <p>Represents the handler fired as progress within the associated <see cref="MultiProgressControl"/> changes.</p>
		/// </summary>
		/// <param name="sender">The sender of this method invocation.</param>
		/// <param name="e">The <see cref="ProgressChangedEventArgs"/> defining the event arguments.</param>
		private void Multi_ProgressChanged(object sender, ProgressChangedEventArgs e) {
			// Update the status text
			Text = string.Format("{0}% Completed - {1}", e.Percentage, Title);
		}
		/// <summary>
		/// <p>Represents the timer handler for the time taken timer.</p>
		/// </summary>
		/// <param name="sender">The sender of this method invocation.</param>
		/// <param name="e">The <see cref="System.EventArgs"/> defining the event arguments.</param>
		private void timeTakenTimer_Tick(object sender, System.EventArgs e) {
			// Display the time taken
			TimeTaken();
		}
		#endregion Event Handlers
		#region Other Methods
		/// <summary>
		/// <p>Finishes the tasks processing, closing the <see cref="MultiProgressForm"/>.</p>
		/// </summary>
		private void FinishTask() {
			// It can close now
			canClose = true;
			// Close the form
			Close();
		}
		/// <summary>
		/// <p>Updates the time taken status bar pane.</p>
		/// </summary>
		private void TimeTaken() {
			// Display the time taken
			TimeSpan ts = DateTime.Now.Subtract(timeStarted);
			// Update the status text
			sbpStatus.Text = string.Format("Time taken: {0} s", Convert.ToInt32(ts.TotalSeconds));
		}
		#endregion Other Methods
		#region Event Handler for Close Button
		/// <summary>
		/// <p>Represents the handler to close the <see cref="MultiProgressForm"/></p>
		/// </summary>
		/// <param name="sender">The sender of this method invocation.</param>
		/// <param name="e">The <see cref="System.EventArgs"/> defining the event arguments.</param>
		private void btnClose_Click(object sender, System.EventArgs e) {
			FinishTask();
		}
		#endregion Event Handler for Close Button
}
	#endregion MultiProgressForm Class
	#region MultiTasksCompletedEventArgs Class
	/// <summary>
	/// <p>Represents the <see cref="System.EventArgs"/> associated with 
	/// <see cref="MultiProgressForm"/> events.</p>
	/// </summary>
	public class MultiTasksCompletedEventArgs : EventArgs {
		bool m_isAllSucceeded;
		#region Fields
		/// <summary>
		/// <p>Gets a <see cref="System.Boolean"/> indicating whether the tasks succeeded,
		/// or some tasks failed.</p>
		/// </summary>
		public bool IsAllTasksSucceeded {
			get {
				return m_isAllSucceeded;
			}
		}
		/// <summary>
		/// Private, so callers must give the success flag.
		/// </summary>
		private MultiTasksCompletedEventArgs() : base() {
		}
		#endregion Fields
		#region Constructors
		/// <summary>
		/// <p>Initialises the <see cref="MultiTasksCompletedEventArgs"/>.</p>
		/// </summary>
		/// <param name="isAllTasksSucceeded"><c>true</c> if all tasks succeeded.</param>
		public MultiTasksCompletedEventArgs(bool isAllTasksSucceeded) : this() {
			m_isAllSucceeded = isAllTasksSucceeded;
		}
		#endregion Constructors
	}
	#endregion MultiTasksCompletedEventArgs Class
	#region ProgressWorkerCollection Class
	/// <summary>
	/// Typed list of workers. The getter uses "as", so it returns null for an item that is not a
	/// worker instead of throwing.
	/// </summary>
	public class ProgressWorkerCollection : System.Collections.CollectionBase {
		/// <summary>
		/// <p>Adds an <see cref="IProgressWorker"/> into the <see cref="ProgressWorkerCollection"/>.</p>
		/// </summary>
		/// <param name="p">The <see cref="IProgressWorker"/> to add.</param>
		/// <returns>The result of the add operation.</returns>
		public int Add(IProgressWorker p) {
			return InnerList.Add(p);
		}
		/// <summary>
		/// <p>Removes the specified <see cref="IProgressWorker"/> from the <see cref="ProgressWorkerCollection"/>.</p>
		/// </summary>
		/// <param name="p">The <see cref="IProgressWorker"/> to be removed.</param>
		public void Remove(IProgressWorker p) {
			// Removing a worker not in the list does nothing. If the same worker was added twice,
			// only its first occurrence is removed.
			InnerList.Remove(p);
		}
		/// <summary>
		/// <p>Gets or sets the <see cref="IProgressWorker"/> to associate with the given index.</p>
		/// </summary>
		/// <value>The index of the <see cref="IProgressWorker"/>.</value>
		public IProgressWorker this[int index] {
			get {
				return InnerList[index] as IProgressWorker;
			}
			set {
				// A null value is stored as is.
				InnerList[index] = value;
			}
		}
		/// <summary>
		/// <p>Returns the index of the specified <see cref="IProgressWorker"/>.</p>
		/// </summary>
		/// <param name="ipw">The <see cref="IProgressWorker"/> to return the index of.</param>
		/// <returns>The index of the <see cref="IProgressWorker"/>.</returns>
		public int IndexOf(IProgressWorker ipw) {
			return InnerList.IndexOf(ipw);
		}
	}
	#endregion ProgressWorkerCollection Class
}
