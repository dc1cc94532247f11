using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

using System.Data.OleDb;
using System.Data.SqlClient;
using System.Xml.Serialization;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	///  qryIndexFileGroupDataAdapter gives you a 
	///  simple way to access the database.
	/// </summary>
	public class qryIndexFileGroupDataAdapter : Base.qryIndexFileGroupDataAdapterBase
	{
		#region Constructors/Destructors

		/// <summary>
		/// This is a base constructor. It will use the existing connection and transaction.
		/// </summary>
		/// <param name="dbconnection">A DatabaseConnection that has already been established</param>
		public qryIndexFileGroupDataAdapter( DatabaseConnection dbconnection ) : base ( dbconnection ) {}
		
		/// <summary>
		/// Initializes a new instance of the class.
		/// </summary>
		public qryIndexFileGroupDataAdapter() : base()
		{
		}
		#endregion
		
		#region Singleton
		
		/// <summary>
		/// Created once when the type is first touched; all callers of Instance get this same
		/// adapter.
		/// </summary>
		static qryIndexFileGroupDataAdapter()
		{
			m_Instance = new qryIndexFileGroupDataAdapter();
		}
		
		// Singleton 
		static private qryIndexFileGroupDataAdapter m_Instance;
		/// <summary>
		/// The shared instance is built without a DatabaseConnection; construct a separate adapter
		/// to use a caller's connection and transaction.
		/// </summary>
		static public qryIndexFileGroupDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
		
		#endregion
	}
}
