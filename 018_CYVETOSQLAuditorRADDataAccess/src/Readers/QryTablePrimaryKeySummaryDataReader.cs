namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	using System.Data;
	using System.Data.Common;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

	/// <summary>
	/// Represents an instance of a IDataReader reading the data.
	/// </summary>
	/// <tablename>QryTablePrimaryKeySummary</tablename>
	public class QryTablePrimaryKeySummaryDataReader : QryTablePrimaryKeySummaryDataReaderBase
	{
		/// <summary>
		/// Initializes an instance of the QryTablePrimaryKeySummaryDataReader class.
		/// </summary>
		public QryTablePrimaryKeySummaryDataReader()
		{
		}
	}
}
