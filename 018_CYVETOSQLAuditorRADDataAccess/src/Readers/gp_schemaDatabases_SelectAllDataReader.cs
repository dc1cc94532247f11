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
	/// <tablename>gp_schemaDatabases_SelectAll</tablename>
	public class gp_schemaDatabases_SelectAllDataReader : gp_schemaDatabases_SelectAllDataReaderBase
	{
		/// <summary>
		/// Initializes an instance of the gp_schemaDatabases_SelectAllDataReader class.
		/// </summary>
		public gp_schemaDatabases_SelectAllDataReader()
		{
		}
	}
}
