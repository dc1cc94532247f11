/*
 * A modal dialog that either creates a new SQL Server database for a product or points the product
 * at an existing one, and writes the outcome into the DBConfig passed to its constructor. On load
 * it fills the fields from that configuration. The two database radio buttons decide which panel
 * is enabled. The OK/Create button then goes to ValidateNewConnection, which checks the server
 * through master, asks before replacing an existing database and runs SqlDeployHelperWin, or to
 * ValidateConnection, which checks the typed connection string and the version table. On success
 * both store the connection string in Configuration.ConnectionBuilder, set DialogResult to OK and
 * close.
 */
#region using...
using System;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Windows.Forms;
using System.IO;
using CYVETO.Framework.WindowsUI;
using System.Diagnostics;
using System.Runtime.InteropServices;
using System.Threading;
using Microsoft.ApplicationBlocks.Data;
#endregion

namespace CYVETO.Framework.Data.SqlServer.WindowsUI
{
	public class DatabaseDeployForm : BaseForm
	{
		private System.Windows.Forms.RadioButton rdoNewDatabase;
		private System.Windows.Forms.Panel panelOkCancel;
		private System.Windows.Forms.RadioButton rdoExistingDatabase;
		private System.Windows.Forms.Panel panelDatabase;
		private System.Windows.Forms.Button btnCancel;
		private System.Windows.Forms.Button btnTest;
		private System.Windows.Forms.Button btnBuild;
		private System.Windows.Forms.CheckBox chkSampleData;				
		private System.Windows.Forms.TextBox txtConnectionString;
		private System.Windows.Forms.Label lblDatabaseName;		
		private System.Windows.Forms.TextBox txtDBName;
		private System.Windows.Forms.Label lblServer;		
		private System.Windows.Forms.RadioButton rdoSecuritySpecific;
		internal System.Windows.Forms.Label lblUsername;
		private System.Windows.Forms.Label lblPassword;
		private System.Windows.Forms.Panel panelSpecificLogon;
		private System.Windows.Forms.RadioButton rdoSecurityIntegrated;
		private System.Windows.Forms.TextBox txtUsername;
		private System.Windows.Forms.TextBox txtPassword;
		private System.Windows.Forms.CheckBox chkBlankPassword;
		private System.Windows.Forms.ComboBox cboServer;
		private System.Windows.Forms.LinkLabel linkCYVETO;
		private System.Windows.Forms.Button btnRefresh;
		private System.Windows.Forms.Label lblUnused;
		private System.Windows.Forms.Label lblConnectionString;
		internal System.Windows.Forms.Label lblSeparatorLine2;
		internal System.Windows.Forms.Label lblSeparatorLine3;
		internal System.Windows.Forms.Panel panel3;
		internal System.Windows.Forms.Label lblSeparatorLine1;
		internal System.Windows.Forms.Label lblDatabaseSetup;		
		private System.Windows.Forms.Panel panelConnectionString;
		private System.Windows.Forms.Panel panelDatabaseStructure;
		private System.Windows.Forms.LinkLabel linkLabelDescription;
		private System.Windows.Forms.PictureBox pictureBox1;
       private System.Windows.Forms.Button btnOkCreate;
		private System.Windows.Forms.Button btnTestNew;
        /// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;
		/// <summary>
		/// Holds the database name the user had before the enforced sample name was swapped in, so
		/// that unchecking Insert Sample Data can restore it.
		/// </summary>
		private string m_ModifiedDatabaseName = string.Empty;
        /// <summary>
        /// Set only by WaitThreadToEnd during Cancel; once true, the validate and test methods
        /// return before showing any message box.
        /// </summary>
        bool isValidateFinished = false;

		#region Windows Form Designer generated code

		/// <summary>
		/// Replaced by the constructor argument, so the default instance only matters if the
		/// property is read before construction finishes.
		/// </summary>
		private DBConfig m_configuration = new DBConfig();
		
