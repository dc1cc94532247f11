using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using DataAccess = CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Business service class for the qrySchemaColumnsClusteredIndexCandidates table.
	/// </summary>
	public partial class qrySchemaColumnsClusteredIndexCandidatesService : Base.qrySchemaColumnsClusteredIndexCandidatesServiceBase
	{
		private static qrySchemaColumnsClusteredIndexCandidatesService m_Instance;
		
		/// <summary>
		/// Relies on the base default connection.
		/// </summary>
		public qrySchemaColumnsClusteredIndexCandidatesService()
		{
		}

		/// <summary>
		/// For running inside a caller's connection and transaction.
		/// </summary>
		public qrySchemaColumnsClusteredIndexCandidatesService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// A single shared instance is built on first use of the type and shared by every caller of
		/// Instance, along with its connection.
		/// </summary>
		static qrySchemaColumnsClusteredIndexCandidatesService()
		{
			m_Instance = new qrySchemaColumnsClusteredIndexCandidatesService(); // Create the static Instance of the BusinessService for the qrySchemaColumnsClusteredIndexCandidates table.
		}
		
		///<summary>
		/// Static Instance property for the qrySchemaColumnsClusteredIndexCandidatesService, for ease of use.
		///</summary>
		public static qrySchemaColumnsClusteredIndexCandidatesService Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
