using CUSTOM_AF = RAD.AppFramework;
using CUSTOM_AFD = RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Concrete adapter for viewschemaViews; all behaviour comes from the base class.
	/// </summary>
	public class viewschemaViewsDataAdapter : Base.viewschemaViewsDataAdapterBase 
	{
		public viewschemaViewsDataAdapter (CUSTOM_AFD.DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		public viewschemaViewsDataAdapter () : base()
		{
		}  

#region Singleton pattern (C# version)

		/// <summary>
		/// Made once by the static constructor; all callers of Instance share this object and its
		/// kept commands.
		/// </summary>
		private static viewschemaViewsDataAdapter m_Instance;

		// Static constructor (called on first reference to class).
		static viewschemaViewsDataAdapter()
		{
			// The runtime runs this once per application domain, so the instance needs no lock.
			m_Instance = new viewschemaViewsDataAdapter();
		}

		/// <summary>
		/// Provides access to the members and methods of the derived class that are not available
		// in the RAD Application Framework FieldHub mechanisms.
		/// </summary>
		public static viewschemaViewsDataAdapter Instance
		{
			get
		{
				return m_Instance;
			}
		}
#endregion


	}
}
