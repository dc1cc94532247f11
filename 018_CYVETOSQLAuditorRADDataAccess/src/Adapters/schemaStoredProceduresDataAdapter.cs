using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

using System.Data.OleDb;
using System.Data.SqlClient;
using System.Xml.Serialization;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	///  schemaStoredProceduresDataAdapter gives you a 
	///  simple way to access the database.
	/// </summary>
	public class schemaStoredProceduresDataAdapter : Base.schemaStoredProceduresDataAdapterBase
	{
		#region Constructors/Destructors

		/// <summary>
		/// This is a base constructor. It will use the existing connection and transaction.
		/// </summary>
		/// <param name="dbconnection">A DatabaseConnection that has already been established</param>
		public schemaStoredProceduresDataAdapter( DatabaseConnection dbconnection ) : base ( dbconnection ) {}
		
		/// <summary>
		/// Initializes a new instance of the class.
		/// </summary>
		public schemaStoredProceduresDataAdapter() : base()
		{
		}
		#endregion
		
		#region Singleton
		
		/// <summary>
		/// Built once when the type is first used; all callers of Instance share this one adapter.
		/// </summary>
		static schemaStoredProceduresDataAdapter()
		{
			m_Instance = new schemaStoredProceduresDataAdapter();
		}
		
		// Singleton 
		static private schemaStoredProceduresDataAdapter m_Instance;
		/// <summary>
		/// The shared adapter uses the parameterless constructor; create a new one with a
		/// DatabaseConnection to work inside an existing transaction.
		/// </summary>
		static public schemaStoredProceduresDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
		
		#endregion
	}
}
