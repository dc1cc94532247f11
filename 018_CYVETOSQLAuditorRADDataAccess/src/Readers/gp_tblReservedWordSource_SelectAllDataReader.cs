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
	/// <tablename>gp_tblReservedWordSource_SelectAll</tablename>
	public class gp_tblReservedWordSource_SelectAllDataReader : gp_tblReservedWordSource_SelectAllDataReaderBase
	{
		/// <summary>
		/// Initializes an instance of the gp_tblReservedWordSource_SelectAllDataReader class.
		/// </summary>
		public gp_tblReservedWordSource_SelectAllDataReader()
		{
		}
	}
}
