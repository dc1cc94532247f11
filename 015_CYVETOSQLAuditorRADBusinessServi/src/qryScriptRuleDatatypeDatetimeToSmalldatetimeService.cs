/*
 * Keeps one shared service instance created at type initialisation. Its public constructors let
 * callers make more, each with its own or a supplied connection.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class qryScriptRuleDatatypeDatetimeToSmalldatetimeService : Base.qryScriptRuleDatatypeDatetimeToSmalldatetimeServiceBase
	{
		private static qryScriptRuleDatatypeDatetimeToSmalldatetimeService m_Instance;
		static qryScriptRuleDatatypeDatetimeToSmalldatetimeService()
		{
			m_Instance = new qryScriptRuleDatatypeDatetimeToSmalldatetimeService();
		}

		public qryScriptRuleDatatypeDatetimeToSmalldatetimeService() : base()
		{
		}

		public qryScriptRuleDatatypeDatetimeToSmalldatetimeService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Returns the same object every time. Callers sharing it also share its connection and
		/// adapter.
		/// </summary>
		public static qryScriptRuleDatatypeDatetimeToSmalldatetimeService Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
