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
	/// <tablename>gp_schemaConstraints_SelectAll</tablename>
	public class gp_schemaConstraints_SelectAllDataReader : gp_schemaConstraints_SelectAllDataReaderBase
	{
		/// <summary>
		/// Initializes an instance of the gp_schemaConstraints_SelectAllDataReader class.
		/// </summary>
		public gp_schemaConstraints_SelectAllDataReader()
		{
		}
	}
}
