using System.ComponentModel;

namespace CYVETO.Framework.ReportingServices.WindowsUI
{
	/// <summary>
	/// Background work that removes a report publication from the report server; an error ends
	/// the work with that exception in RunWorkerCompleted.
	/// </summary>
	public class ReportRemover : BackgroundWorker
	{
		private RSConfig m_configuration;

		public ReportRemover(RSConfig configuration)
		{
			m_configuration = configuration;
			WorkerReportsProgress = true;
		}

		protected override void OnDoWork(DoWorkEventArgs e)
		{
			ReportProgress(0, "Removing " + m_configuration.ReportPublication + "...");
			ReportServer.Remove(m_configuration);
			ReportProgress(100, "Removed " + m_configuration.ReportPublication);
			base.OnDoWork(e);
		}
	}
}
