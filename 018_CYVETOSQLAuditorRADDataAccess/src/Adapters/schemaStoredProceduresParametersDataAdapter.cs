/*
 * Makes one shared adapter for stored-procedure parameter rows, built in the static constructor
 * and returned by Instance. Code that needs its own connection creates an instance with a
 * DatabaseConnection instead.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    using System.Data.Common;
    using System.Data.SqlClient;

    using global::RAD.AppFramework.Data;

	using CYVETO.SQLAuditor.RAD.Common;

	/// <summary>
	/// DataAdapter singleton class
	/// </summary>
	public class schemaStoredProceduresParametersDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.schemaStoredProceduresParametersDataAdapterBase
	{
		private static schemaStoredProceduresParametersDataAdapter m_Instance;

		/// <summary>
		/// The base constructor takes over this connection and its transaction.
		/// </summary>
		public schemaStoredProceduresParametersDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{}
		
		public schemaStoredProceduresParametersDataAdapter()
		{}
		

		static schemaStoredProceduresParametersDataAdapter()
		{
			// Constructed on first use of relevant statics
			m_Instance = new schemaStoredProceduresParametersDataAdapter();
		}

		/// <summary>
		/// Static singleton instance property
		/// </summary>
		public static schemaStoredProceduresParametersDataAdapter Instance
		{
			get
			{
				// Always the instance the static constructor created.
				return m_Instance;
			}
		}

	}
}
