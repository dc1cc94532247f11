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
	/// <tablename>viewtblOptionNamingConventions</tablename>
	public class viewtblOptionNamingConventionsDataReader : viewtblOptionNamingConventionsDataReaderBase
	{
		/// <summary>
		/// Initializes an instance of the viewtblOptionNamingConventionsDataReader class.
		/// </summary>
		public viewtblOptionNamingConventionsDataReader()
		{
		}
	}
}
