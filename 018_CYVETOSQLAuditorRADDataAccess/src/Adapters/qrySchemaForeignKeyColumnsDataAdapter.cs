/*
 * Concrete adapter deriving from qrySchemaForeignKeyColumnsDataAdapterBase that adds only
 * constructors and one shared instance. The instance is created with the parameterless constructor
 * at type initialization, so every caller of Instance gets the same object.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
	
    public class qrySchemaForeignKeyColumnsDataAdapter : qrySchemaForeignKeyColumnsDataAdapterBase
    {
		private static qrySchemaForeignKeyColumnsDataAdapter m_Instance = new qrySchemaForeignKeyColumnsDataAdapter();
		
		public qrySchemaForeignKeyColumnsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}
		
		public qrySchemaForeignKeyColumnsDataAdapter() 
		{
		}
		
		public static qrySchemaForeignKeyColumnsDataAdapter Instance
		{
			get { return m_Instance; }
		}
    }
}
