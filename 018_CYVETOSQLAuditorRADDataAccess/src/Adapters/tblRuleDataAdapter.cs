using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

using System.Data.OleDb;
using System.Data.SqlClient;
using System.Xml.Serialization;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	///  tblRuleDataAdapter gives you a 
	///  simple way to access the database.
	/// </summary>
	public class tblRuleDataAdapter : Base.tblRuleDataAdapterBase
	{
		#region Constructors/Destructors

		/// <summary>
		/// This is a base constructor. It will use the existing connection and transaction.
		/// </summary>
		/// <param name="dbconnection">A DatabaseConnection that has already been established</param>
		public tblRuleDataAdapter( DatabaseConnection dbconnection ) : base ( dbconnection ) {}
		
		/// <summary>
		/// Initializes a new instance of the class.
		/// </summary>
		public tblRuleDataAdapter() : base()
		{
		}
		#endregion
		
		#region Singleton
		
		/// <summary>
		/// The static constructor runs once per type, so every caller of Instance shares one
		/// adapter with its cached commands and connection.
		/// </summary>
		static tblRuleDataAdapter()
		{
			m_Instance = new tblRuleDataAdapter();
		}
		
		// Singleton 
		static private tblRuleDataAdapter m_Instance;
		/// <summary>
		/// The shared instance is built with the parameterless constructor and so does not take
		/// part in a caller's transaction; use the DatabaseConnection constructor for that.
		/// </summary>
		static public tblRuleDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
		
		#endregion
	}
}
