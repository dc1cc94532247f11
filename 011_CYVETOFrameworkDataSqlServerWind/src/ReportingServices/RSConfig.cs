namespace CYVETO.Framework.ReportingServices.WindowsUI
{
	/// <summary>
	/// What a report publication needs: the folder it is published to on the report server, and
	/// the shared data source its reports read from. The report server is the one on the data
	/// source's server.
	/// </summary>
	public class RSConfig
	{
		private string m_DataSourceConnectionString = string.Empty;
		private string m_DataSourceName = string.Empty;
		private string m_ReportPublication = string.Empty;

		public string DataSourceConnectionString
		{
			get { return m_DataSourceConnectionString; }
			set { m_DataSourceConnectionString = value; }
		}

		public string DataSourceName
		{
			get { return m_DataSourceName; }
			set { m_DataSourceName = value; }
		}

		/// <summary>
		/// The name of the folder under the report server's root that holds the publication.
		/// </summary>
		public string ReportPublication
		{
			get { return m_ReportPublication; }
			set { m_ReportPublication = value; }
		}
	}
}
