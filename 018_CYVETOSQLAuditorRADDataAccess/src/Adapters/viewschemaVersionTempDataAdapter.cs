using System;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// DataAdapter class for viewschemaVersionTemp
	/// </summary>
	public class viewschemaVersionTempDataAdapter : viewschemaVersionTempDataAdapterBase
	{
		#region Singleton implementation

		/// <summary>
		/// Single instance of the adapter class used by 
		/// all instances of the distinct database connection
		/// </summary>
		private static viewschemaVersionTempDataAdapter m_Instance;

		/// <summary>
		/// Pass a connection here when work must join an existing transaction; Instance does not.
		/// </summary>
		public viewschemaVersionTempDataAdapter(DatabaseConnection dbconnection)
			: base(dbconnection)
		{
		}

		public viewschemaVersionTempDataAdapter()
		{
		}


		/// <summary>
		/// Static constructor for singleton access class
		/// </summary>
		static viewschemaVersionTempDataAdapter()
		{
			// Built once when the type is first touched, on the default constructor without a
			// caller's connection.
			m_Instance = new viewschemaVersionTempDataAdapter();
		}


		/// <summary>
		/// Singleton instance access property
		/// </summary>
		public static viewschemaVersionTempDataAdapter Instance
		{
			// All callers share this one object, including its command and connection state.
			get
			{
				return m_Instance;
			}
		}
		#endregion
	}
}
