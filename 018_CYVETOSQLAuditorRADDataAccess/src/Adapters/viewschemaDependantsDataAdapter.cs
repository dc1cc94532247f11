using CUSTOM_AF = RAD.AppFramework;
using CUSTOM_AFD = RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Concrete adapter for viewschemaDependants, with a shared Instance.
	/// </summary>
	public class viewschemaDependantsDataAdapter : Base.viewschemaDependantsDataAdapterBase 
	{
		public viewschemaDependantsDataAdapter (CUSTOM_AFD.DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		public viewschemaDependantsDataAdapter () : base()
		{
		}  

#region Singleton pattern (C# version)

		/// <summary>
		/// Made once; the shared instance keeps its commands between calls.
		/// </summary>
		private static viewschemaDependantsDataAdapter m_Instance;

		// Static constructor (called on first reference to class).
		static viewschemaDependantsDataAdapter()
		{
			// Created on first use of the class and never replaced.
			m_Instance = new viewschemaDependantsDataAdapter();
		}

		/// <summary>
		/// Provides access to the members and methods of the derived class that are not available
		// in the RAD Application Framework FieldHub mechanisms.
		/// </summary>
		public static viewschemaDependantsDataAdapter Instance
		{
			get
		{
				return m_Instance;
			}
		}
#endregion


	}
}
