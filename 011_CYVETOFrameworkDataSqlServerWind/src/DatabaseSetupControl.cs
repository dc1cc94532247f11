/*
 * Shows the state of an application's SQL Server database in a Windows Forms user control: its
 * connection string, the database version compared with the version of the upgrade scripts, and a
 * row count for each table. On Load it creates a DatabaseValidator, binds the connection text box
 * to Configuration.ConnectionBuilder and calls RefreshControl, which resets the display and starts
 * validation. The validator's success or failure events are marshalled to the UI thread and end in
 * ConnectionValid or ConnectionInvalid, which set the status controls and buttons. ConnectionValid
 * then counts rows on a worker thread and hands the results back to the UI thread for the list
 * view. The upgrade, reconcile and database selection actions open other forms that work on the
 * same DBConfig.
 */
namespace CYVETO.Framework.Data.SqlServer.WindowsUI
{
	#region Using ...
	using System;
	using System.IO;
	using System.Data;
	using System.Drawing;
	using System.Threading;
	using System.ComponentModel;
	using System.Windows.Forms;

	using System.Data.OleDb;
	using System.Data.SqlClient;
	
	using CYVETO.Framework.WindowsUI;
	using CYVETO.Framework.WindowsUI.Threading;
	#endregion

	public class DatabaseSetupControl : System.Windows.Forms.UserControl
	{
		public DatabaseSetupControl()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Disposing the designer container also releases the tooltip, which was created with
			// that container as its owner.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region controls
		#region Private Member Variables

		private System.Windows.Forms.Button btnRefreshStatus;
		private System.Windows.Forms.ListView dgTableStatus;
		private System.Windows.Forms.TextBox txtConnectionString;
		private System.Windows.Forms.Label lblSeperatorLine4;
	private System.Windows.Forms.PictureBox pictureBox11;
		private System.Windows.Forms.Button btnSelectDatabase;
		private System.Windows.Forms.Label lblDescription;
		private System.Windows.Forms.Label lblConnectionString;
		private System.Windows.Forms.Button btnReconcile;

		
		private System.Windows.Forms.LinkLabel lblScriptVersion;
		private System.Windows.Forms.TextBox txtDatabaseVersion;
		private System.Windows.Forms.Label lblDatabaseVersion;
		private System.Windows.Forms.TextBox txtScriptsVersion;
		private System.Windows.Forms.Button btnUpgrade;
		private System.Windows.Forms.Panel mainPanel;
		private System.Windows.Forms.Panel headerPanel;
		private CYVETO.Framework.WindowsUI.StatusControl ctlDatabaseStatus;
		private CYVETO.Framework.WindowsUI.GroupPanel grpTableStatus;
		private CYVETO.Framework.WindowsUI.GroupPanel grpVersion;
		private CYVETO.Framework.WindowsUI.GroupPanel grpConnection;
		private System.Windows.Forms.Panel pnlVersion;
		private CYVETO.Framework.WindowsUI.StatusControl ctlCurrentStatus;
		private LinkLabel linkCYVETO;

		/// <summary>
		/// Set at the end of Load; the public reload methods check it so that they do nothing
		/// before the validator exists.
		/// </summary>
		private bool m_IsControlLoaded = false;
		/// <summary>
		/// Written on the UI thread by the validation handlers and read by the row-count worker
		/// thread, which skips its query while this is false.
		/// </summary>
		private bool m_isConnectionValid = false;
		private System.Windows.Forms.ToolTip toolTip1;
		private System.ComponentModel.IContainer components;

		/// <summary>
		/// Created in Load; its ValidationSucceeded and ValidationFailed events drive the rest of
		/// the display.
		/// </summary>
		private DatabaseValidator m_databaseValidator;

		private DBConfig m_configuration = new DBConfig();
		#endregion
		#endregion
		#region Public Properties

		[Browsable(true)]
		[Description("Should the reconcile button be visible")]
		[Category("Appearance")]
		public bool IsReconcileVisible
		{
			get
			{
				return btnReconcile.Visible;
			}
			set
			{
				btnReconcile.Visible = value;
			}
		}
		[Browsable(true)]
		[Description("Should the header of the control be visible (True for forms, False for tabs")]
		[Category("Appearance")]
		public bool IsHeaderVisible
		{
			get
			{
				return headerPanel.Visible;
			}
			set
			{
				headerPanel.Visible = value;
			}
		}

		/// <summary>
		/// Hidden from the designer property grid; if the field has been set to null, the getter
		/// creates a default DBConfig, so reads never return null.
		/// </summary>
		[Browsable(false)]
		public DBConfig Configuration
		{
			get
			{
				if (m_configuration == null)
				{
					m_configuration = new DBConfig();					
				}

				return m_configuration;			
			}
			set
			{
				m_configuration = value;
			}
		}

		[Browsable(false)]
		public bool IsControlLoaded
		{
			get
			{
				return m_IsControlLoaded;
			}
		}

		public string Description
		{
			get 
			{
				return lblDescription.Text;
			}
			set
			{
				lblDescription.Text = value;
			}
		}

		#endregion
		#region Delegates
		#region Events

		public event EventHandler OnStatusChanged;
		/// <summary>
		/// Raised with a null sender and empty arguments each time RefreshControl starts, before
		/// any validation result is known.
		/// </summary>
		private void FireOnStatusChanged()
		{				
			if (OnStatusChanged != null)
				OnStatusChanged(null, EventArgs.Empty);
		}

