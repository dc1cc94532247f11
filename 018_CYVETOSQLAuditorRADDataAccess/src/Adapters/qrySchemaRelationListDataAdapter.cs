namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using System.Data.Common;
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

	#region qrySchemaRelationListDataAdapter
	///<summary>
	///The data adapter class for the qrySchemaRelationList object.
	///</summary>
	public class qrySchemaRelationListDataAdapter : Base.qrySchemaRelationListDataAdapterBase
	{
		#region Private Members
	
		/// <summary>
		/// Holds the shared instance handed out by Instance; it is created once by the static
		/// constructor and never replaced.
		/// </summary>
		private static qrySchemaRelationListDataAdapter m_Instance;
		#endregion

		#region constructors
		///<summary>
		///constructor
		///</summary>
		public qrySchemaRelationListDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{			
		}	
		
		///<summary>
		///Default Constructor.
		///</summary>
		public qrySchemaRelationListDataAdapter() : base()
		{
		}
		
		///<summary>
		///Static Constructor
		///</summary>
		static qrySchemaRelationListDataAdapter()
		{
			// Built with the default constructor, so this shared instance is not bound to any
			// given connection or transaction; code that needs one must construct its own adapter
			// with a DatabaseConnection.
			m_Instance = new qrySchemaRelationListDataAdapter();
		}
		#endregion

		#region Instance property
		/// <summary>		
		/// The Default and Only Instance of this AppObjectAccess.
		///</summary>                        
		public static qrySchemaRelationListDataAdapter Instance
		{
			get 
			{ 
				// Returns the same object to every caller, so any state set on it is seen by all
				// of them.
				return m_Instance; 
			}
		}
		#endregion
	}
	#endregion
}
