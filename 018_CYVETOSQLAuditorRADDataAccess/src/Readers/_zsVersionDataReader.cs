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
	/// <tablename>_zsVersion</tablename>
	public class _zsVersionDataReader : _zsVersionDataReaderBase
	{
		/// <summary>
		/// Initializes an instance of the _zsVersionDataReader class.
		/// </summary>
		public _zsVersionDataReader()
		{
		}
	}
}