		public event EventHandler ConnectionStringSet;

		/// <summary>
		/// Raised from RefreshControl with this control as sender and before validation begins, so
		/// handlers see the connection string that is about to be checked.
		/// </summary>
		private void OnConnectionStringSet()
		{
			if (ConnectionStringSet == null)
			{
				return;
			}
			ConnectionStringSet(this, new System.EventArgs());			
		}
		#endregion
		#endregion
		#region Public Member Functions
		
		/// <summary>
		/// All three public reload methods do the same full RefreshControl, but only after Load has
		/// set the loaded flag; before that the validator field is still null.
		/// </summary>
		public void ReloadDatabaseStatus()
		{
			if (m_IsControlLoaded) RefreshControl();
		}

		public void ReloadTableStatus()
		{
			if (m_IsControlLoaded)
				RefreshControl();
		}

		public void RefreshStatus()
		{
			if (m_IsControlLoaded) RefreshControl();
		}
		#endregion
		#region Private Member Functions
		/// <summary>
		/// Edits a clone, so cancelling the deploy form leaves Configuration untouched; on OK only
		/// the connection string is copied back. This method does not refresh the display itself.
		/// Any refresh comes from the ConnectionStringChanged subscription made in Load.
		/// </summary>
		private bool SelectDatabaseDialog()
		{	
			// Start : Configure the DBConfig object to be sent to the config form
			DBConfig dbConfig = Configuration.Clone();
			// End : Configure the ...
			DatabaseDeployForm myDatabaseDeployForm = new DatabaseDeployForm(dbConfig);
			this.ParentForm.Cursor = System.Windows.Forms.Cursors.WaitCursor;
			// Lets the wait cursor paint before the modal dialog blocks the message loop.
			Application.DoEvents();
			
			System.Windows.Forms.DialogResult myResult = myDatabaseDeployForm.ShowDialog();
			if (myResult != System.Windows.Forms.DialogResult.OK)
			{				
				this.ParentForm.Cursor = System.Windows.Forms.Cursors.Default;				
				return false;
			}

			Configuration.ConnectionBuilder.ConnectionString = dbConfig.ConnectionBuilder.ConnectionString;
			this.ParentForm.Cursor = System.Windows.Forms.Cursors.Default;
			return true;
		}

		/// <summary>
		/// Puts every display into a loading state and raises both events. It then hands the
		/// connection string to the validator, whose result arrives later through the validator's
		/// events.
		/// </summary>
		private void RefreshControl()
		{
			this.ParentForm.Cursor = System.Windows.Forms.Cursors.WaitCursor;
			// Refresh Connectiona and related properties
			this.BindingContext[Configuration.ConnectionBuilder].SuspendBinding();
			this.BindingContext[Configuration.ConnectionBuilder].ResumeBinding();


			// Start : Reset all UI Components, and start load		
			this.txtDatabaseVersion.Text = string.Empty;
			this.txtScriptsVersion.Text = string.Empty;

			this.ctlDatabaseStatus.StatusMessageAlign = System.Drawing.ContentAlignment.MiddleLeft;
			ctlDatabaseStatus.StatusIconSize = CYVETO.Framework.WindowsUI.StatusControl.StatusIconSizes.Small;
			ctlDatabaseStatus.StatusIconAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Center;
			ctlDatabaseStatus.SetStatus(StatusControlStates.Reloading, "Loading...");
			this.ctlCurrentStatus.SetStatus(StatusControlStates.Reloading, "Loading...");
			dgTableStatus.Items.Clear();
			// Pumps messages so that the cleared fields and loading messages appear before the
			// slower work that follows.
			Application.DoEvents();
			// End : Reset ...
			OnConnectionStringSet();		
			Application.DoEvents();
			FireOnStatusChanged();
			// The outcome comes back through ValidationSucceeded or ValidationFailed, whose
			// handlers marshal to the UI thread if needed.
			m_databaseValidator.BeginValidateSQL(Configuration.ConnectionBuilder.ConnectionString);
			this.ParentForm.Cursor = System.Windows.Forms.Cursors.Default;
		}
	
		/// <summary>
		/// Clears the list on the UI thread and then runs the query on a new named thread, so the
		/// form stays responsive while each table is counted.
		/// </summary>
		private void BeginRefreshRowCounts()
		{
			dgTableStatus.Items.Clear();
			Thread loadingThread= new Thread(new ThreadStart(this.RefreshRowCounts));
			loadingThread.Name = "RefreshRowCounts";
			loadingThread.Start();
		}

