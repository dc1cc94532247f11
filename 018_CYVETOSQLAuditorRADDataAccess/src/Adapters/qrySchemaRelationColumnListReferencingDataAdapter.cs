/*
 * Exposes one shared qrySchemaRelationColumnListReferencing adapter through Instance, built by the
 * static constructor without a connection, and public constructors for a separate instance with or
 * without one.
 */
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using RAD.AppFramework;
using RAD.AppFramework.Data;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Adapter for the table 'qrySchemaRelationColumnListReferencing'.
	/// </summary>
	public class qrySchemaRelationColumnListReferencingDataAdapter : qrySchemaRelationColumnListReferencingDataAdapterBase
	{
        public qrySchemaRelationColumnListReferencingDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
        {
        }
		private static qrySchemaRelationColumnListReferencingDataAdapter m_Instance;
        public qrySchemaRelationColumnListReferencingDataAdapter() : base()
        {
        }
		/// <summary>
		/// Runs once before first use of the type; callers of Instance all share this object and
		/// the write commands its Update stores.
		/// </summary>
		static qrySchemaRelationColumnListReferencingDataAdapter()
		{
			m_Instance = new qrySchemaRelationColumnListReferencingDataAdapter();
		}
		public static qrySchemaRelationColumnListReferencingDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
