using System;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// DataAdapter class for viewtblRuleSQL
	/// </summary>
	public class viewtblRuleSQLDataAdapter : viewtblRuleSQLDataAdapterBase
	{
		#region Singleton implementation

		/// <summary>
		/// Single instance of the adapter class used by 
		/// all instances of the distinct database connection
		/// </summary>
		private static viewtblRuleSQLDataAdapter m_Instance;

		public viewtblRuleSQLDataAdapter(DatabaseConnection dbconnection)
			: base(dbconnection)
		{
		}

		public viewtblRuleSQLDataAdapter()
		{
		}


		/// <summary>
		/// Static constructor for singleton access class
		/// </summary>
		static viewtblRuleSQLDataAdapter()
		{
			// The static constructor builds a shared instance on the default constructor, so it
			// uses no caller-supplied connection or transaction.
			m_Instance = new viewtblRuleSQLDataAdapter();
		}


		/// <summary>
		/// Singleton instance access property
		/// </summary>
		public static viewtblRuleSQLDataAdapter Instance
		{
			// Every caller gets the same adapter, and with it the same cached commands and
			// connection state.
			get
			{
				return m_Instance;
			}
		}
		#endregion
	}
}