		private void RefreshRowCounts()
		{
			// A failed last validation leaves the list empty and runs no query.
			if (m_isConnectionValid == false) return;
			
			try
			{
				// The string is captured before the query so that the results can be discarded if
				// the database was switched while the query ran.
				string queriedConnectionString = Configuration.ConnectionBuilder.ConnectionString;
				SqlConnection conn = new SqlConnection(queriedConnectionString);
				// Runs COUNT(*) on each table through sp_msForEachTable and collects the name
				// (PARSENAME part 1) and the count in a temporary table. That table is returned
				// sorted by name and then dropped; SET NOCOUNT ON keeps the per-statement
				// row-count messages out of the result.
				SqlCommand myCMD = new SqlCommand(@"  SET NOCOUNT ON  CREATE TABLE #tables 
				( 
					[Table Name] VARCHAR(255), 
					[Record Count] INT 
				)      

				INSERT #tables 
					EXEC sp_msForEachTable 
						'SELECT PARSENAME(''?'', 1), 
						COUNT(*) FROM ?'  
				SELECT [Table Name], [Record Count] 
					FROM #tables 
					ORDER BY [Table Name] 
				DROP TABLE #tables ", conn);
				
				SqlDataAdapter myDA = new SqlDataAdapter(myCMD);
			
				DataSet ds = new DataSet();
				// Fill opens the closed connection for this call and closes it again afterwards.
				myDA.Fill(ds);

				// Example: if the count for database A is still running when database B is
				// selected, A's counts are dropped here instead of being listed under B.
				if (queriedConnectionString.Equals(Configuration.ConnectionBuilder.ConnectionString))
				{
					PopulateRowCounts(ds);
				}
			}
			catch (Exception except)
			{
				// Any failure, including a refused connection, is reported in an error box instead
				// of ending the thread with an exception.
				MessageBoxHelper.ShowError(this, except.ToString());
			}
			
		}

		private delegate void delegatePopulateRowCounts(System.Data.DataSet ds);

		/// <summary>
		/// Called from the worker thread. Off the UI thread it re-enters itself through Invoke,
		/// which blocks the worker until the rows are added. Each result row becomes one item, with
		/// the count as its sub-item.
		/// </summary>
		private void PopulateRowCounts(System.Data.DataSet ds)
		{
			if (this.InvokeRequired)
			{
				delegatePopulateRowCounts myDelegate = new delegatePopulateRowCounts(this.PopulateRowCounts);
				object[] myArray = new object[1];
				myArray[0] = ds;
				this.Invoke(myDelegate, myArray );
				return;
			}
			// A batch that returns no table leaves the list empty but still resizes the columns.
			if (ds.Tables.Count > 0)
			{
				DataTable dt = ds.Tables[0];
				ListViewItem li = null;
				foreach (DataRow dr in dt.Rows)
				{
					li = new ListViewItem();
					li.Text = dr["Table Name"].ToString();	
					li.SubItems.Add(dr["Record Count"].ToString());	
					dgTableStatus.Items.Add(li);	
				}
			}
			ResizeListViewColumns();
		}


		/// <summary>
		/// Marks the connection invalid and disables Refresh and Reconcile; the Upgrade button
		/// keeps whatever state it had.
		/// </summary>
		private void ConnectionInvalid()
		{
			// Configuration ine in VALID.  SQL server probably not avaialble or not exist
			this.ctlCurrentStatus.SetStatus(StatusControlStates.Critical, "Database connection is invalid.");			
			ctlDatabaseStatus.SetStatus(StatusControlStates.Critical, string.Format("The {0} database is not configured or SQL Server is not available",Configuration.ProductName + " "));
			this.ctlDatabaseStatus.StatusMessageAlign = System.Drawing.ContentAlignment.TopLeft;
			this.ctlDatabaseStatus.StatusMessage = ctlDatabaseStatus.StatusMessage.Trim();
			this.ctlDatabaseStatus.Update();

			ctlDatabaseStatus.StatusIconSize = CYVETO.Framework.WindowsUI.StatusControl.StatusIconSizes.Small;
			ctlDatabaseStatus.StatusIconAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Center;
			btnRefreshStatus.Enabled = false;
			btnReconcile.Enabled = false;
			m_isConnectionValid = false;
		}

		/// <summary>
		/// Sets the flag first so that the row-count thread started at the end sees a valid
		/// connection. It then asks the validator whether an upgrade is needed and reads the
		/// validator's two version strings for display.
		/// </summary>
		private void ConnectionValid()
		{
			m_isConnectionValid = true;
			bool isDatabaseNeedUpgrade = m_databaseValidator.IsDatabaseNeedUpgrade(Configuration.ConnectionBuilder.ConnectionString, Configuration.UpgradeScriptsPath, Configuration.CreateScriptsPath);
			
			this.txtDatabaseVersion.Text = m_databaseValidator.CurrentDatabaseVersion;
			this.txtScriptsVersion.Text = m_databaseValidator.ScriptVersion;
			
			toolTip1.SetToolTip(txtDatabaseVersion, m_databaseValidator.CurrentDatabaseVersion);
			toolTip1.SetToolTip(txtScriptsVersion, m_databaseValidator.ScriptVersion);

			bool upgradeIsNotLogical = false;
			
			// This is a case-insensitive text comparison, not a numeric one. A result of 1 means
			// the database version sorts after the script version, for example "2.1" against
			// "2.0": the database is newer than the scripts.
			if (string.Compare(txtDatabaseVersion.Text, txtScriptsVersion.Text, true) == 1)
			{
				upgradeIsNotLogical = true;
			}
			
			// Precedence: a needed upgrade wins, then a database that is too new, and otherwise
			// the database is reported as correct. Only the first case enables Upgrade.
			if (isDatabaseNeedUpgrade)
			{				
				ctlDatabaseStatus.SetStatus(StatusControlStates.Critical, string.Format("The {0} database needs to be upgraded, please click 'Upgrade'.", Configuration.ProductName));
				this.ctlDatabaseStatus.StatusMessageAlign = System.Drawing.ContentAlignment.TopLeft;
				this.ctlDatabaseStatus.StatusMessage = ctlDatabaseStatus.StatusMessage.Trim();
				this.ctlDatabaseStatus.Update();
				
				ctlDatabaseStatus.StatusIconSize = CYVETO.Framework.WindowsUI.StatusControl.StatusIconSizes.Small;
				ctlDatabaseStatus.StatusIconAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Center;
				btnUpgrade.Enabled = true;
			}
			else if (upgradeIsNotLogical)
			{
				ctlDatabaseStatus.SetStatus(StatusControlStates.Critical, string.Format("This database is not for current version of {0}, please click 'Select'.", Configuration.ProductName));
				this.ctlDatabaseStatus.StatusMessageAlign = System.Drawing.ContentAlignment.TopLeft;
				this.ctlDatabaseStatus.StatusMessage = ctlDatabaseStatus.StatusMessage.Trim();
				this.ctlDatabaseStatus.Update();
				
				ctlDatabaseStatus.StatusIconSize = CYVETO.Framework.WindowsUI.StatusControl.StatusIconSizes.Small;
				ctlDatabaseStatus.StatusIconAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Center;
				btnUpgrade.Enabled = false;
			}
			else
			{
				this.ctlDatabaseStatus.SetStatus(StatusControlStates.Normal, string.Format("The {0} database is setup correctly.", Configuration.ProductName));
				btnUpgrade.Enabled = false;
			}
			this.btnRefreshStatus.Enabled = true;
			this.btnReconcile.Enabled = true;

			// The second status line is decided from the version texts alone. An empty database
			// version means unknown, an empty script version means no scripts, and differing
			// versions mean upgrade or rebuild, depending on the earlier comparison. Example:
			// "1.0" against "1.2" gives "Backend needs upgrading".
			if (txtDatabaseVersion.Text == string.Empty)
			{
				this.ctlCurrentStatus.SetStatus(StatusControlStates.Critical, "Backend status is unknown.");			
			}
			else if (txtScriptsVersion.Text == string.Empty)
			{
				this.ctlCurrentStatus.SetStatus(StatusControlStates.Warning, "No script files found.");
			}
			else if (txtDatabaseVersion.Text.CompareTo(txtScriptsVersion.Text) != 0)
			{
				if (upgradeIsNotLogical == false)
				{
					this.ctlCurrentStatus.SetStatus(StatusControlStates.Critical, "Backend needs upgrading.");			
				}
				else
				{
					this.ctlCurrentStatus.SetStatus(StatusControlStates.Critical, "Database needs rebuilding.");						
				}
			}
			else
			{
				this.ctlCurrentStatus.SetStatus(StatusControlStates.Normal, "Backend is up-to-date.");
			}
			// Row counts are loaded only after a successful validation.
			this.BeginRefreshRowCounts();
		}

		/// <summary>
		/// Creates two columns, each half of the current client width; PopulateRowCounts fills the
		/// name column and then the count as a sub-item.
		/// </summary>
		private void SetupListViewColumns()
		{
			dgTableStatus.Columns.Clear();
			int width = dgTableStatus.ClientSize.Width;
			dgTableStatus.Columns.Add("Table Name", width/2, HorizontalAlignment.Left);
			dgTableStatus.Columns.Add("Record Count",width/2, HorizontalAlignment.Left);
			dgTableStatus.Refresh();
		}

		/// <summary>
		/// Acts only when both columns exist. The halving uses integers, so a client width of 321
		/// gives two 160-pixel columns.
		/// </summary>
		private void ResizeListViewColumns()
		{
			if (dgTableStatus.Columns.Count == 2)
			{
				int width = dgTableStatus.ClientSize.Width;
				dgTableStatus.Columns[0].Width = (width/2);
				dgTableStatus.Columns[1].Width = (width/2);
			}
		}

		#endregion

		#region Event Handlers

		/// <summary>
		/// At design time with no host form, setup is skipped, so the designer runs no database
		/// check. The validator and its handlers must exist before the first RefreshControl, which
		/// calls BeginValidateSQL on it.
		/// </summary>
		private void DatabaseSetupControl_Load(object sender, System.EventArgs e)
		{
			if (this.DesignMode && (this.ParentForm == null)) return;

			this.ctlDatabaseStatus.SetStatus(StatusControlStates.Reloading, "Checking database status ...");
			SetupListViewColumns();
			Application.DoEvents();
			m_databaseValidator = new DatabaseValidator();
			m_databaseValidator.ValidationFailed += new EventHandler(m_databaseValidator_ValidationFailed);
			m_databaseValidator.ValidationSucceeded += new EventHandler(m_databaseValidator_ValidationSucceeded);		
			lblConnectionString.Text = string.Format("Connection String to the {0} database", Configuration.ProductName);			
			// This binding is what the Suspend/Resume step in RefreshControl refreshes.
			this.txtConnectionString.DataBindings.Add("Text", Configuration.ConnectionBuilder, "ConnectionString");
			linkCYVETO.Text = SqlDeployHelperBase.GetPoweredBySSWSQLDeployCaption();
			m_IsControlLoaded = true;
			Configuration.ConnectionBuilder.ConnectionStringChanged += new EventHandler(ConnectionBuilder_ConnectionStringChanged);
			RefreshControl();
		}

		private void btnReconcile_Click(object sender, System.EventArgs e)
		{
			// A database version that sorts before the script version asks for confirmation first,
			// for example "" against "1.0". Answering No cancels the reconcile.
			if (txtDatabaseVersion.Text.CompareTo(txtScriptsVersion.Text) < 0)
			{
				if (MessageBoxHelper.ShowQuestion(this, "Warning : Your database does not seem to match the latest available version." + Environment.NewLine + "Would you like to continue running the reconcile process?", MessageBoxButtons.YesNo) == DialogResult.No)
				{
					return;
				}
			}
			ReconcileIntroForm reconcileIntroForm = new ReconcileIntroForm(Configuration);			
			reconcileIntroForm.ShowDialog();	
		}

		private void DatabaseSetupControl_Resize(object sender, System.EventArgs e)
		{
			ResizeListViewColumns();
		}

		private void lblScriptVersion_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			if (Directory.Exists(Configuration.UpgradeScriptsPath))
			{
				System.Diagnostics.Process.Start(Configuration.UpgradeScriptsPath);
			}

		}

