/*
 * Gives callers one shared adapter through Instance, built once by the static constructor before
 * any static member is first used. The public constructors still allow separate adapters, for
 * example one bound to a given DatabaseConnection.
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
	public class qryValidateUserDefinedFunctionNameDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.qryValidateUserDefinedFunctionNameDataAdapterBase
	{
		private static qryValidateUserDefinedFunctionNameDataAdapter m_Instance;

		/// <summary>
		/// Uses the base-class path that adopts the passed connection and transaction.
		/// </summary>
		public qryValidateUserDefinedFunctionNameDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{}
		
		public qryValidateUserDefinedFunctionNameDataAdapter()
		{}
		

		static qryValidateUserDefinedFunctionNameDataAdapter()
		{
			// Constructed on first use of relevant statics
			m_Instance = new qryValidateUserDefinedFunctionNameDataAdapter();
		}

		/// <summary>
		/// Static singleton instance property
		/// </summary>
		public static qryValidateUserDefinedFunctionNameDataAdapter Instance
		{
			get
			{
				// Returns the same object on every call; it is never reassigned.
				return m_Instance;
			}
		}

	}
}
