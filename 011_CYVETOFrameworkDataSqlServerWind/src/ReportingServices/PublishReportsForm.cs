using System;
using System.Drawing;
using System.Net;
using System.Windows.Forms;
using CYVETO.Framework.WindowsUI;

namespace CYVETO.Framework.ReportingServices.WindowsUI
{
	/// <summary>
	/// Shows a setup control for a report publication; Publish creates the publication's folder
	/// and shared data source on the report server and closes with OK.
	/// </summary>
	public class PublishReportsForm : BaseForm
	{
		private ReportSetupControl m_setupControl;
		private RSConfig m_configuration;
		private bool m_isAUnitTest = false;

		public PublishReportsForm(ReportSetupControl setupControl, RSConfig configuration)
		{
			m_setupControl = setupControl;
			m_configuration = configuration;
			m_setupControl.Configuration = configuration;
			m_setupControl.Dock = DockStyle.Fill;

			Button btnPublish = new Button();
			btnPublish.Text = "&Publish";
			btnPublish.Click += new EventHandler(btnPublish_Click);
			Button btnCancel = new Button();
			btnCancel.Text = "Cancel";
			btnCancel.DialogResult = DialogResult.Cancel;
			FlowLayoutPanel buttons = new FlowLayoutPanel();
			buttons.FlowDirection = FlowDirection.RightToLeft;
			buttons.Dock = DockStyle.Bottom;
			buttons.Height = 34;
			buttons.Controls.Add(btnCancel);
			buttons.Controls.Add(btnPublish);

			Controls.Add(m_setupControl);
			Controls.Add(buttons);
			AcceptButton = btnPublish;
			CancelButton = btnCancel;
			ClientSize = new Size(400, 134);
			Text = "Publish Reports";
		}

		/// <summary>
		/// In a unit test the form publishes as soon as it is shown, and a failure closes it with
		/// Abort instead of waiting for the user.
		/// </summary>
		public bool IsAUnitTest
		{
			get { return m_isAUnitTest; }
			set { m_isAUnitTest = value; }
		}

		protected override void OnShown(EventArgs e)
		{
			base.OnShown(e);
			if (m_isAUnitTest)
				Publish();
		}

		private void btnPublish_Click(object sender, EventArgs e)
		{
			Publish();
		}

		private void Publish()
		{
			m_setupControl.SaveData();
			try
			{
				Cursor = Cursors.WaitCursor;
				ReportServer.Publish(m_configuration);
				DialogResult = DialogResult.OK;
			}
			catch (WebException ex)
			{
				if (m_isAUnitTest)
					DialogResult = DialogResult.Abort;
				else
					MessageBoxHelper.ShowError(this, "The reports could not be published." + Environment.NewLine + ex.Message);
			}
			finally
			{
				Cursor = Cursors.Default;
			}
		}
	}
}
