/*
 * Shows an introduction dialog for a database reconcile, runs it, and shows whether the database
 * and its scripts match. On load, read-only boxes show the current database's name and server,
 * taken from Configuration's ConnectionBuilder, alongside a temporary database name built by
 * adding "_TEMP" and two script paths in the application startup folder. Start marks the
 * configuration as a reconcile, passes it to SqlDeployHelperWin.Run, and uses the boolean result
 * to pick the message, the sound and whether the differences button shows. The differences button
 * opens both script files in an external diff tool, and closing the form deletes both files.
 */
using System;
using System.Windows.Forms;
using ADODB;
using System.Reflection;
using CYVETO.Framework.Utilities;
using CYVETO.Framework.WindowsUI;
using CYVETO.Framework.Data.SqlServer;
using System.IO;

namespace CYVETO.Framework.Data.SqlServer.WindowsUI
{
	public class ReconcileIntroForm : BaseForm
	{
		#region Designer

		private System.Windows.Forms.TextBox txtDbName;
		private System.Windows.Forms.TextBox txtTempDbName;
		private System.Windows.Forms.Label lblDescription;
		private CYVETO.Framework.WindowsUI.GroupPanel gpWhatIs;
		private System.Windows.Forms.TextBox txtDbServer;
		private System.Windows.Forms.TextBox txtDbScript;
		private System.Windows.Forms.TextBox txtTempDbServer;
		private System.Windows.Forms.TextBox txtTempDbScript;
		private CYVETO.Framework.WindowsUI.TipLabel tipCurrentDatabase;
		private CYVETO.Framework.WindowsUI.TipLabel tipCurrentDBScript;
		private CYVETO.Framework.WindowsUI.TipLabel tipTempDatabase;
		private CYVETO.Framework.WindowsUI.TipLabel tipTempDBScript;
		private CYVETO.Framework.WindowsUI.GroupPanel gpCurrentDB;
		private CYVETO.Framework.WindowsUI.GroupPanel gpTempDB;
		private System.Windows.Forms.Label lblCurrentDBName;
		private System.Windows.Forms.Label lblReconcileNote2;
		private System.Windows.Forms.Label lblTempDBName;
		private System.Windows.Forms.Label lblTempScript;
		private System.Windows.Forms.Label lblCurrentServer;
		private System.Windows.Forms.Label lblCurrentScript;
		private System.Windows.Forms.Label lblTempServer;
		private System.Windows.Forms.Button btnCancel;
		private System.Windows.Forms.Button btnStart;
		private System.Windows.Forms.PictureBox pictureBox1;
		internal System.Windows.Forms.Label lblReconcileTitle;
		internal System.Windows.Forms.Label lblSeperatorLine4;
		private System.Windows.Forms.LinkLabel linkLabelDescription;
		internal System.Windows.Forms.Panel panel3;
		private CYVETO.Framework.WindowsUI.GroupPanel gpResults;
		private StatusControl ctlResult;
		private LinkLabel linkCYVETO;
		#endregion

		/// <summary>
		/// Used as is by the parameterless constructor; the other constructor or the Configuration
		/// setter replaces it.
		/// </summary>
		DBConfig m_configuration = new DBConfig();

		public ReconcileIntroForm()
		{
			InitializeComponent();
		}

