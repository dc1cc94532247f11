namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	using System.Data.OleDb;
	using System.Data.SqlClient;

	using global::RAD.AppFramework;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;

	using CYVETO.SQLAuditor.RAD.DataAccess;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

	/// <summary>
	/// Implementation of the objectReaderBase.
	/// </summary>
	public class schemaUserDataTypesDataReader : schemaUserDataTypesDataReaderBase
	{
		/// <summary>
		/// A default constructor that instantiates the object using the connection string of the factory.
		/// </summary> 
        public schemaUserDataTypesDataReader()
        {
        }
    }
}
