/*
 * Holds a single shared service built when the type is first used, and still allows new instances.
 * Those can use their own connection or a passed-in one.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class qrySchemaVersion_DifferenceInCountOfObjectsService : Base.qrySchemaVersion_DifferenceInCountOfObjectsServiceBase
	{
		private static qrySchemaVersion_DifferenceInCountOfObjectsService m_Instance;
		/// <summary>
		/// The language runs this once per type. The shared instance gets its connection from the
		/// parameterless base constructor.
		/// </summary>
		static qrySchemaVersion_DifferenceInCountOfObjectsService()
		{
			m_Instance = new qrySchemaVersion_DifferenceInCountOfObjectsService();
		}

		public qrySchemaVersion_DifferenceInCountOfObjectsService() : base()
		{
		}

		public qrySchemaVersion_DifferenceInCountOfObjectsService(DatabaseConnection connection) : base(connection)
		{
		}

		public static qrySchemaVersion_DifferenceInCountOfObjectsService Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
