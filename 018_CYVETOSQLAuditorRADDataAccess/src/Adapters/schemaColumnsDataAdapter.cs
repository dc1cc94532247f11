using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

using System.Data.OleDb;
using System.Data.SqlClient;
using System.Xml.Serialization;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	///  schemaColumnsDataAdapter gives you a 
	///  simple way to access the database.
	/// </summary>
	public class schemaColumnsDataAdapter : Base.schemaColumnsDataAdapterBase
	{
		#region Constructors/Destructors

		/// <summary>
		/// This is a base constructor. It will use the existing connection and transaction.
		/// </summary>
		/// <param name="dbconnection">A DatabaseConnection that has already been established</param>
		public schemaColumnsDataAdapter( DatabaseConnection dbconnection ) : base ( dbconnection ) {}
		
		/// <summary>
		/// Initializes a new instance of the class.
		/// </summary>
		public schemaColumnsDataAdapter() : base()
		{
		}
		#endregion
		
		#region Singleton
		
		/// <summary>
		/// Runs once per type on first use; every Instance caller shares this adapter and its
		/// cached commands.
		/// </summary>
		static schemaColumnsDataAdapter()
		{
			m_Instance = new schemaColumnsDataAdapter();
		}
		
		// Singleton 
		static private schemaColumnsDataAdapter m_Instance;
		/// <summary>
		/// This shared instance uses no caller connection; build one with a DatabaseConnection to
		/// join an existing transaction.
		/// </summary>
		static public schemaColumnsDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
		
		#endregion
	}
}