		/// <summary>
		/// Any change to the builder's connection string, whether from the select dialog or from
		/// elsewhere, triggers a full refresh and revalidation.
		/// </summary>
		private void ConnectionBuilder_ConnectionStringChanged(object sender, System.EventArgs e)
		{
			RefreshControl();
		}

		private void btnUpgrade_Click(object sender, System.EventArgs e)
		{
			// The text box is written back to the builder before the run. The upgrade flag is set
			// on the shared configuration, and the refresh after Run returns shows the resulting
			// version.
			Configuration.ConnectionBuilder.ConnectionString = txtConnectionString.Text;
			Configuration.IsUpgrade = true;
			SqlDeployHelperWin myDeployHelper = new SqlDeployHelperWin(Configuration);
			myDeployHelper.Run();
			this.RefreshControl();
		}

		private void pnlVersion_Resize(object sender, System.EventArgs e)
		{
			// Splits the panel into two equal columns with a 20-pixel gap. At a width of 324,
			// textW is (324 - 28) / 2 = 148, and the script column starts 168 pixels to the right
			// of the database column.
			int textW = (((Control)sender).Width-20-8)/2;
			this.txtDatabaseVersion.Width = textW;
			this.lblDatabaseVersion.Width= textW;
			this.txtScriptsVersion.Width = textW;
			this.lblScriptVersion.Width = textW;
			this.txtScriptsVersion.Left = this.txtDatabaseVersion.Left + (20 + textW);
			this.lblScriptVersion.Left = this.txtScriptsVersion.Left;
		}

