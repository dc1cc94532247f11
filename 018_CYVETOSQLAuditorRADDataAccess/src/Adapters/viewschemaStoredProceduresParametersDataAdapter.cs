using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Inherits from viewschemaStoredProceduresParametersDataAdapterBase and contains functionality specific to this data access object.
	/// </summary>
	public class viewschemaStoredProceduresParametersDataAdapter : viewschemaStoredProceduresParametersDataAdapterBase
	{
		/// <summary>
		/// Static instance of this singleton for use by the rest of the application.
		/// </summary>
		private static viewschemaStoredProceduresParametersDataAdapter m_Instance;

		/// <summary>
		/// The public constructor should take no arguments.
		/// </summary>
		public viewschemaStoredProceduresParametersDataAdapter() : base()
		{
		}///End Public Constructor

		/// <summary>
		/// This constructor takes a valid database connection that will be used by this object and takes any necessary steps to set up the connection.
		/// </summary>
		public viewschemaStoredProceduresParametersDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}///End Public Constructor

		/// <summary>
		/// Static constructor provides the class just-in-time basis instantiation.
		/// </summary>
		static viewschemaStoredProceduresParametersDataAdapter()
		{
			// The CLR runs a static constructor once, before Instance is first read. The shared
			// object uses the parameterless constructor.
			m_Instance = new viewschemaStoredProceduresParametersDataAdapter();
		}///End Static Constructor

		/// <summary>
		/// Static property expose the static instance variable of the class so it is available to the rest of the application.
		/// </summary>
		public static viewschemaStoredProceduresParametersDataAdapter Instance
		{
			get
			{
				// Every caller gets this same object, so the commands built by its first Update
				// are shared by all of them.
				return m_Instance;
			}
		}///End Property Instance

	}///End Class viewschemaStoredProceduresParametersDataAdapter

}///End Namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