		/// <summary>
		/// Controls must exist before the configuration is used, but Load is where the
		/// configuration is read into the controls, not here.
		/// </summary>
		public DatabaseDeployForm(DBConfig passedConfiguration)
		{
			InitializeComponent();
			Configuration = passedConfiguration;
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		#endregion

		#region Private Fields
		/// <summary>
		/// Backing field for IsATest; the setter also changes radio buttons, so assign the property
		/// rather than this field.
		/// </summary>
		private bool _isATest = false;
		#endregion
		#region Desginer functions

		/// <summary>
		/// Builds and lays out every control. Both database radio buttons share the CheckedChanged
		/// handler, and both security radio buttons share rdoSecurityIntegrated_CheckedChanged.
		/// panelSpecificLogon starts disabled to match the default integrated security choice. The
		/// form Text, Tag and description hold {0} placeholders that DeployDatabaseForm_Load fills
		/// with the product name.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DatabaseDeployForm));
			this.panelDatabase = new System.Windows.Forms.Panel();
			this.panelConnectionString = new System.Windows.Forms.Panel();
			this.btnTest = new System.Windows.Forms.Button();
			this.btnBuild = new System.Windows.Forms.Button();
			this.txtConnectionString = new System.Windows.Forms.TextBox();
			this.lblConnectionString = new System.Windows.Forms.Label();
			this.rdoNewDatabase = new System.Windows.Forms.RadioButton();
			this.lblSeparatorLine2 = new System.Windows.Forms.Label();
			this.rdoExistingDatabase = new System.Windows.Forms.RadioButton();
			this.lblSeparatorLine3 = new System.Windows.Forms.Label();
			this.panelDatabaseStructure = new System.Windows.Forms.Panel();
			this.rdoSecuritySpecific = new System.Windows.Forms.RadioButton();
			this.rdoSecurityIntegrated = new System.Windows.Forms.RadioButton();
			this.cboServer = new System.Windows.Forms.ComboBox();
			this.lblServer = new System.Windows.Forms.Label();
			this.lblDatabaseName = new System.Windows.Forms.Label();
			this.txtDBName = new System.Windows.Forms.TextBox();
			this.chkSampleData = new System.Windows.Forms.CheckBox();
			this.btnRefresh = new System.Windows.Forms.Button();
			this.panelSpecificLogon = new System.Windows.Forms.Panel();
			this.txtUsername = new System.Windows.Forms.TextBox();
			this.chkBlankPassword = new System.Windows.Forms.CheckBox();
			this.txtPassword = new System.Windows.Forms.TextBox();
			this.lblUsername = new System.Windows.Forms.Label();
			this.lblPassword = new System.Windows.Forms.Label();
			this.btnTestNew = new System.Windows.Forms.Button();
			this.linkCYVETO = new System.Windows.Forms.LinkLabel();
			this.lblUnused = new System.Windows.Forms.Label();
			this.btnOkCreate = new System.Windows.Forms.Button();
			this.btnCancel = new System.Windows.Forms.Button();
			this.panelOkCancel = new System.Windows.Forms.Panel();
			this.panel3 = new System.Windows.Forms.Panel();
			this.pictureBox1 = new System.Windows.Forms.PictureBox();
			this.lblDatabaseSetup = new System.Windows.Forms.Label();
			this.lblSeparatorLine1 = new System.Windows.Forms.Label();
			this.linkLabelDescription = new System.Windows.Forms.LinkLabel();
			this.panelDatabase.SuspendLayout();
			this.panelConnectionString.SuspendLayout();
			this.panelDatabaseStructure.SuspendLayout();
			this.panelSpecificLogon.SuspendLayout();
			this.panelOkCancel.SuspendLayout();
			this.panel3.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
			this.SuspendLayout();
			// 
			// panelDatabase
			// 
			this.panelDatabase.Controls.Add(this.panelConnectionString);
			this.panelDatabase.Controls.Add(this.rdoNewDatabase);
			this.panelDatabase.Controls.Add(this.lblSeparatorLine2);
			this.panelDatabase.Controls.Add(this.rdoExistingDatabase);
			this.panelDatabase.Controls.Add(this.lblSeparatorLine3);
			this.panelDatabase.Controls.Add(this.panelDatabaseStructure);
			this.panelDatabase.Location = new System.Drawing.Point(0, 80);
			this.panelDatabase.Name = "panelDatabase";
			this.panelDatabase.Size = new System.Drawing.Size(400, 368);
			this.panelDatabase.TabIndex = 10;
			this.panelDatabase.Paint += new System.Windows.Forms.PaintEventHandler(this.panelDatabase_Paint);
			// 
			// panelConnectionString
			// 
			this.panelConnectionString.Controls.Add(this.btnTest);
			this.panelConnectionString.Controls.Add(this.btnBuild);
			this.panelConnectionString.Controls.Add(this.txtConnectionString);
			this.panelConnectionString.Controls.Add(this.lblConnectionString);
			this.panelConnectionString.Location = new System.Drawing.Point(24, 258);
			this.panelConnectionString.Name = "panelConnectionString";
			this.panelConnectionString.Size = new System.Drawing.Size(372, 110);
			this.panelConnectionString.TabIndex = 43;
			// 
			// btnTest
			// 
			this.btnTest.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnTest.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.btnTest.Location = new System.Drawing.Point(291, 58);
			this.btnTest.Name = "btnTest";
			this.btnTest.Size = new System.Drawing.Size(75, 23);
			this.btnTest.TabIndex = 2;
			this.btnTest.Text = "&Test";
			this.btnTest.Click += new System.EventHandler(this.TestConnectionString);
			// 
			// btnBuild
			// 
			this.btnBuild.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnBuild.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.btnBuild.Location = new System.Drawing.Point(291, 26);
			this.btnBuild.Name = "btnBuild";
			this.btnBuild.Size = new System.Drawing.Size(75, 23);
			this.btnBuild.TabIndex = 1;
			this.btnBuild.Text = "&Build...";
			this.btnBuild.Click += new System.EventHandler(this.LaunchUDL);
			// 
			// txtConnectionString
			// 
			this.txtConnectionString.AcceptsReturn = true;
			this.txtConnectionString.Location = new System.Drawing.Point(14, 26);
			this.txtConnectionString.Multiline = true;
			this.txtConnectionString.Name = "txtConnectionString";
			this.txtConnectionString.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			this.txtConnectionString.Size = new System.Drawing.Size(270, 78);
			this.txtConnectionString.TabIndex = 0;
			// 
			// lblConnectionString
			// 
			this.lblConnectionString.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblConnectionString.Location = new System.Drawing.Point(14, 2);
			this.lblConnectionString.Name = "lblConnectionString";
			this.lblConnectionString.Size = new System.Drawing.Size(88, 16);
			this.lblConnectionString.TabIndex = 31;
			this.lblConnectionString.Text = "Connection String";
			// 
			// rdoNewDatabase
			// 
			this.rdoNewDatabase.Checked = true;
			this.rdoNewDatabase.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.rdoNewDatabase.Location = new System.Drawing.Point(8, 8);
			this.rdoNewDatabase.Name = "rdoNewDatabase";
			this.rdoNewDatabase.Size = new System.Drawing.Size(92, 16);
			this.rdoNewDatabase.TabIndex = 0;
			this.rdoNewDatabase.TabStop = true;
			this.rdoNewDatabase.Text = "&New Database";
			this.rdoNewDatabase.CheckedChanged += new System.EventHandler(this.CheckedChanged);
			// 
			// lblSeparatorLine2
			// 
			this.lblSeparatorLine2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.lblSeparatorLine2.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblSeparatorLine2.Location = new System.Drawing.Point(40, 16);
			this.lblSeparatorLine2.Name = "lblSeparatorLine2";
			this.lblSeparatorLine2.Size = new System.Drawing.Size(352, 2);
			this.lblSeparatorLine2.TabIndex = 40;
			// 
			// rdoExistingDatabase
			// 
			this.rdoExistingDatabase.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.rdoExistingDatabase.Location = new System.Drawing.Point(8, 233);
			this.rdoExistingDatabase.Name = "rdoExistingDatabase";
			this.rdoExistingDatabase.Size = new System.Drawing.Size(128, 16);
			this.rdoExistingDatabase.TabIndex = 1;
			this.rdoExistingDatabase.Text = "Use &Existing Database";
			this.rdoExistingDatabase.CheckedChanged += new System.EventHandler(this.CheckedChanged);
			// 
			// lblSeparatorLine3
			// 
			this.lblSeparatorLine3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.lblSeparatorLine3.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblSeparatorLine3.Location = new System.Drawing.Point(40, 241);
			this.lblSeparatorLine3.Name = "lblSeparatorLine3";
			this.lblSeparatorLine3.Size = new System.Drawing.Size(352, 2);
			this.lblSeparatorLine3.TabIndex = 41;
			// 
			// panelDatabaseStructure
			// 
			this.panelDatabaseStructure.Controls.Add(this.rdoSecuritySpecific);
			this.panelDatabaseStructure.Controls.Add(this.rdoSecurityIntegrated);
			this.panelDatabaseStructure.Controls.Add(this.cboServer);
			this.panelDatabaseStructure.Controls.Add(this.lblServer);
			this.panelDatabaseStructure.Controls.Add(this.lblDatabaseName);
			this.panelDatabaseStructure.Controls.Add(this.txtDBName);
			this.panelDatabaseStructure.Controls.Add(this.chkSampleData);
			this.panelDatabaseStructure.Controls.Add(this.btnRefresh);
			this.panelDatabaseStructure.Controls.Add(this.panelSpecificLogon);
			this.panelDatabaseStructure.Controls.Add(this.btnTestNew);
			this.panelDatabaseStructure.Location = new System.Drawing.Point(24, 26);
			this.panelDatabaseStructure.Name = "panelDatabaseStructure";
			this.panelDatabaseStructure.Size = new System.Drawing.Size(372, 207);
			this.panelDatabaseStructure.TabIndex = 42;
			// 
			// rdoSecuritySpecific
			// 
			this.rdoSecuritySpecific.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.rdoSecuritySpecific.Location = new System.Drawing.Point(14, 84);
			this.rdoSecuritySpecific.Name = "rdoSecuritySpecific";
			this.rdoSecuritySpecific.Size = new System.Drawing.Size(232, 24);
			this.rdoSecuritySpecific.TabIndex = 4;
			this.rdoSecuritySpecific.Text = "&Use a specific user name and password";
			this.rdoSecuritySpecific.CheckedChanged += new System.EventHandler(this.rdoSecurityIntegrated_CheckedChanged);
			// 
			// rdoSecurityIntegrated
			// 
			this.rdoSecurityIntegrated.Checked = true;
			this.rdoSecurityIntegrated.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.rdoSecurityIntegrated.Location = new System.Drawing.Point(14, 60);
			this.rdoSecurityIntegrated.Name = "rdoSecurityIntegrated";
			this.rdoSecurityIntegrated.Size = new System.Drawing.Size(232, 24);
			this.rdoSecurityIntegrated.TabIndex = 3;
			this.rdoSecurityIntegrated.TabStop = true;
			this.rdoSecurityIntegrated.Text = "User &Windows NT Integrated Security";
			this.rdoSecurityIntegrated.CheckedChanged += new System.EventHandler(this.rdoSecurityIntegrated_CheckedChanged);
			// 
			// cboServer
			// 
			this.cboServer.Location = new System.Drawing.Point(108, 8);
			this.cboServer.MaxDropDownItems = 10;
			this.cboServer.Name = "cboServer";
			this.cboServer.Size = new System.Drawing.Size(174, 21);
			this.cboServer.TabIndex = 1;
			this.cboServer.Text = "(local)";
			this.cboServer.DropDown += new System.EventHandler(this.cboServer_DropDown);
			// 
			// lblServer
			// 
			this.lblServer.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblServer.Location = new System.Drawing.Point(11, 8);
			this.lblServer.Name = "lblServer";
			this.lblServer.Size = new System.Drawing.Size(88, 16);
			this.lblServer.TabIndex = 24;
			this.lblServer.Text = "Server";
			// 
			// lblDatabaseName
			// 
			this.lblDatabaseName.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblDatabaseName.Location = new System.Drawing.Point(11, 36);
			this.lblDatabaseName.Name = "lblDatabaseName";
			this.lblDatabaseName.Size = new System.Drawing.Size(88, 16);
			this.lblDatabaseName.TabIndex = 22;
			this.lblDatabaseName.Text = "Database Name";
			// 
			// txtDBName
			// 
			this.txtDBName.Location = new System.Drawing.Point(108, 36);
			this.txtDBName.Name = "txtDBName";
			this.txtDBName.Size = new System.Drawing.Size(174, 21);
			this.txtDBName.TabIndex = 0;
			// 
			// chkSampleData
			// 
			this.chkSampleData.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkSampleData.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.chkSampleData.Location = new System.Drawing.Point(14, 179);
			this.chkSampleData.Name = "chkSampleData";
			this.chkSampleData.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.chkSampleData.Size = new System.Drawing.Size(112, 16);
			this.chkSampleData.TabIndex = 5;
			this.chkSampleData.Text = "&Insert Sample Data";
			this.chkSampleData.CheckedChanged += new System.EventHandler(this.chkSampleData_CheckedChanged);
			// 
			// btnRefresh
			// 
			this.btnRefresh.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.btnRefresh.Location = new System.Drawing.Point(292, 8);
			this.btnRefresh.Name = "btnRefresh";
			this.btnRefresh.Size = new System.Drawing.Size(75, 23);
			this.btnRefresh.TabIndex = 2;
			this.btnRefresh.Text = "&Refresh";
			this.btnRefresh.Click += new System.EventHandler(this.btnRefresh_Click);
			// 
			// panelSpecificLogon
			// 
			this.panelSpecificLogon.Controls.Add(this.txtUsername);
			this.panelSpecificLogon.Controls.Add(this.chkBlankPassword);
			this.panelSpecificLogon.Controls.Add(this.txtPassword);
			this.panelSpecificLogon.Controls.Add(this.lblUsername);
			this.panelSpecificLogon.Controls.Add(this.lblPassword);
			this.panelSpecificLogon.Enabled = false;
			this.panelSpecificLogon.Location = new System.Drawing.Point(40, 108);
			this.panelSpecificLogon.Name = "panelSpecificLogon";
			this.panelSpecificLogon.Size = new System.Drawing.Size(324, 63);
			this.panelSpecificLogon.TabIndex = 29;
			// 
			// txtUsername
			// 
			this.txtUsername.Location = new System.Drawing.Point(68, 0);
			this.txtUsername.Name = "txtUsername";
			this.txtUsername.Size = new System.Drawing.Size(176, 21);
			this.txtUsername.TabIndex = 0;
			// 
			// chkBlankPassword
			// 
			this.chkBlankPassword.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkBlankPassword.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.chkBlankPassword.Location = new System.Drawing.Point(68, 47);
			this.chkBlankPassword.Name = "chkBlankPassword";
			this.chkBlankPassword.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.chkBlankPassword.Size = new System.Drawing.Size(96, 15);
			this.chkBlankPassword.TabIndex = 2;
			this.chkBlankPassword.Text = "&Blank password";
			this.chkBlankPassword.CheckedChanged += new System.EventHandler(this.chkBlankPassword_CheckedChanged);
			// 
			// txtPassword
			// 
			this.txtPassword.Location = new System.Drawing.Point(68, 24);
			this.txtPassword.Name = "txtPassword";
			this.txtPassword.PasswordChar = '*';
			this.txtPassword.Size = new System.Drawing.Size(176, 21);
			this.txtPassword.TabIndex = 1;
			// 
			// lblUsername
			// 
			this.lblUsername.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblUsername.Location = new System.Drawing.Point(8, 0);
			this.lblUsername.Name = "lblUsername";
			this.lblUsername.Size = new System.Drawing.Size(64, 16);
			this.lblUsername.TabIndex = 28;
			this.lblUsername.Text = "User &name:";
			// 
			// lblPassword
			// 
			this.lblPassword.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblPassword.Location = new System.Drawing.Point(8, 24);
			this.lblPassword.Name = "lblPassword";
			this.lblPassword.Size = new System.Drawing.Size(64, 16);
			this.lblPassword.TabIndex = 28;
			this.lblPassword.Text = "Password:";
			// 
			// btnTestNew
			// 
			this.btnTestNew.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnTestNew.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.btnTestNew.Location = new System.Drawing.Point(292, 179);
			this.btnTestNew.Name = "btnTestNew";
			this.btnTestNew.Size = new System.Drawing.Size(75, 23);
			this.btnTestNew.TabIndex = 6;
			this.btnTestNew.Text = "T&est";
			this.btnTestNew.Click += new System.EventHandler(this.btnTestNew_Click);
			// 
			// linkCYVETO
			// 
			this.linkCYVETO.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.linkCYVETO.LinkArea = new System.Windows.Forms.LinkArea(11, 14);
			this.linkCYVETO.Location = new System.Drawing.Point(8, 20);
			this.linkCYVETO.Name = "linkCYVETO";
			this.linkCYVETO.Size = new System.Drawing.Size(216, 20);
			this.linkCYVETO.TabIndex = 30;
            this.linkCYVETO.TabStop = true;
			this.linkCYVETO.Text = "Powered by CYVETO SQL Deploy";
            this.linkCYVETO.UseCompatibleTextRendering = true;
			this.linkCYVETO.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkCYVETO_LinkClicked);
			// 
			// lblUnused
			// 
			this.lblUnused.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblUnused.Location = new System.Drawing.Point(0, 0);
			this.lblUnused.Name = "lblUnused";
			this.lblUnused.Size = new System.Drawing.Size(100, 23);
			this.lblUnused.TabIndex = 0;
			// 
			// btnOkCreate
			// 
			this.btnOkCreate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.btnOkCreate.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.btnOkCreate.Location = new System.Drawing.Point(232, 12);
			this.btnOkCreate.Name = "btnOkCreate";
			this.btnOkCreate.Size = new System.Drawing.Size(75, 23);
			this.btnOkCreate.TabIndex = 0;
			this.btnOkCreate.Text = "OK";
			this.btnOkCreate.Click += new System.EventHandler(this.OkCreate_Click);
			// 
			// btnCancel
			// 
			this.btnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.btnCancel.Location = new System.Drawing.Point(316, 12);
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.Size = new System.Drawing.Size(75, 23);
			this.btnCancel.TabIndex = 1;
			this.btnCancel.Text = "Cancel";
			this.btnCancel.Click += new System.EventHandler(this.cancel_Click);
			// 
			// panelOkCancel
			// 
			this.panelOkCancel.Controls.Add(this.btnOkCreate);
			this.panelOkCancel.Controls.Add(this.btnCancel);
			this.panelOkCancel.Controls.Add(this.linkCYVETO);
			this.panelOkCancel.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panelOkCancel.Location = new System.Drawing.Point(0, 453);
			this.panelOkCancel.Name = "panelOkCancel";
			this.panelOkCancel.Size = new System.Drawing.Size(402, 43);
			this.panelOkCancel.TabIndex = 20;
			// 
			// panel3
			// 
			this.panel3.BackColor = System.Drawing.SystemColors.Window;
			this.panel3.Controls.Add(this.pictureBox1);
			this.panel3.Controls.Add(this.lblDatabaseSetup);
			this.panel3.Controls.Add(this.lblSeparatorLine1);
			this.panel3.Controls.Add(this.linkLabelDescription);
			this.panel3.Dock = System.Windows.Forms.DockStyle.Top;
			this.panel3.Location = new System.Drawing.Point(0, 0);
			this.panel3.Name = "panel3";
			this.panel3.Size = new System.Drawing.Size(402, 76);
			this.panel3.TabIndex = 42;
			// 
			// pictureBox1
			// 
			this.pictureBox1.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox1.Image")));
			this.pictureBox1.Location = new System.Drawing.Point(312, 9);
			this.pictureBox1.Name = "pictureBox1";
			this.pictureBox1.Size = new System.Drawing.Size(48, 48);
			this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
			this.pictureBox1.TabIndex = 24;
			this.pictureBox1.TabStop = false;
			// 
			// lblDatabaseSetup
			// 
			this.lblDatabaseSetup.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblDatabaseSetup.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((Byte)(0)));
			this.lblDatabaseSetup.ForeColor = System.Drawing.SystemColors.ControlText;
			this.lblDatabaseSetup.Location = new System.Drawing.Point(8, 9);
			this.lblDatabaseSetup.Name = "lblDatabaseSetup";
			this.lblDatabaseSetup.Size = new System.Drawing.Size(192, 18);
			this.lblDatabaseSetup.TabIndex = 23;
			this.lblDatabaseSetup.Text = "Database Setup";
			// 
			// lblSeparatorLine1
			// 
			this.lblSeparatorLine1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.lblSeparatorLine1.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.lblSeparatorLine1.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblSeparatorLine1.Location = new System.Drawing.Point(0, 74);
			this.lblSeparatorLine1.Name = "lblSeparatorLine1";
			this.lblSeparatorLine1.Size = new System.Drawing.Size(402, 2);
			this.lblSeparatorLine1.TabIndex = 2;
			// 
			// linkLabelDescription
			// 
			this.linkLabelDescription.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.linkLabelDescription.ForeColor = System.Drawing.SystemColors.ControlDarkDark;
            this.linkLabelDescription.LinkArea = new System.Windows.Forms.LinkArea(0, 0);
			this.linkLabelDescription.Location = new System.Drawing.Point(16, 26);
			this.linkLabelDescription.Name = "linkLabelDescription";
			this.linkLabelDescription.Size = new System.Drawing.Size(264, 31);
			this.linkLabelDescription.TabIndex = 18;
			this.linkLabelDescription.Text = "Manage the installation of the {0} database";
			// 
			// DatabaseDeployForm
			// 
			this.AcceptButton = this.btnOkCreate;
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 14);
			this.CancelButton = this.btnCancel;
			this.ClientSize = new System.Drawing.Size(402, 496);
			this.Controls.Add(this.panel3);
			this.Controls.Add(this.panelOkCancel);
			this.Controls.Add(this.panelDatabase);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "DatabaseDeployForm";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Tag = "{0} - Database Setup";
			this.Text = "{0} - Database Setup";
			this.Load += new System.EventHandler(this.DeployDatabaseForm_Load);
			this.panelDatabase.ResumeLayout(false);
			this.panelConnectionString.ResumeLayout(false);
			this.panelConnectionString.PerformLayout();
			this.panelDatabaseStructure.ResumeLayout(false);
			this.panelDatabaseStructure.PerformLayout();
			this.panelSpecificLogon.ResumeLayout(false);
			this.panelSpecificLogon.PerformLayout();
			this.panelOkCancel.ResumeLayout(false);
			this.panel3.ResumeLayout(false);
			this.panel3.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
			this.ResumeLayout(false);

		}
        #endregion

        #region public properties
		
		/// <summary>
		/// The configuration this dialog reads on load and writes back on success; callers inspect
		/// it after ShowDialog returns.
		/// </summary>
		public DBConfig Configuration
		{
			get
			{
				return m_configuration;
			}
			set
			{
				m_configuration = value;
			}
		}

		public bool IsATest
        {
			get
			{
				return _isATest;
			}
			set
			{
				_isATest = value;
				// In test mode only the New Database option may be used. Setting false unchecks
				// New Database and re-enables Use Existing Database.
				rdoExistingDatabase.Enabled = !_isATest;
				rdoNewDatabase.Checked = _isATest;
			}
		}
		
		#endregion
		#region Control Events
		private void DeployDatabaseForm_Load(object sender, System.EventArgs e)
		{
			// Repeats the designer setting so the dialog never gets its own taskbar button.
			ShowInTaskbar = false;

			#region prepare display & messages
			// An enforced database name cannot be edited; the name still comes from the
			// configuration below.
			if (Configuration.IsDatabaseNameEnforced)
				txtDBName.Enabled = false;

			// The sample data checkbox is shown only when a sample scripts path is configured. Its
			// initial state follows IsSampleDatabaseNameEnforced.
			if (Configuration.SampleScriptsPath.Length > 0)
			{
				chkSampleData.Visible = true;
				chkSampleData.Checked = Configuration.IsSampleDatabaseNameEnforced;
			}
			else
			{
				chkSampleData.Visible = false;
			}
			
			Text = string.Format(Tag.ToString(), Configuration.ProductName + " " + new Version(Application.ProductVersion).ToString(2));
			linkLabelDescription.Text = string.Format(linkLabelDescription.Text, Configuration.ProductName);
			string connectionString = Configuration.ConnectionBuilder.ConnectionString;
			string databaseName = Configuration.ConnectionBuilder.DatabaseName;
			txtConnectionString.Text = connectionString;
			cboServer.Text = Configuration.ConnectionBuilder.DataSource;

			// A stored connection string that SqlHelper accepts makes Use Existing Database the
			// preselected choice, except in test mode where only new databases are allowed.
			if ((SqlHelper.ValidateConnectionString(SqlHelper.DatabaseProvider.SqlClient, connectionString))
				&& !IsATest)
			{
				//make the connection your first choice
				rdoExistingDatabase.Select();
			}

			if (Configuration.UpgradeScriptsPath == string.Empty)
			{
				// With no upgrade scripts path configured, it defaults to a DatabaseSQLScripts
				// folder under the current directory; ValidateNewConnection scans that folder when
				// no create scripts path is set.
				Configuration.UpgradeScriptsPath = Path.Combine(Environment.CurrentDirectory, @"DatabaseSQLScripts");
			}

			// Name priority: the configured new database name first, then the catalog in the
			// stored connection string, then the product name without spaces plus "_Sample".
			// Example: "Sales App" becomes "SalesApp_Sample".
			if (Configuration.NewDatabaseName != string.Empty)
			{
				txtDBName.Text = Configuration.NewDatabaseName;
			}
				//If no new database name is specified then:
					//if there was a user overridden database name in the connectionstring, use that
			else if (databaseName != string.Empty)
			{
				txtDBName.Text = databaseName;
			}
			else //else use the standard one for the product
			{
				txtDBName.Text = Configuration.ProductName.Replace(" ", "") + "_Sample";
			}

			//Keep a copy of the database name used when the user has not forced a fixed name for their database
			m_ModifiedDatabaseName = txtDBName.Text;

			// Called directly so panel states and button text match the radio buttons even if no
			// CheckedChanged event fired. The sample handler is then reapplied, because the name
			// chosen above may have overwritten the enforced sample name set when the checkbox was
			// checked earlier in Load.
			CheckedChanged(sender, e);
			chkSampleData_CheckedChanged(sender, e);

			#endregion
			
			linkCYVETO.Text = SqlDeployHelperBase.GetPoweredBySSWSQLDeployCaption();
		}

		/// <summary>
		/// Only one panel is ever enabled: the connection string panel for an existing database,
		/// the server and name panel for a new one. The "&amp;" gives the button an Alt mnemonic,
		/// and its text reads OK or Create to match.
		/// </summary>
		private void CheckedChanged(object sender, System.EventArgs e)
		{
			panelConnectionString.Enabled = rdoExistingDatabase.Checked;
			panelDatabaseStructure.Enabled = rdoNewDatabase.Checked;
			if (panelConnectionString.Enabled)
			{
				btnOkCreate.Text = "&" + "OK";
			}
			else
			{
				btnOkCreate.Text = "&" + "Create";
			}
		}

		/// <summary>
		/// The data link dialog works with OLE DB, so the provider is switched to SQLOLEDB for the
		/// round trip. The form is disabled while UDLHelper has the dialog open. The provider is
		/// removed again and pooling turned off before the result is written back, and Use Existing
		/// Database is selected.
		/// </summary>
		private void LaunchUDL(object sender, System.EventArgs e)
		{
			try
			{
				ConnectionStringBuilder connectionBuilder = new ConnectionStringBuilder(txtConnectionString.Text);
				connectionBuilder.Provider = "SQLOLEDB";
				string udlConnectionString = connectionBuilder.ToUDLString();
				Enabled = false;
				string udlString = UDLHelper.GetUDLString(udlConnectionString);
				Enabled = true;
				connectionBuilder.ConnectionString = udlString;
				connectionBuilder.Pooling = false;
				connectionBuilder.Provider = string.Empty;
				txtConnectionString.Text = connectionBuilder.ToString();
				txtConnectionString.Focus();
				rdoExistingDatabase.Checked = true;
			}
			catch (FormatException)
			{
				// A FormatException from ConnectionStringBuilder is reported as a provider
				// mismatch; an ArgumentOutOfRangeException as a malformed string. Any other
				// exception propagates.
				MessageBoxHelper.ShowError(this, "Connection must use Sql Provider.");
			}
			catch (ArgumentOutOfRangeException)
			{
				MessageBoxHelper.ShowError(this, "Connection string is not in correct format.");
			}
		}
        private void TestConnectionString(object sender, System.EventArgs e)
        {
            TestValidate();
        }

        /// <summary>
        /// Tests only that the server accepts the credentials by connecting to master. The new
        /// database need not exist yet.
        /// </summary>
        private void TestNewConnection()
        {
			try
			{
				Cursor = Cursors.AppStarting;
                string masterConnectionString = BuildConnectionString(true);
                string connectionString = BuildConnectionString(false);
				if (!SqlHelper.ValidateConnectionString (SqlHelper.DatabaseProvider.SqlClient, masterConnectionString))
				{
                    if (!isValidateFinished)
                    {
                        MessageBoxHelper.ShowError(this, "Cannot connect to the server.");
                        txtConnectionString.Focus();
                    }
                    return;
				}
                MessageBoxHelper.ShowInformation(this, "Connection Successful");
            }
			finally
			{
				// Restores the cursor on every path, including the early return after an error.
				Cursor = Cursors.Default;
			}
        }

        /// <summary>
        /// Checked by Cancel and OK/Create; while it is alive, OK/Create ignores clicks and Cancel
        /// briefly waits for it to finish.
        /// </summary>
        private Thread mvalidateThread = null;
        /// <summary>
        /// The early returns taken once isValidateFinished is set skip both the cursor reset and
        /// EnableUI.
        /// </summary>
        private void TestValidate()
        {
            try
            {
                Cursor = Cursors.AppStarting;

                if (SqlHelper.ValidateConnectionString(SqlHelper.DatabaseProvider.SqlClient, txtConnectionString.Text))
                {
                    if (isValidateFinished) return;
                    MessageBoxHelper.ShowInformation(this, "Connection Successful");
                }
                else
                {
                    if (isValidateFinished) return;
                    MessageBoxHelper.ShowError(this, "Cannot connect to Database.");                 
                }
                Cursor = Cursors.Default;
                EnableUI();
            }
            catch (InvalidOperationException ex)
            {
                // Only an InvalidOperationException whose message mentions MDAC is handled, by
                // offering a download page; any other one is rethrown.
                if (ex.Message.IndexOf("MDAC")!=-1)
                {
                    DialogResult result =
                    MessageBoxHelper.ShowQuestion(this, "MDAC is either not installed or requires an update on your computer." + Environment.NewLine +
                    "It is recommended that you run CYVETO Diagnostics to keep your computer up to date from http://www.vendor.example/Diagnostics/ " + Environment.NewLine +
                    "Do you want to download MDAC now?", MessageBoxButtons.YesNo);
                    if (result == DialogResult.Yes)
                    {
                        System.Diagnostics.Process.Start("http://www.microsoft.com/downloads/details.aspx?FamilyID=6c050fe3-c795-4b7d-b037-185d0506396c");                    
                    }
                    return;
                }
                throw;
            }
            catch (ThreadAbortException taex)
            {
                Console.WriteLine(taex.Message);
            }
        }   

		private void cancel_Click(object sender, System.EventArgs e)
		{
            // If the validation thread is still running, a helper thread sets isValidateFinished
            // and joins it. This thread waits at most 100 ms for the helper before closing.
            if (mvalidateThread != null)
            {
                if (mvalidateThread.IsAlive)
                {
                    Thread wait = new Thread(new ThreadStart(WaitThreadToEnd));
                    wait.Start();
                    wait.Join(100);
                }
            }
			Cursor = Cursors.Default;
			Close();
		}

        /// <summary>
        /// Setting the flag first means any message box the validation thread has not yet reached
        /// is skipped.
        /// </summary>
        private void WaitThreadToEnd()
        {
            isValidateFinished = true;
            mvalidateThread.Join(100);
        }

        /// <summary>
        /// Passing true targets master, which exists on every server, so the server and credentials
        /// can be checked before the named database exists. Example: server "(local)" with
        /// integrated security gives catalog master, data source (local), Integrated Security SSPI
        /// and pooling off. Pooling is off so each test opens a fresh connection.
        /// </summary>
        private string BuildConnectionString(bool IsMasterConnectionString)
        {
		    ConnectionStringBuilder connectionBuilder = new ConnectionStringBuilder();
            if (IsMasterConnectionString)
            {
                connectionBuilder.InitialCatalog = "master";
            }
            else
            {
                connectionBuilder.InitialCatalog = txtDBName.Text;
            }

            connectionBuilder.DataSource = cboServer.Text;
            if (rdoSecurityIntegrated.Checked)
            {
                connectionBuilder.IntegratedSecurity = "SSPI";
            }
            else
            {
                connectionBuilder.UserID = txtUsername.Text;
                connectionBuilder.Password = txtPassword.Text;
            }
		    connectionBuilder.Pooling = false;
		    return connectionBuilder.ToString();
        }

		/// <summary>
		/// A click while the validation thread is alive is ignored, so two validations cannot run
		/// at once.
		/// </summary>
		private void OkCreate_Click(object sender, System.EventArgs e)
		{
            if (mvalidateThread != null)
            {
                if (mvalidateThread.IsAlive)
                {
                    return;
                }
            }
            if (rdoNewDatabase.Checked)
            {
                try
                {
			        ValidateNewConnection();
                    DisableNewUI();
                }
                finally
                {
                    // Runs whether or not ValidateNewConnection threw, so the buttons and the Use
                    // Existing Database option are always enabled afterwards.
                    EnableNewUI();
                    Cursor = Cursors.Default;
                }
            }
            else
            {
                // Round-trips the typed string through ConnectionStringBuilder to turn pooling
                // off. The normalized text is what ValidateConnection checks and stores.
                ConnectionStringBuilder conBuilder =
                    new ConnectionStringBuilder(txtConnectionString.Text);
                conBuilder.Pooling = false;
                txtConnectionString.Text = conBuilder.ToString();

                ValidateConnection();
            }
		}

        /// <summary>
        /// Locks the controls that could start another action.
        /// </summary>
        private void DisableNewUI()
        {
            btnRefresh.Enabled = false;
            btnOkCreate.Enabled = false;
            rdoExistingDatabase.Enabled = false;
        }

        /// <summary>
        /// Re-enables the controls used in the existing database flow.
        /// </summary>
        private void EnableUI()
        {
            btnBuild.Enabled = true;
            btnTest.Enabled = true;
            btnOkCreate.Enabled = true;
            rdoNewDatabase.Enabled = true;
        }
        /// <summary>
        /// Re-enables the controls that DisableNewUI locks.
        /// </summary>
        private void EnableNewUI()
        {
            btnRefresh.Enabled = true;
            btnOkCreate.Enabled = true;
            rdoExistingDatabase.Enabled = true;
        }

		/// <summary>
		/// Reports whether the existing database is treated as the sample database: samples must be
		/// included, the sample name must be enforced, and "Sample" must appear after the first
		/// character of the catalog name. Example: "SalesApp_Sample" finds it at index 9 and
		/// returns true; "SampleDb" finds it at 0 and returns false.
		/// </summary>
		private bool DetectSampleDatabase()
		{
			if (!Configuration.SamplesIncluded)
				return false;
			
			//by default, tools rename the sample database name
			//to a specific name to prevent overwriting of data
			//if the user choose not to enforce this name, skip it
			if (Configuration.IsSampleDatabaseNameEnforced)
				return (Configuration.ConnectionBuilder.DatabaseName.IndexOf("Sample") > 0);
			else
				return false;
		}
        /// <summary>
        /// Sequence: check the server via master; count the sessions on the target database; if the
        /// database already exists, either refuse or ask before replacing it; copy the form values
        /// into Configuration; run the deployment; then revalidate and store the final connection
        /// string.
        /// </summary>
        private void ValidateNewConnection()
        {			
			try
			{
				Cursor = Cursors.AppStarting;

				string masterConnectionString = BuildConnectionString(true);
                string connectionString = BuildConnectionString(false);

                if (!SqlHelper.ValidateConnectionString(SqlHelper.DatabaseProvider.SqlClient, masterConnectionString))
                {
                    if (isValidateFinished) return;
                    MessageBoxHelper.ShowError(this,
                       "Can not connect to database server.");
                }
                else
                {
                    //find the any connections to the specific database		
                    using (SqlConnection con = new SqlConnection(masterConnectionString))
                    {
                        int cntConnections = 0;
                        try
                        {
                            con.Open();
                            // DB_ID returns NULL for a name that does not exist, so no rows match
                            // and the count is 0. The name is passed as a parameter, not
                            // concatenated into the SQL.
                            SqlDataAdapter da = new SqlDataAdapter("SELECT spid FROM master..sysprocesses WHERE dbid = DB_ID(@databaseName)", con);
                            da.SelectCommand.Parameters.AddWithValue("@databaseName", txtDBName.Text);
                            DataSet ds = new DataSet();
                            da.Fill(ds);
                            cntConnections = ds.Tables[0].Rows.Count;
                        }
                        catch
                        {
                            // A failure while counting shows an error, clears the stored and
                            // displayed connection string and sets DialogResult to Abort.
                            if (isValidateFinished) return;
                            MessageBoxHelper.ShowError(this, "Deploy " + Application.ProductName + " database failed. Please try again later");
                            Configuration.ConnectionBuilder.ConnectionString = string.Empty;
                            txtConnectionString.Text = string.Empty;
                            DialogResult = DialogResult.Abort;
                        }
                        finally
                        {
                            con.Close();
                        }

                        // If a connection to the named catalog succeeds, the database already
                        // exists. Without drop permission the user is told to use the existing
                        // database option, and nothing is deployed.
                        if (SqlHelper.ValidateConnectionString(SqlHelper.DatabaseProvider.SqlClient, connectionString))
                        {
                            if (!Configuration.CanUserDropDatabase)
                            {
                                MessageBoxHelper.ShowQuestion(this, "This database already exists. Use the 'Use Existing Database' option", MessageBoxButtons.OK);
                                return;
                            }
                            else
                            {
                                string question = string.Empty;
                                #region find any drop database statements
                                // Create scripts take precedence. The upgrade path is scanned only
                                // when no create scripts path is set.
                                string checkWhichPath = string.Empty;
                                //Find the sql scripts' path
                                if (Configuration.CreateScriptsPath.Length > 0)
                                    checkWhichPath = Configuration.CreateScriptsPath;
                                else
                                    checkWhichPath = Configuration.UpgradeScriptsPath;

                                //Find any sql scripts which contains 'drop database' string
                                DirectoryInfo dir = new DirectoryInfo(checkWhichPath);
                                FileInfo[] sqlfiles = dir.GetFiles("*.sql");

                                bool isDropDatabaseFound = false;
                                string bottomQuestion = "Since there are no 'DROP DATABASE' statements in the .sql files, CYVETO SQL Deploy will attempt to delete the database for you.";
                                // Stops at the first .sql file containing DROP DATABASE and names
                                // that file in the note. Otherwise the note says the database will
                                // be deleted automatically.
                                for (int i = 0; i < sqlfiles.Length; i++)
                                {
                                    isDropDatabaseFound = HasDropDatabaseStatement(sqlfiles[i].FullName);
                                    if (isDropDatabaseFound)
                                    {
                                        bottomQuestion = string.Format("The script {0} has the 'DROP DATABASE' statement.", Path.GetFileName(sqlfiles[i].FullName));
                                        break;
                                    }
                                }
                                #endregion
                                // Example: 3 sessions on "SalesApp" give "The database 'SalesApp'
                                // already exists in the server with 3 cached connections.",
                                // followed by the replace question and the note.
                                if (cntConnections > 0)
                                {
                                    question = "The database '" + txtDBName.Text +
                                    "' already exists in the server with " + cntConnections +
                                    " cached connections." + System.Environment.NewLine + System.Environment.NewLine +
                                    "Are you sure you want to replace this database?" + Environment.NewLine + Environment.NewLine + string.Format("Note: {0}", bottomQuestion);
                                }
                                else
                                {
                                    question = "The database '" + txtDBName.Text + "' already exists in the server." + System.Environment.NewLine + System.Environment.NewLine + "Are you sure you want to replace this database?" + System.Environment.NewLine + System.Environment.NewLine + string.Format("Note: {0}", bottomQuestion);
                                }
                                // Any answer other than Yes stops here, before the configuration
                                // is changed.
                                if (MessageBoxHelper.ShowQuestion(this, question, MessageBoxButtons.YesNo) != DialogResult.Yes)
                                {
                                    return;
                                }
                            }
                        }

                        // The user name and password are copied even when integrated security is
                        // chosen. Only IntegratedSecurity depends on the security radio button.
                        Configuration.ConnectionBuilder.UserID = txtUsername.Text;
                        Configuration.ConnectionBuilder.Password = txtPassword.Text;
                        Configuration.ConnectionBuilder.DataSource = cboServer.Text;
                        if (rdoSecurityIntegrated.Checked)
                        {
                            Configuration.ConnectionBuilder.IntegratedSecurity = "SSPI";
                        }
                        else
                        {
                            Configuration.ConnectionBuilder.IntegratedSecurity = string.Empty;
                        }
                        Configuration.ConnectionBuilder.DatabaseName = txtDBName.Text;
                
                        // IsNew and ShouldCreateSamples tell SqlDeployHelperWin to create the
                        // database and, if checked, load sample data. A false result from Run
                        // leaves the dialog open.
                        Configuration.NewDatabaseName = txtDBName.Text;
                        Configuration.ShouldCreateSamples = chkSampleData.Checked;
                        Configuration.IsNew = true;
                        SqlDeployHelperWin deployHelper =new SqlDeployHelperWin(Configuration);
                        bool isSuccess = deployHelper.Run();
                        if (!isSuccess) return;
                        
                        // Set before the final validation so the result is OK even if that
                        // validation shows an error and the dialog stays open.
                        DialogResult = DialogResult.OK;
                        try
                        {
                            // Rebuilds the catalog connection string from the form. Once it
                            // validates, it becomes the configuration's connection string, and
                            // SamplesPublished records whether samples were requested.
                            txtConnectionString.Text = BuildConnectionString(false);
                            if (!SqlHelper.ValidateConnectionString(SqlHelper.DatabaseProvider.SqlClient, txtConnectionString.Text))
                            {
                                if (isValidateFinished) return;
                                MessageBoxHelper.ShowError(this, "The connection string is invalid.");
                                txtConnectionString.Focus();
                            }
                            else
                            {
                                Configuration.ConnectionBuilder.ConnectionString = txtConnectionString.Text;
                                Configuration.SamplesPublished = chkSampleData.Checked;
                                Close();
                            }
                        }
                        catch
                        {
                            if (isValidateFinished) return;
                            MessageBoxHelper.ShowError(this, "Deploy " + Application.ProductName + " database failed. Please try again later");
                            Configuration.ConnectionBuilder.ConnectionString = string.Empty;
                            txtConnectionString.Text = string.Empty;
                            DialogResult = DialogResult.Abort;
                        }
                    }
                }
            }
			catch(InvalidOperationException ex)
			{
				// Same MDAC handling as TestValidate, but shown as an error box with Yes/No
				// buttons.
				if (ex.Message.IndexOf("MDAC")!=-1)
                {
                    DialogResult result =
                    MessageBoxHelper.ShowError(this, "MDAC is either not installed or requires an update on your computer." + Environment.NewLine +
                    "It is recommended that you run CYVETO Diagnostics to keep your computer up to date from http://www.vendor.example/Diagnostics/ " + Environment.NewLine +
                    "Do you want to download MDAC now?", MessageBoxButtons.YesNo);
                    if (result == DialogResult.Yes)
                    {
                        System.Diagnostics.Process.Start("http://www.microsoft.com/downloads/details.aspx?FamilyID=6c050fe3-c795-4b7d-b037-185d0506396c");                        
                    }
                    return;
                }
                throw;
			}
        }

        /// <summary>
        /// Opens the typed connection string, then looks for the version table that this
        /// application creates. Without it the user must confirm before the database is accepted.
        /// </summary>
        private void ValidateConnection()
		{
			try
			{
				Cursor = Cursors.AppStarting;

				if (!SqlHelper.ValidateConnectionString(SqlHelper.DatabaseProvider.SqlClient, txtConnectionString.Text))
				{
                    if (isValidateFinished) return;
                    MessageBoxHelper.ShowError(this, "Can not connect to the database.");
                    txtConnectionString.Focus();
				}
				else
				{
					Settings settings = new Settings();

                    settings.Connection = txtConnectionString.Text;
                    // Check if _zsDataVersion exists before MessageBoxHelper.ShowQuestion
                    if (!DatabaseUpgrader.zsDataVersionTableExists(settings))
                    {
                        if (MessageBoxHelper.ShowQuestion(this, 
                            "This database does not contain a _zsDataVersion table, probably because it was not created by this application." + Environment.NewLine
                            + "Do you still want to use this database?", MessageBoxButtons.YesNo) == DialogResult.No)
                        {
                            Cursor = Cursors.Default;
                            return;
                        }
					}

					// On acceptance the connection string is stored, SamplesPublished comes from
					// DetectSampleDatabase rather than from the checkbox, and the dialog closes
					// with OK.
					Configuration.ConnectionBuilder.ConnectionString = txtConnectionString.Text;
					Configuration.SamplesPublished = DetectSampleDatabase();
					DialogResult = DialogResult.OK;
					Close();
				}
                // Reached after a failed connection or after closing; the declined-table path
                // returns before it.
                EnableUI();
				Cursor = Cursors.Default;
            }
            catch (InvalidOperationException ex)
            {
                if (ex.Message.IndexOf("MDAC") != -1)
                {
                    DialogResult result =
                    MessageBoxHelper.ShowError(this, "MDAC is either not installed or requires an update on your computer." + Environment.NewLine +
                    "It is recommended that you run CYVETO Diagnostics to keep your computer up to date from http://www.vendor.example/Diagnostics/ " + Environment.NewLine +
                    "Do you want to download MDAC now?", MessageBoxButtons.YesNo);
                    if (result == DialogResult.Yes)
                    {
                        System.Diagnostics.Process.Start("http://www.microsoft.com/downloads/details.aspx?FamilyID=6c050fe3-c795-4b7d-b037-185d0506396c");
                    }
                    return;
                }
                throw;
            }
            catch( ThreadAbortException taex)
            {
                if (isValidateFinished) return;
                Console.WriteLine(taex.Message);
            }

        }

		/// <summary>
		/// Username and password fields are usable only when specific credentials are chosen. Both
		/// security radio buttons share this handler.
		/// </summary>
		private void rdoSecurityIntegrated_CheckedChanged(object sender, System.EventArgs e)
		{
			panelSpecificLogon.Enabled = !rdoSecurityIntegrated.Checked;
		}

		private void chkBlankPassword_CheckedChanged(object sender, System.EventArgs e)
		{
			// Checking Blank password clears and locks the password field, so
			// BuildConnectionString sends an empty password.
			txtPassword.Enabled = !chkBlankPassword.Checked;
			if (chkBlankPassword.Checked)
				txtPassword.Text = "";
		}

		private void linkCYVETO_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
		    Process.Start("http://www.vendor.example/sqldeploy");
		}

		/// <summary>
		/// Builds the string by concatenation, not with ConnectionStringBuilder, so values are
		/// written exactly as typed. Example: "SalesApp", "(local)" and integrated security give
		/// "Initial Catalog=SalesApp;Data Source=(local);Integrated Security=SSPI;". Selecting the
		/// existing database option makes the connection string panel the active one.
		/// </summary>
		public void UpdateConnectionStringBox()
		{
			string newConnectionString;
			newConnectionString =	"Initial Catalog="		+ txtDBName.Text	+ ";" +
									"Data Source="			+ cboServer.Text	+ ";";
			if (rdoSecurityIntegrated.Checked)
			{
				newConnectionString +=							
								"Integrated Security=SSPI;";
			}
			else
			{
				newConnectionString +=
								"User ID="				+ txtUsername.Text	+ ";" +
								"Password="				+ txtPassword.Text	+ ";";
			}
			rdoExistingDatabase.Select();
			txtConnectionString.Text = newConnectionString;			
		}

		private void btnRefresh_Click(object sender, System.EventArgs e)
		{
			ServerListRefresh ();
		}

		private void chkSampleData_CheckedChanged(object sender, System.EventArgs e)
		{
			// Acts only when a sample database name is enforced and configured. Checking saves the
			// current name, shows the sample name and locks the field; unchecking restores the
			// saved name and unlocks it.
			if ((Configuration.IsSampleDatabaseNameEnforced) && (Configuration.SampleDatabaseName != string.Empty))
			{
				if (chkSampleData.Checked)
				{
					m_ModifiedDatabaseName = txtDBName.Text;
					txtDBName.Text = Configuration.SampleDatabaseName;
					txtDBName.Enabled = false;
				}
				else
				{
					txtDBName.Text = m_ModifiedDatabaseName;
					txtDBName.Enabled = true ;
				}
			}
		}

		/// <summary>
		/// Binds the combo box to the server list from SqlHelper. COM and cast failures, which the
		/// handler attributes to SQL-DMO, get an explanatory dialog instead of propagating.
		/// </summary>
		private void ServerListRefresh()
		{
			Cursor.Current = Cursors.WaitCursor;
			try
			{
				cboServer.DataSource =
					SqlHelper.ListAvailableSQLServers(false);

			}
			catch (COMException ex)
			{
				HandleSQLDMOException(ex);
			}
			catch (InvalidCastException ex)
			{
				HandleSQLDMOException(ex);
			}
			finally
			{
				Cursor.Current = Cursors.Default;
			}
		}

		private void cboServer_DropDown(object sender, System.EventArgs e)
		{
			// The server list is fetched only when the combo box has at most one item, so after a
			// successful load, opening it again does not re-query the network.
			if (cboServer.Items.Count > 1)
				return;
			ServerListRefresh ();
		}

		private void btnTestNew_Click(object sender, System.EventArgs e)
		{
			TestNewConnection();
		}

		private void panelDatabase_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
		
		}
		/// <summary>
		/// Reads line by line, lower-cases each line and collapses pairs of spaces, so "DROP
		/// DATABASE" becomes "drop database" and matches. Any error opening or reading the file
		/// counts as no match.
		/// </summary>
		private bool HasDropDatabaseStatement (string filename)
		{
			try
			{
				using (StreamReader sr = new StreamReader (filename))
				{
					string scriptLine;
                    while ((scriptLine = sr.ReadLine()) != null)
                    {
                        //Get rid of the duplicated space in the line
                        if (scriptLine.ToLower().Replace("  ", " ").IndexOf("drop database") >= 0)
                        {
                            return true;
                        }
                    }
				}
			}
			catch
			{
				
			}
			return false;
		}

        /// <summary>
        /// Shows a modal InfoForm titled with the product name and major.minor version. It contains
        /// the SQL-DMO re-registration hint, the exception message and its stack trace.
        /// </summary>
        private void HandleSQLDMOException(Exception ex)
        {
            string articleurl = @"http://www.vendor.example/KB/KB.aspx?KBID=Q1258902";
            string message = "Cannot load available SQL servers." + Environment.NewLine;
            message += "To resolve this problem, you may need to re-register the sqldmo.dll. Refer to " + articleurl + " for details.";
            message += Environment.NewLine;
            message += "Exception Details:" + Environment.NewLine + ex.Message;
            message += Environment.NewLine + ex.StackTrace;

            InfoForm frm = new InfoForm();

            frm.Title = Application.ProductName 
                + " " + new Version(Application.ProductVersion).ToString(2);
            frm.Message = message;
            frm.ShowDialog();
        }
        #endregion
    }
}