		private void btnSelectDatabase_Click(object sender, System.EventArgs e)
		{
			// The dialog result is ignored here; the display refreshes only through the
			// connection-string change event.
			SelectDatabaseDialog();
		}

		private void btnRefreshStatus_Click(object sender, System.EventArgs e)
		{
			this.RefreshControl();
		}

		private void m_databaseValidator_ValidationFailed(object sender, System.EventArgs e)
		{
			// Validation events may arrive on another thread; Invoke runs ConnectionInvalid on the
			// UI thread and waits for it to finish.
			if (this.InvokeRequired)
			{
				this.Invoke(new MethodInvoker(ConnectionInvalid));
				return;
			}
			ConnectionInvalid();
		}

		private void m_databaseValidator_ValidationSucceeded(object sender, System.EventArgs e)
		{
			// Same marshalling as the failure handler, so ConnectionValid always updates the
			// controls on the UI thread.
			if (this.InvokeRequired)
			{
				this.Invoke(new MethodInvoker(ConnectionValid));
				return;
			}
			ConnectionValid();
		}

		#endregion

		private void linkCYVETO_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
		{
			System.Diagnostics.Process.Start("http://www.vendor.example/sqldeploy");			
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DatabaseSetupControl));
			this.headerPanel = new System.Windows.Forms.Panel();
			this.lblSeperatorLine4 = new System.Windows.Forms.Label();
			this.lblDescription = new System.Windows.Forms.Label();
			this.pictureBox11 = new System.Windows.Forms.PictureBox();
			this.mainPanel = new System.Windows.Forms.Panel();
			this.linkCYVETO = new System.Windows.Forms.LinkLabel();
			this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
			this.grpConnection = new CYVETO.Framework.WindowsUI.GroupPanel();
			this.txtConnectionString = new System.Windows.Forms.TextBox();
			this.btnSelectDatabase = new System.Windows.Forms.Button();
			this.lblConnectionString = new System.Windows.Forms.Label();
			this.grpVersion = new CYVETO.Framework.WindowsUI.GroupPanel();
			this.ctlCurrentStatus = new CYVETO.Framework.WindowsUI.StatusControl();
			this.pnlVersion = new System.Windows.Forms.Panel();
			this.txtDatabaseVersion = new System.Windows.Forms.TextBox();
			this.lblDatabaseVersion = new System.Windows.Forms.Label();
			this.txtScriptsVersion = new System.Windows.Forms.TextBox();
			this.lblScriptVersion = new System.Windows.Forms.LinkLabel();
			this.btnUpgrade = new System.Windows.Forms.Button();
			this.grpTableStatus = new CYVETO.Framework.WindowsUI.GroupPanel();
			this.dgTableStatus = new System.Windows.Forms.ListView();
			this.btnReconcile = new System.Windows.Forms.Button();
			this.btnRefreshStatus = new System.Windows.Forms.Button();
			this.ctlDatabaseStatus = new CYVETO.Framework.WindowsUI.StatusControl();
			this.headerPanel.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox11)).BeginInit();
			this.mainPanel.SuspendLayout();
			this.grpConnection.SuspendLayout();
			this.grpVersion.SuspendLayout();
			this.pnlVersion.SuspendLayout();
			this.grpTableStatus.SuspendLayout();
			this.SuspendLayout();
			// 
			// headerPanel
			// 
			this.headerPanel.Controls.Add(this.lblSeperatorLine4);
			this.headerPanel.Controls.Add(this.lblDescription);
			this.headerPanel.Controls.Add(this.pictureBox11);
			this.headerPanel.Dock = System.Windows.Forms.DockStyle.Top;
			this.headerPanel.Location = new System.Drawing.Point(0, 0);
			this.headerPanel.Name = "headerPanel";
			this.headerPanel.Padding = new System.Windows.Forms.Padding(5);
			this.headerPanel.Size = new System.Drawing.Size(512, 56);
			this.headerPanel.TabIndex = 42;
			// 
			// lblSeperatorLine4
			// 
			this.lblSeperatorLine4.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.lblSeperatorLine4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.lblSeperatorLine4.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblSeperatorLine4.Location = new System.Drawing.Point(0, 48);
			this.lblSeperatorLine4.Name = "lblSeperatorLine4";
			this.lblSeperatorLine4.Size = new System.Drawing.Size(568, 2);
			this.lblSeperatorLine4.TabIndex = 6;
			// 
			// lblDescription
			// 
			this.lblDescription.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.lblDescription.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblDescription.Location = new System.Drawing.Point(8, 8);
			this.lblDescription.Name = "lblDescription";
			this.lblDescription.Size = new System.Drawing.Size(440, 38);
			this.lblDescription.TabIndex = 0;
			this.lblDescription.Text = "Configure the SQL Database that you want to connect to.";
			// 
			// pictureBox11
			// 
			this.pictureBox11.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.pictureBox11.Font = new System.Drawing.Font("Tahoma", 8F);
			this.pictureBox11.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox11.Image")));
			this.pictureBox11.Location = new System.Drawing.Point(456, 0);
			this.pictureBox11.Name = "pictureBox11";
			this.pictureBox11.Size = new System.Drawing.Size(48, 48);
			this.pictureBox11.TabIndex = 35;
			this.pictureBox11.TabStop = false;
			// 
			// mainPanel
			// 
			this.mainPanel.Controls.Add(this.grpConnection);
			this.mainPanel.Controls.Add(this.grpVersion);
			this.mainPanel.Controls.Add(this.grpTableStatus);
			this.mainPanel.Controls.Add(this.ctlDatabaseStatus);
			this.mainPanel.Controls.Add(this.linkCYVETO);
			this.mainPanel.Dock = System.Windows.Forms.DockStyle.Fill;
			this.mainPanel.Location = new System.Drawing.Point(0, 56);
			this.mainPanel.Name = "mainPanel";
			this.mainPanel.Size = new System.Drawing.Size(512, 456);
			this.mainPanel.TabIndex = 49;
			// 
			// linkCYVETO
			// 
			this.linkCYVETO.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.linkCYVETO.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.linkCYVETO.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.linkCYVETO.LinkArea = new System.Windows.Forms.LinkArea(11, 14);
			this.linkCYVETO.Location = new System.Drawing.Point(92, 436);
			this.linkCYVETO.Name = "linkCYVETO";
			this.linkCYVETO.Size = new System.Drawing.Size(284, 16);
			this.linkCYVETO.TabIndex = 52;
			this.linkCYVETO.TabStop = true;
			this.linkCYVETO.Text = "Powered by CYVETO SQL Deploy v3.22";
			this.linkCYVETO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.linkCYVETO.UseCompatibleTextRendering = true;
			this.linkCYVETO.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkCYVETO_LinkClicked);
			// 
			// grpConnection
			// 
			this.grpConnection.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.grpConnection.Controls.Add(this.txtConnectionString);
			this.grpConnection.Controls.Add(this.btnSelectDatabase);
			this.grpConnection.Controls.Add(this.lblConnectionString);
			this.grpConnection.Icon = ((System.Drawing.Icon)(resources.GetObject("grpConnection.Icon")));
			this.grpConnection.IconAlignment = CYVETO.Framework.WindowsUI.GroupPanel.IconAlignments.TopLeft;
			this.grpConnection.IconPadding = 15;
			this.grpConnection.IconSize = CYVETO.Framework.WindowsUI.GroupPanel.IconSizes.Large;
			this.grpConnection.Location = new System.Drawing.Point(0, 0);
			this.grpConnection.Name = "grpConnection";
			this.grpConnection.Size = new System.Drawing.Size(508, 100);
			this.grpConnection.TabIndex = 51;
			this.grpConnection.Title = "Connection";
			// 
			// txtConnectionString
			// 
			this.txtConnectionString.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.txtConnectionString.Location = new System.Drawing.Point(92, 44);
			this.txtConnectionString.Multiline = true;
			this.txtConnectionString.Name = "txtConnectionString";
			this.txtConnectionString.ReadOnly = true;
			this.txtConnectionString.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			this.txtConnectionString.Size = new System.Drawing.Size(324, 56);
			this.txtConnectionString.TabIndex = 15;
			// 
			// btnSelectDatabase
			// 
			this.btnSelectDatabase.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnSelectDatabase.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.btnSelectDatabase.Location = new System.Drawing.Point(424, 44);
			this.btnSelectDatabase.Name = "btnSelectDatabase";
			this.btnSelectDatabase.Size = new System.Drawing.Size(75, 23);
			this.btnSelectDatabase.TabIndex = 16;
			this.btnSelectDatabase.Text = "&Select ...";
			this.btnSelectDatabase.Click += new System.EventHandler(this.btnSelectDatabase_Click);
			// 
			// lblConnectionString
			// 
			this.lblConnectionString.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.lblConnectionString.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblConnectionString.Location = new System.Drawing.Point(92, 28);
			this.lblConnectionString.Name = "lblConnectionString";
			this.lblConnectionString.Size = new System.Drawing.Size(320, 16);
			this.lblConnectionString.TabIndex = 19;
			this.lblConnectionString.Text = "Connection String:";
			// 
			// grpVersion
			// 
			this.grpVersion.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.grpVersion.Controls.Add(this.ctlCurrentStatus);
			this.grpVersion.Controls.Add(this.pnlVersion);
			this.grpVersion.Controls.Add(this.btnUpgrade);
			this.grpVersion.Icon = ((System.Drawing.Icon)(resources.GetObject("grpVersion.Icon")));
			this.grpVersion.IconAlignment = CYVETO.Framework.WindowsUI.GroupPanel.IconAlignments.TopLeft;
			this.grpVersion.IconPadding = 15;
			this.grpVersion.IconSize = CYVETO.Framework.WindowsUI.GroupPanel.IconSizes.Large;
			this.grpVersion.Location = new System.Drawing.Point(0, 100);
			this.grpVersion.Name = "grpVersion";
			this.grpVersion.Size = new System.Drawing.Size(508, 92);
			this.grpVersion.TabIndex = 50;
			this.grpVersion.Title = "Version";
			// 
			// ctlCurrentStatus
			// 
			this.ctlCurrentStatus.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.ctlCurrentStatus.ButtonAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Top;
			this.ctlCurrentStatus.ButtonText = "&Configure";
			this.ctlCurrentStatus.IsBorderVisible = false;
			this.ctlCurrentStatus.Location = new System.Drawing.Point(88, 12);
			this.ctlCurrentStatus.Name = "ctlCurrentStatus";
			this.ctlCurrentStatus.Padding = new System.Windows.Forms.Padding(2);
			this.ctlCurrentStatus.Size = new System.Drawing.Size(328, 32);
			this.ctlCurrentStatus.StatusIconAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Top;
			this.ctlCurrentStatus.StatusIconSize = CYVETO.Framework.WindowsUI.StatusControl.StatusIconSizes.Medium;
			this.ctlCurrentStatus.StatusMessage = "Unknown";
			this.ctlCurrentStatus.TabIndex = 26;
			this.ctlCurrentStatus.TabStop = false;
			// 
			// pnlVersion
			// 
			this.pnlVersion.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.pnlVersion.Controls.Add(this.txtDatabaseVersion);
			this.pnlVersion.Controls.Add(this.lblDatabaseVersion);
			this.pnlVersion.Controls.Add(this.txtScriptsVersion);
			this.pnlVersion.Controls.Add(this.lblScriptVersion);
			this.pnlVersion.Location = new System.Drawing.Point(92, 44);
			this.pnlVersion.Name = "pnlVersion";
			this.pnlVersion.Size = new System.Drawing.Size(324, 48);
			this.pnlVersion.TabIndex = 25;
			this.pnlVersion.Resize += new System.EventHandler(this.pnlVersion_Resize);
			// 
			// txtDatabaseVersion
			// 
			this.txtDatabaseVersion.Location = new System.Drawing.Point(4, 24);
			this.txtDatabaseVersion.Name = "txtDatabaseVersion";
			this.txtDatabaseVersion.ReadOnly = true;
			this.txtDatabaseVersion.Size = new System.Drawing.Size(152, 20);
			this.txtDatabaseVersion.TabIndex = 20;
			// 
			// lblDatabaseVersion
			// 
			this.lblDatabaseVersion.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblDatabaseVersion.Location = new System.Drawing.Point(4, 4);
			this.lblDatabaseVersion.Name = "lblDatabaseVersion";
			this.lblDatabaseVersion.Size = new System.Drawing.Size(152, 16);
			this.lblDatabaseVersion.TabIndex = 19;
			this.lblDatabaseVersion.Text = "Database version:";
			// 
			// txtScriptsVersion
			// 
			this.txtScriptsVersion.Location = new System.Drawing.Point(168, 24);
			this.txtScriptsVersion.Name = "txtScriptsVersion";
			this.txtScriptsVersion.ReadOnly = true;
			this.txtScriptsVersion.Size = new System.Drawing.Size(152, 20);
			this.txtScriptsVersion.TabIndex = 20;
			// 
			// lblScriptVersion
			// 
			this.lblScriptVersion.LinkArea = new System.Windows.Forms.LinkArea(17, 4);
			this.lblScriptVersion.Location = new System.Drawing.Point(168, 4);
			this.lblScriptVersion.Name = "lblScriptVersion";
			this.lblScriptVersion.Size = new System.Drawing.Size(152, 16);
			this.lblScriptVersion.TabIndex = 21;
			this.lblScriptVersion.TabStop = true;
			this.lblScriptVersion.Text = "Scripts version (open):";
			this.lblScriptVersion.UseCompatibleTextRendering = true;
			this.lblScriptVersion.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lblScriptVersion_LinkClicked);
			// 
			// btnUpgrade
			// 
			this.btnUpgrade.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnUpgrade.Enabled = false;
			this.btnUpgrade.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.btnUpgrade.Location = new System.Drawing.Point(424, 68);
			this.btnUpgrade.Name = "btnUpgrade";
			this.btnUpgrade.Size = new System.Drawing.Size(75, 23);
			this.btnUpgrade.TabIndex = 16;
			this.btnUpgrade.Text = "&Upgrade ...";
			this.btnUpgrade.Click += new System.EventHandler(this.btnUpgrade_Click);
			// 
			// grpTableStatus
			// 
			this.grpTableStatus.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | (System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right))));
			this.grpTableStatus.Controls.Add(this.dgTableStatus);
			this.grpTableStatus.Controls.Add(this.btnReconcile);
			this.grpTableStatus.Controls.Add(this.btnRefreshStatus);
			this.grpTableStatus.Icon = ((System.Drawing.Icon)(resources.GetObject("grpTableStatus.Icon")));
			this.grpTableStatus.IconAlignment = CYVETO.Framework.WindowsUI.GroupPanel.IconAlignments.TopLeft;
			this.grpTableStatus.IconPadding = 15;
			this.grpTableStatus.IconSize = CYVETO.Framework.WindowsUI.GroupPanel.IconSizes.Large;
			this.grpTableStatus.Location = new System.Drawing.Point(0, 192);
			this.grpTableStatus.Name = "grpTableStatus";
			this.grpTableStatus.Size = new System.Drawing.Size(508, 194);
			this.grpTableStatus.TabIndex = 49;
			this.grpTableStatus.Title = "Table Status";
			// 
			// dgTableStatus
			// 
			this.dgTableStatus.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.dgTableStatus.Font = new System.Drawing.Font("Tahoma", 8F);
			this.dgTableStatus.FullRowSelect = true;
			this.dgTableStatus.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
			this.dgTableStatus.Location = new System.Drawing.Point(92, 28);
			this.dgTableStatus.Name = "dgTableStatus";
			this.dgTableStatus.Size = new System.Drawing.Size(320, 166);
			this.dgTableStatus.TabIndex = 39;
			this.dgTableStatus.UseCompatibleStateImageBehavior = false;
			this.dgTableStatus.View = System.Windows.Forms.View.Details;
			// 
			// btnReconcile
			// 
			this.btnReconcile.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnReconcile.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.btnReconcile.Location = new System.Drawing.Point(424, 60);
			this.btnReconcile.Name = "btnReconcile";
			this.btnReconcile.Size = new System.Drawing.Size(75, 23);
			this.btnReconcile.TabIndex = 43;
			this.btnReconcile.Text = "Re&concile ...";
			this.btnReconcile.Click += new System.EventHandler(this.btnReconcile_Click);
			// 
			// btnRefreshStatus
			// 
			this.btnRefreshStatus.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnRefreshStatus.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.btnRefreshStatus.Location = new System.Drawing.Point(424, 28);
			this.btnRefreshStatus.Name = "btnRefreshStatus";
			this.btnRefreshStatus.Size = new System.Drawing.Size(75, 23);
			this.btnRefreshStatus.TabIndex = 40;
			this.btnRefreshStatus.Text = "&Refresh";
			this.btnRefreshStatus.Click += new System.EventHandler(this.btnRefreshStatus_Click);
			// 
			// ctlDatabaseStatus
			// 
			this.ctlDatabaseStatus.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.ctlDatabaseStatus.ButtonAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Top;
			this.ctlDatabaseStatus.ButtonText = "&Configure";
			this.ctlDatabaseStatus.Location = new System.Drawing.Point(92, 391);
			this.ctlDatabaseStatus.Name = "ctlDatabaseStatus";
			this.ctlDatabaseStatus.Size = new System.Drawing.Size(320, 42);
			this.ctlDatabaseStatus.StatusIconAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Top;
			this.ctlDatabaseStatus.StatusIconSize = CYVETO.Framework.WindowsUI.StatusControl.StatusIconSizes.Medium;
			this.ctlDatabaseStatus.StatusMessage = "The \"Configuration.ProductName\" database is not setup.";
			this.ctlDatabaseStatus.TabIndex = 41;
			// 
			// DatabaseSetupControl
			// 
			this.Controls.Add(this.mainPanel);
			this.Controls.Add(this.headerPanel);
			this.Name = "DatabaseSetupControl";
			this.Size = new System.Drawing.Size(512, 512);
			this.Load += new System.EventHandler(this.DatabaseSetupControl_Load);
			this.Resize += new System.EventHandler(this.DatabaseSetupControl_Resize);
			this.headerPanel.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.pictureBox11)).EndInit();
			this.mainPanel.ResumeLayout(false);
			this.grpConnection.ResumeLayout(false);
			this.grpConnection.PerformLayout();
			this.grpVersion.ResumeLayout(false);
			this.grpVersion.PerformLayout();
			this.pnlVersion.ResumeLayout(false);
			this.pnlVersion.PerformLayout();
			this.grpTableStatus.ResumeLayout(false);
			this.grpTableStatus.PerformLayout();
			this.ResumeLayout(false);

		}
		#endregion
	}
}
