namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using System.Data.Common;
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

	#region gp_schemaKeys_SelectAllDataAdapter
	///<summary>
	///The data adapter class for the gp_schemaKeys_SelectAll object.
	///</summary>
	public class gp_schemaKeys_SelectAllDataAdapter : Base.gp_schemaKeys_SelectAllDataAdapterBase
	{
		#region Private Members
	
		/// <summary>
		/// Holds the shared instance handed out by Instance; it is created once by the static
		/// constructor and never replaced.
		/// </summary>
		private static gp_schemaKeys_SelectAllDataAdapter m_Instance;
		#endregion

		#region constructors
		///<summary>
		///constructor
		///</summary>
		public gp_schemaKeys_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{			
		}	
		
		///<summary>
		///Default Constructor.
		///</summary>
		public gp_schemaKeys_SelectAllDataAdapter() : base()
		{
		}
		
		///<summary>
		///Static Constructor
		///</summary>
		static gp_schemaKeys_SelectAllDataAdapter()
		{
			// Built with the default constructor, so this shared instance is not bound to any
			// given connection or transaction; pass a DatabaseConnection to a new adapter to join
			// one.
			m_Instance = new gp_schemaKeys_SelectAllDataAdapter();
		}
		#endregion

		#region Instance property
		/// <summary>		
		/// The Default and Only Instance of this AppObjectAccess.
		///</summary>                        
		public static gp_schemaKeys_SelectAllDataAdapter Instance
		{
			get 
			{ 
				// Every caller gets this same object, so state set on it is shared.
				return m_Instance; 
			}
		}
		#endregion
	}
	#endregion
}
