/*
 * Concrete adapter for qrySchemaRelationColumnListReferenced that adds only constructors and one
 * static instance, built with the parameterless constructor. Update caches its commands on the
 * object, so every user of Instance shares those commands and their connection bindings.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
	
    public class qrySchemaRelationColumnListReferencedDataAdapter : qrySchemaRelationColumnListReferencedDataAdapterBase
    {
		private static qrySchemaRelationColumnListReferencedDataAdapter m_Instance = new qrySchemaRelationColumnListReferencedDataAdapter();
		
		public qrySchemaRelationColumnListReferencedDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}
		
		public qrySchemaRelationColumnListReferencedDataAdapter() 
		{
		}
		
		public static qrySchemaRelationColumnListReferencedDataAdapter Instance
		{
			get { return m_Instance; }
		}
    }
}
