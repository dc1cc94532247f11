using System.Data.SqlTypes;
using System.Data.OleDb;


using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
	{
	/// <summary>
	/// Summary description for viewschemaExtendedPropertiesDataAdapter.
	/// </summary>
	public class viewschemaExtendedPropertiesDataAdapter : viewschemaExtendedPropertiesDataAdapterBase
		{
		/// <summary>
		/// A static instance of the viewschemaExtendedPropertiesDataAdapter
		/// </summary>
		private static viewschemaExtendedPropertiesDataAdapter m_Instance;
		
		/// <summary>
		/// Creates an adapter that uses the given connection and its transaction instead of the
		/// shared Instance, so a save can join a wider transaction.
		/// </summary>
		public viewschemaExtendedPropertiesDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
			{
			}


		public viewschemaExtendedPropertiesDataAdapter() : base()
			{
			}


		/// <summary>
		/// A static instance of the viewschemaExtendedPropertiesDataAdapter
		/// </summary>
		static viewschemaExtendedPropertiesDataAdapter()
			{
			// Built once per process with the parameterless constructor; every user of Instance
			// shares one adapter, its connection and its cached commands.
			m_Instance = new viewschemaExtendedPropertiesDataAdapter();
			}


		/// <summary>
		/// Read only reference to the static instance of the viewschemaExtendedPropertiesDataAdapter
		/// </summary>
		public static viewschemaExtendedPropertiesDataAdapter Instance
			{
			get
				{
				return m_Instance;
				}
			}
		}
	}
