using System;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// DataAdapter class for viewtblOptionNamingConventions
	/// </summary>
	public class viewtblOptionNamingConventionsDataAdapter : viewtblOptionNamingConventionsDataAdapterBase
	{
		#region Singleton implementation

		/// <summary>
		/// Single instance of the adapter class used by 
		/// all instances of the distinct database connection
		/// </summary>
		private static viewtblOptionNamingConventionsDataAdapter m_Instance;

		/// <summary>
		/// Use this constructor rather than Instance when saves must join the caller's connection
		/// and transaction.
		/// </summary>
		public viewtblOptionNamingConventionsDataAdapter(DatabaseConnection dbconnection)
			: base(dbconnection)
		{
		}

		public viewtblOptionNamingConventionsDataAdapter()
		{
		}


		/// <summary>
		/// Static constructor for singleton access class
		/// </summary>
		static viewtblOptionNamingConventionsDataAdapter()
		{
			// The single shared instance is created once, the first time the type is used.
			m_Instance = new viewtblOptionNamingConventionsDataAdapter();
		}


		/// <summary>
		/// Singleton instance access property
		/// </summary>
		public static viewtblOptionNamingConventionsDataAdapter Instance
		{
			// Returns the one shared adapter; any state it holds is seen by every caller.
			get
			{
				return m_Instance;
			}
		}
		#endregion
	}
}