		public ReconcileIntroForm(DBConfig passedConfiguration)
		{
			InitializeComponent();
			this.Configuration = passedConfiguration;
		}

		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ReconcileIntroForm));
			this.lblDescription = new System.Windows.Forms.Label();
			this.lblCurrentDBName = new System.Windows.Forms.Label();
			this.txtDbName = new System.Windows.Forms.TextBox();
			this.lblReconcileNote2 = new System.Windows.Forms.Label();
			this.txtTempDbName = new System.Windows.Forms.TextBox();
			this.lblTempDBName = new System.Windows.Forms.Label();
			this.txtTempDbScript = new System.Windows.Forms.TextBox();
			this.lblTempScript = new System.Windows.Forms.Label();
			this.txtDbServer = new System.Windows.Forms.TextBox();
			this.txtDbScript = new System.Windows.Forms.TextBox();
			this.lblCurrentServer = new System.Windows.Forms.Label();
			this.lblCurrentScript = new System.Windows.Forms.Label();
			this.txtTempDbServer = new System.Windows.Forms.TextBox();
			this.lblTempServer = new System.Windows.Forms.Label();
			this.tipCurrentDatabase = new CYVETO.Framework.WindowsUI.TipLabel();
			this.tipCurrentDBScript = new CYVETO.Framework.WindowsUI.TipLabel();
			this.tipTempDatabase = new CYVETO.Framework.WindowsUI.TipLabel();
			this.tipTempDBScript = new CYVETO.Framework.WindowsUI.TipLabel();
			this.gpWhatIs = new CYVETO.Framework.WindowsUI.GroupPanel();
			this.gpCurrentDB = new CYVETO.Framework.WindowsUI.GroupPanel();
			this.gpTempDB = new CYVETO.Framework.WindowsUI.GroupPanel();
			this.gpResults = new CYVETO.Framework.WindowsUI.GroupPanel();
			this.ctlResult = new CYVETO.Framework.WindowsUI.StatusControl();
			this.pictureBox1 = new System.Windows.Forms.PictureBox();
			this.lblReconcileTitle = new System.Windows.Forms.Label();
			this.lblSeperatorLine4 = new System.Windows.Forms.Label();
			this.linkLabelDescription = new System.Windows.Forms.LinkLabel();
			this.panel3 = new System.Windows.Forms.Panel();
			this.btnCancel = new System.Windows.Forms.Button();
			this.btnStart = new System.Windows.Forms.Button();
			this.linkCYVETO = new System.Windows.Forms.LinkLabel();
			this.gpWhatIs.SuspendLayout();
			this.gpCurrentDB.SuspendLayout();
			this.gpTempDB.SuspendLayout();
			this.gpResults.SuspendLayout();
			this.panel3.SuspendLayout();
			this.SuspendLayout();
			// 
			// lblDescription
			// 
			this.lblDescription.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.lblDescription.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblDescription.Location = new System.Drawing.Point(48, 32);
			this.lblDescription.Name = "lblDescription";
			this.lblDescription.Size = new System.Drawing.Size(314, 56);
			this.lblDescription.TabIndex = 46;
			this.lblDescription.Text = "Database reconcile will create a temporary database using the original scripts i" +
				"nstalled with {0}; compare it with your current {0} database. ";
			// 
			// lblCurrentDBName
			// 
			this.lblCurrentDBName.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblCurrentDBName.Location = new System.Drawing.Point(16, 28);
			this.lblCurrentDBName.Name = "lblCurrentDBName";
			this.lblCurrentDBName.Size = new System.Drawing.Size(96, 17);
			this.lblCurrentDBName.TabIndex = 50;
			this.lblCurrentDBName.Text = "Database Name:";
			// 
			// txtDbName
			// 
			this.txtDbName.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.txtDbName.Location = new System.Drawing.Point(120, 28);
			this.txtDbName.Name = "txtDbName";
			this.txtDbName.ReadOnly = true;
			this.txtDbName.Size = new System.Drawing.Size(218, 21);
			this.txtDbName.TabIndex = 51;
			this.txtDbName.Text = "";
			// 
			// lblReconcileNote2
			// 
			this.lblReconcileNote2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.lblReconcileNote2.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblReconcileNote2.Location = new System.Drawing.Point(48, 96);
			this.lblReconcileNote2.Name = "lblReconcileNote2";
			this.lblReconcileNote2.Size = new System.Drawing.Size(314, 32);
			this.lblReconcileNote2.TabIndex = 53;
			this.lblReconcileNote2.Text = "Database reconcile will help you find out any changes have been made to your curr" +
				"ent database.";
			// 
			// txtTempDbName
			// 
			this.txtTempDbName.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.txtTempDbName.Location = new System.Drawing.Point(124, 28);
			this.txtTempDbName.Name = "txtTempDbName";
			this.txtTempDbName.ReadOnly = true;
			this.txtTempDbName.Size = new System.Drawing.Size(214, 21);
			this.txtTempDbName.TabIndex = 55;
			this.txtTempDbName.Text = "";
			// 
			// lblTempDBName
			// 
			this.lblTempDBName.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblTempDBName.Location = new System.Drawing.Point(20, 28);
			this.lblTempDBName.Name = "lblTempDBName";
			this.lblTempDBName.Size = new System.Drawing.Size(96, 16);
			this.lblTempDBName.TabIndex = 54;
			this.lblTempDBName.Text = "Database Name:";
			// 
			// txtTempDbScript
			// 
			this.txtTempDbScript.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.txtTempDbScript.Location = new System.Drawing.Point(124, 76);
			this.txtTempDbScript.Name = "txtTempDbScript";
			this.txtTempDbScript.ReadOnly = true;
			this.txtTempDbScript.Size = new System.Drawing.Size(214, 21);
			this.txtTempDbScript.TabIndex = 57;
			this.txtTempDbScript.Text = "";
			// 
			// lblTempScript
			// 
			this.lblTempScript.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblTempScript.Location = new System.Drawing.Point(20, 76);
			this.lblTempScript.Name = "lblTempScript";
			this.lblTempScript.Size = new System.Drawing.Size(96, 16);
			this.lblTempScript.TabIndex = 56;
			this.lblTempScript.Text = "Script File:";
			// 
			// txtDbServer
			// 
			this.txtDbServer.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.txtDbServer.Location = new System.Drawing.Point(120, 52);
			this.txtDbServer.Name = "txtDbServer";
			this.txtDbServer.ReadOnly = true;
			this.txtDbServer.Size = new System.Drawing.Size(218, 21);
			this.txtDbServer.TabIndex = 58;
			this.txtDbServer.Text = "";
			// 
			// txtDbScript
			// 
			this.txtDbScript.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.txtDbScript.Location = new System.Drawing.Point(120, 80);
			this.txtDbScript.Name = "txtDbScript";
			this.txtDbScript.ReadOnly = true;
			this.txtDbScript.Size = new System.Drawing.Size(218, 21);
			this.txtDbScript.TabIndex = 59;
			this.txtDbScript.Text = "";
			// 
			// lblCurrentServer
			// 
			this.lblCurrentServer.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblCurrentServer.Location = new System.Drawing.Point(16, 52);
			this.lblCurrentServer.Name = "lblCurrentServer";
			this.lblCurrentServer.Size = new System.Drawing.Size(96, 17);
			this.lblCurrentServer.TabIndex = 60;
			this.lblCurrentServer.Text = "Server Name:";
			// 
			// lblCurrentScript
			// 
			this.lblCurrentScript.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblCurrentScript.Location = new System.Drawing.Point(16, 80);
			this.lblCurrentScript.Name = "lblCurrentScript";
			this.lblCurrentScript.Size = new System.Drawing.Size(96, 17);
			this.lblCurrentScript.TabIndex = 61;
			this.lblCurrentScript.Text = "Script File:";
			// 
			// txtTempDbServer
			// 
			this.txtTempDbServer.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.txtTempDbServer.Location = new System.Drawing.Point(124, 52);
			this.txtTempDbServer.Name = "txtTempDbServer";
			this.txtTempDbServer.ReadOnly = true;
			this.txtTempDbServer.Size = new System.Drawing.Size(214, 21);
			this.txtTempDbServer.TabIndex = 64;
			this.txtTempDbServer.Text = "";
			// 
			// lblTempServer
			// 
			this.lblTempServer.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblTempServer.Location = new System.Drawing.Point(20, 52);
			this.lblTempServer.Name = "lblTempServer";
			this.lblTempServer.Size = new System.Drawing.Size(96, 17);
			this.lblTempServer.TabIndex = 65;
			this.lblTempServer.Text = "Server Name:";
			// 
			// tipCurrentDatabase
			// 
			this.tipCurrentDatabase.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.tipCurrentDatabase.Image = ((System.Drawing.Image)(resources.GetObject("tipCurrentDatabase.Image")));
			this.tipCurrentDatabase.Location = new System.Drawing.Point(346, 28);
			this.tipCurrentDatabase.Name = "tipCurrentDatabase";
			this.tipCurrentDatabase.Size = new System.Drawing.Size(16, 16);
			this.tipCurrentDatabase.TabIndex = 66;
			this.tipCurrentDatabase.Tip = "This is your current database.";
			// 
			// tipCurrentDBScript
			// 
			this.tipCurrentDBScript.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.tipCurrentDBScript.Image = ((System.Drawing.Image)(resources.GetObject("tipCurrentDBScript.Image")));
			this.tipCurrentDBScript.Location = new System.Drawing.Point(346, 80);
			this.tipCurrentDBScript.Name = "tipCurrentDBScript";
			this.tipCurrentDBScript.Size = new System.Drawing.Size(16, 16);
			this.tipCurrentDBScript.TabIndex = 67;
			this.tipCurrentDBScript.Tip = "This script will be generated from your current database. ";
			// 
			// tipTempDatabase
			// 
			this.tipTempDatabase.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.tipTempDatabase.Image = ((System.Drawing.Image)(resources.GetObject("tipTempDatabase.Image")));
			this.tipTempDatabase.Location = new System.Drawing.Point(346, 28);
			this.tipTempDatabase.Name = "tipTempDatabase";
			this.tipTempDatabase.Size = new System.Drawing.Size(16, 16);
			this.tipTempDatabase.TabIndex = 68;
			this.tipTempDatabase.Tip = "This database will be created by using the original scripts.";
			// 
			// tipTempDBScript
			// 
			this.tipTempDBScript.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.tipTempDBScript.Image = ((System.Drawing.Image)(resources.GetObject("tipTempDBScript.Image")));
			this.tipTempDBScript.Location = new System.Drawing.Point(346, 76);
			this.tipTempDBScript.Name = "tipTempDBScript";
			this.tipTempDBScript.Size = new System.Drawing.Size(16, 16);
			this.tipTempDBScript.TabIndex = 69;
			this.tipTempDBScript.Tip = "This script will be generated from the temporary database.";
			// 
			// gpWhatIs
			// 
			this.gpWhatIs.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.gpWhatIs.Controls.Add(this.lblDescription);
			this.gpWhatIs.Controls.Add(this.lblReconcileNote2);
			this.gpWhatIs.Icon = ((System.Drawing.Icon)(resources.GetObject("gpWhatIs.Icon")));
			this.gpWhatIs.IconAlignment = CYVETO.Framework.WindowsUI.GroupPanel.IconAlignments.TopLeft;
			this.gpWhatIs.IconPadding = 8;
			this.gpWhatIs.IconSize = CYVETO.Framework.WindowsUI.GroupPanel.IconSizes.Small;
			this.gpWhatIs.Location = new System.Drawing.Point(16, 76);
			this.gpWhatIs.Name = "gpWhatIs";
			this.gpWhatIs.Size = new System.Drawing.Size(370, 132);
			this.gpWhatIs.TabIndex = 70;
			this.gpWhatIs.Title = "What is database reconcile?";
			// 
			// gpCurrentDB
			// 
			this.gpCurrentDB.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.gpCurrentDB.Controls.Add(this.txtDbScript);
			this.gpCurrentDB.Controls.Add(this.lblCurrentServer);
			this.gpCurrentDB.Controls.Add(this.txtDbName);
			this.gpCurrentDB.Controls.Add(this.lblCurrentScript);
			this.gpCurrentDB.Controls.Add(this.txtDbServer);
			this.gpCurrentDB.Controls.Add(this.lblCurrentDBName);
			this.gpCurrentDB.Controls.Add(this.tipCurrentDBScript);
			this.gpCurrentDB.Controls.Add(this.tipCurrentDatabase);
			this.gpCurrentDB.IconAlignment = CYVETO.Framework.WindowsUI.GroupPanel.IconAlignments.TopLeft;
			this.gpCurrentDB.IconPadding = 8;
			this.gpCurrentDB.IconSize = CYVETO.Framework.WindowsUI.GroupPanel.IconSizes.Small;
			this.gpCurrentDB.Location = new System.Drawing.Point(16, 208);
			this.gpCurrentDB.Name = "gpCurrentDB";
			this.gpCurrentDB.Size = new System.Drawing.Size(370, 116);
			this.gpCurrentDB.TabIndex = 71;
			this.gpCurrentDB.Title = "Current Database";
			// 
			// gpTempDB
			// 
			this.gpTempDB.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.gpTempDB.Controls.Add(this.lblTempScript);
			this.gpTempDB.Controls.Add(this.tipTempDatabase);
			this.gpTempDB.Controls.Add(this.lblTempDBName);
			this.gpTempDB.Controls.Add(this.txtTempDbServer);
			this.gpTempDB.Controls.Add(this.txtTempDbName);
			this.gpTempDB.Controls.Add(this.lblTempServer);
			this.gpTempDB.Controls.Add(this.tipTempDBScript);
			this.gpTempDB.Controls.Add(this.txtTempDbScript);
			this.gpTempDB.IconAlignment = CYVETO.Framework.WindowsUI.GroupPanel.IconAlignments.TopLeft;
			this.gpTempDB.IconPadding = 8;
			this.gpTempDB.IconSize = CYVETO.Framework.WindowsUI.GroupPanel.IconSizes.Small;
			this.gpTempDB.Location = new System.Drawing.Point(16, 324);
			this.gpTempDB.Name = "gpTempDB";
			this.gpTempDB.Size = new System.Drawing.Size(370, 108);
			this.gpTempDB.TabIndex = 72;
			this.gpTempDB.Title = "Temporary Database";
			// 
			// gpResults
			// 
			this.gpResults.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.gpResults.Controls.Add(this.ctlResult);
			this.gpResults.IconAlignment = CYVETO.Framework.WindowsUI.GroupPanel.IconAlignments.TopLeft;
			this.gpResults.IconPadding = 8;
			this.gpResults.IconSize = CYVETO.Framework.WindowsUI.GroupPanel.IconSizes.Small;
			this.gpResults.Location = new System.Drawing.Point(16, 212);
			this.gpResults.Name = "gpResults";
			this.gpResults.Size = new System.Drawing.Size(370, 218);
			this.gpResults.TabIndex = 73;
			this.gpResults.Title = "Reconcile Results";
			this.gpResults.Visible = false;
			// 
			// ctlResult
			// 
			this.ctlResult.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.ctlResult.ButtonAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Top;
			this.ctlResult.ButtonText = "&Differences";
			this.ctlResult.ButtonVisible = true;
			this.ctlResult.IsBorderVisible = false;
			this.ctlResult.Location = new System.Drawing.Point(4, 28);
			this.ctlResult.Name = "ctlResult";
			this.ctlResult.Size = new System.Drawing.Size(360, 184);
			this.ctlResult.StatusIconAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Top;
			this.ctlResult.StatusIsPass = true;
			this.ctlResult.StatusMessage = "Test";
			this.ctlResult.StatusMessageAlign = System.Drawing.ContentAlignment.TopLeft;
			this.ctlResult.TabIndex = 6;
			this.ctlResult.ConfigureClicked += new System.EventHandler(this.btnShowDiff_Click);
			// 
			// pictureBox1
			// 
			this.pictureBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.pictureBox1.BackColor = System.Drawing.SystemColors.Window;
			this.pictureBox1.Font = new System.Drawing.Font("Tahoma", 8F);
			this.pictureBox1.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox1.Image")));
			this.pictureBox1.Location = new System.Drawing.Point(304, 0);
			this.pictureBox1.Name = "pictureBox1";
			this.pictureBox1.Size = new System.Drawing.Size(80, 69);
			this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.pictureBox1.TabIndex = 24;
			this.pictureBox1.TabStop = false;
			// 
			// lblReconcileTitle
			// 
			this.lblReconcileTitle.BackColor = System.Drawing.SystemColors.Window;
			this.lblReconcileTitle.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblReconcileTitle.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.lblReconcileTitle.ForeColor = System.Drawing.SystemColors.ControlText;
			this.lblReconcileTitle.Location = new System.Drawing.Point(8, 9);
			this.lblReconcileTitle.Name = "lblReconcileTitle";
			this.lblReconcileTitle.Size = new System.Drawing.Size(192, 18);
			this.lblReconcileTitle.TabIndex = 23;
			this.lblReconcileTitle.Text = "Database Reconcile";
			// 
			// lblSeperatorLine4
			// 
			this.lblSeperatorLine4.BackColor = System.Drawing.SystemColors.Window;
			this.lblSeperatorLine4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.lblSeperatorLine4.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.lblSeperatorLine4.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblSeperatorLine4.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.lblSeperatorLine4.Location = new System.Drawing.Point(0, 74);
			this.lblSeperatorLine4.Name = "lblSeperatorLine4";
			this.lblSeperatorLine4.Size = new System.Drawing.Size(398, 2);
			this.lblSeperatorLine4.TabIndex = 2;
			// 
			// linkLabelDescription
			// 
			this.linkLabelDescription.BackColor = System.Drawing.SystemColors.Window;
			this.linkLabelDescription.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.linkLabelDescription.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.linkLabelDescription.ForeColor = System.Drawing.SystemColors.ControlDarkDark;
			this.linkLabelDescription.LinkArea = new System.Windows.Forms.LinkArea(0, 0);
			this.linkLabelDescription.Location = new System.Drawing.Point(16, 26);
			this.linkLabelDescription.Name = "linkLabelDescription";
			this.linkLabelDescription.Size = new System.Drawing.Size(284, 46);
			this.linkLabelDescription.TabIndex = 18;
			this.linkLabelDescription.Text = "Comparing the {0} database schema and the scripts.";
			// 
			// panel3
			// 
			this.panel3.BackColor = System.Drawing.SystemColors.Window;
			this.panel3.Controls.Add(this.pictureBox1);
			this.panel3.Controls.Add(this.lblReconcileTitle);
			this.panel3.Controls.Add(this.lblSeperatorLine4);
			this.panel3.Controls.Add(this.linkLabelDescription);
			this.panel3.Dock = System.Windows.Forms.DockStyle.Top;
			this.panel3.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.panel3.Location = new System.Drawing.Point(0, 0);
			this.panel3.Name = "panel3";
			this.panel3.Size = new System.Drawing.Size(398, 76);
			this.panel3.TabIndex = 43;
			// 
			// btnCancel
			// 
			this.btnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.btnCancel.Location = new System.Drawing.Point(306, 434);
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.TabIndex = 1;
			this.btnCancel.Text = "Cancel";
			this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
			// 
			// btnStart
			// 
			this.btnStart.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.btnStart.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.btnStart.Location = new System.Drawing.Point(220, 434);
			this.btnStart.Name = "btnStart";
			this.btnStart.TabIndex = 0;
			this.btnStart.Text = "&Start";
			this.btnStart.Click += new System.EventHandler(this.btnStart_Click);
			// 
			// linkCYVETO
			// 
			this.linkCYVETO.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.linkCYVETO.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.linkCYVETO.LinkArea = new System.Windows.Forms.LinkArea(11, 14);
			this.linkCYVETO.Location = new System.Drawing.Point(20, 444);
			this.linkCYVETO.Name = "linkCYVETO";
			this.linkCYVETO.Size = new System.Drawing.Size(200, 16);
			this.linkCYVETO.TabIndex = 74;
			this.linkCYVETO.TabStop = true;
			this.linkCYVETO.Text = "Powered by CYVETO SQL Deploy";
			this.linkCYVETO.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkCYVETO_LinkClicked);
			// 
			// ReconcileIntroForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 14);
			this.CancelButton = this.btnCancel;
			this.ClientSize = new System.Drawing.Size(398, 468);
			this.Controls.Add(this.gpResults);
			this.Controls.Add(this.btnStart);
			this.Controls.Add(this.btnCancel);
			this.Controls.Add(this.gpTempDB);
			this.Controls.Add(this.gpCurrentDB);
			this.Controls.Add(this.gpWhatIs);
			this.Controls.Add(this.panel3);
			this.Controls.Add(this.linkCYVETO);
			this.MaximumSize = new System.Drawing.Size(2000, 502);
			this.MinimumSize = new System.Drawing.Size(404, 502);
			this.Name = "ReconcileIntroForm";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Database Reconcile";
			this.Load += new System.EventHandler(this.ReconcileIntroForm_Load);
			this.Closed += new System.EventHandler(this.form_closed);
			this.gpWhatIs.ResumeLayout(false);
			this.gpCurrentDB.ResumeLayout(false);
			this.gpTempDB.ResumeLayout(false);
			this.gpResults.ResumeLayout(false);
			this.panel3.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		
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
		
		private void ReconcileIntroForm_Load(object sender, System.EventArgs e)
		{
            string dbName = this.Configuration.ConnectionBuilder.InitialCatalog;
            string dbServer = this.Configuration.ConnectionBuilder.DataSource;
		
            // set up the text boxes
			txtDbName.Text = dbName;
            txtDbServer.Text = dbServer;

            // For example, a current database "Sales" gives a temporary database "Sales_TEMP" on
            // the same server.
            txtTempDbName.Text = dbName + "_TEMP";
            txtTempDbServer.Text = dbServer;

			// ShowDiff and form_closed read these two paths back from the text boxes, so the boxes
			// are where the script paths live for the rest of the form's life.
			txtDbScript.Text = System.IO.Path.Combine(Application.StartupPath, "CurrentDatabase.sql");
			txtTempDbScript.Text = System.IO.Path.Combine(Application.StartupPath, "ScriptDatabase.sql");

            // The designer texts use {0} for the product name; the form title has no placeholder,
            // so Format returns it unchanged.
            this.Text = string.Format(this.Text, Application.ProductName);
            lblDescription.Text = string.Format(lblDescription.Text, Application.ProductName);
            linkLabelDescription.Text = string.Format(linkLabelDescription.Text, Application.ProductName);
            linkCYVETO.Text = SqlDeployHelperBase.GetPoweredBySSWSQLDeployCaption();
        }

		/// <summary>
		/// Looks up an embedded resource named "&lt;assembly name&gt;.Sounds.&lt;wav&gt;"; if no
		/// such resource exists, nothing plays.
		/// </summary>
		protected void PlaySound(string wav)
		{
			string app = Assembly.GetExecutingAssembly().GetName().Name;
			System.IO.Stream s = Assembly.GetExecutingAssembly().GetManifestResourceStream(app + ".Sounds." + wav);
			if (s != null)
			{
				CYVETO.Framework.Utilities.MultiMedia.PlayWavStream(s);
			}
		}
		
		private void btnStart_Click(object sender, System.EventArgs e)
		{
			this.Configuration.IsReconcile = true;

            //Configuration Issue
            //Shows the real password instead of Masked. Here is a workaround.
            this.Configuration.ConnectionBuilder.ConnectionString = this.Configuration.ConnectionBuilder.ConnectionString;
            
            // The helper receives the same configuration object, now with IsReconcile set.
            SqlDeployHelperWin helper = new SqlDeployHelperWin(Configuration);

            bool reconcileResult = helper.Run();

			// Start stays disabled after a run, so each form instance reconciles only once.
			btnStart.Enabled = false;

            if (reconcileResult)
            {
            PlaySound("Applause_Short.WAV");
                ctlResult.StatusIsPass = true;
                ctlResult.StatusMessage = "Great, your database and scripts reconcile. ";
                ctlResult.ButtonVisible = false;
			}
            else
            {
                PlaySound("WindowsXPError.WAV");
                ctlResult.StatusIsPass = false;
                ctlResult.StatusMessage = "Not good, your database and scripts do not reconcile. " + Environment.NewLine +
                                            "Redeployment of the database is strongly recommended." + Environment.NewLine + Environment.NewLine +
                                            "Note: " + Environment.NewLine +
                                            "The database structure may have been corrupted by: " + Environment.NewLine +
                                            "   1) Someone in your firm, or" + Environment.NewLine +
                                            "   2) An automatic script and/or scheduled job on your database server. ";

                // Only the failed case offers the differences button, because a pass leaves
                // nothing to compare.
                ctlResult.ButtonVisible = true;
			}
            
            // The results panel covers the same area as the two database panels, so it is brought
            // to the front and those panels are hidden to swap the view.
            gpResults.Visible = true;
			gpResults.BringToFront();

			btnCancel.Text = "Close";

            gpTempDB.Visible = false;
            gpCurrentDB.Visible = false;
		}

		
		private void btnCancel_Click(object sender, System.EventArgs e)
		{
			this.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.Close();
		}

		private void ShowDiff()
		{
			// An empty string means the tool was not found, which leads to the error message
			// below.
			string strExamdiffLocation = DatabaseUpgrader.ExamDiffLocation();

			if (strExamdiffLocation != string.Empty)
			{
				System.Diagnostics.Process prc = new System.Diagnostics.Process();
				// Both script paths are quoted so paths with spaces reach the tool as single
				// arguments.
				prc.StartInfo = new System.Diagnostics.ProcessStartInfo(
					strExamdiffLocation,
					"\"" + txtDbScript.Text + "\" \"" + txtTempDbScript.Text + "\" /w /b /t /i\"");
				prc.StartInfo.CreateNoWindow = true;
				prc.StartInfo.UseShellExecute = false;
				prc.Start();
				// The form is blocked until the diff tool exits.
				prc.WaitForExit();	
			}
			else
			{
				MessageBoxHelper.ShowError(this, "Unable to show differences as ExamDiff.exe can not be found.");
			}
		}

		private void form_closed(object sender, System.EventArgs e)
		{
            // Closing before Start, when no script was written, still works because File.Delete
            // ignores a missing file.
            File.Delete(txtDbScript.Text);
            File.Delete(txtTempDbScript.Text);
		}

		private void btnShowDiff_Click(object sender, System.EventArgs e)
		{
			ShowDiff();
		}

		/// <summary>
		/// Link to cyveto sql deploy website. 
		/// </summary>
		private void linkCYVETO_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			// Opens the product site through the shell's default handler for the address.
			System.Diagnostics.Process.Start("http://www.vendor.example/sqldeploy");
		}
	}
}
