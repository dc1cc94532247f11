/*
 * Exposes one shared qrySchemaTablesDataAdapter through Instance, while the public constructors
 * still let callers make separate adapters, one bound to a given connection.
 */
using System.Data.SqlTypes;
using System.Data.OleDb;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qrySchemaTablesDataAdapter : qrySchemaTablesDataAdapterBase
	{
		private static qrySchemaTablesDataAdapter m_Instance;

		#region Constructors
		public qrySchemaTablesDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		public qrySchemaTablesDataAdapter() : base()
		{
		}
		#endregion

		#region CreateSingleton
		/// <summary>
		/// Runs once before the type is first used, so every Instance read returns this one
		/// connectionless object.
		/// </summary>
		static qrySchemaTablesDataAdapter()
		{
			m_Instance = new qrySchemaTablesDataAdapter();
		}

		public static qrySchemaTablesDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
		#endregion
	}
}
