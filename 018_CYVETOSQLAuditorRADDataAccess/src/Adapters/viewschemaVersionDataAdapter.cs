using CUSTOM_AF = RAD.AppFramework;
using CUSTOM_AFD = RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Concrete adapter for viewschemaVersion, with a shared Instance.
	/// </summary>
	public class viewschemaVersionDataAdapter : Base.viewschemaVersionDataAdapterBase 
	{
		public viewschemaVersionDataAdapter (CUSTOM_AFD.DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		public viewschemaVersionDataAdapter () : base()
		{
		}  

#region Singleton pattern (C# version)

		/// <summary>
		/// One instance per application domain, made by the static constructor.
		/// </summary>
		private static viewschemaVersionDataAdapter m_Instance;

		// Static constructor (called on first reference to class).
		static viewschemaVersionDataAdapter()
		{
			// Runs once, before the first use of the class.
			m_Instance = new viewschemaVersionDataAdapter();
		}

		/// <summary>
		/// Provides access to the members and methods of the derived class that are not available
		// in the RAD Application Framework FieldHub mechanisms.
		/// </summary>
		public static viewschemaVersionDataAdapter Instance
		{
			get
		{
				return m_Instance;
			}
		}
#endregion


	}
}
