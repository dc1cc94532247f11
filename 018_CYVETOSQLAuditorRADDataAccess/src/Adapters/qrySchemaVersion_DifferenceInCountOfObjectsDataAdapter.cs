using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

using System.Data.OleDb;
using System.Data.SqlClient;
using System.Xml.Serialization;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	///  qrySchemaVersion_DifferenceInCountOfObjectsDataAdapter gives you a 
	///  simple way to access the database.
	/// </summary>
	public class qrySchemaVersion_DifferenceInCountOfObjectsDataAdapter : Base.qrySchemaVersion_DifferenceInCountOfObjectsDataAdapterBase
	{
		#region Constructors/Destructors

		/// <summary>
		/// This is a base constructor. It will use the existing connection and transaction.
		/// </summary>
		/// <param name="dbconnection">A DatabaseConnection that has already been established</param>
		public qrySchemaVersion_DifferenceInCountOfObjectsDataAdapter( DatabaseConnection dbconnection ) : base ( dbconnection ) {}
		
		/// <summary>
		/// Initializes a new instance of the class.
		/// </summary>
		public qrySchemaVersion_DifferenceInCountOfObjectsDataAdapter() : base()
		{
		}
		#endregion
		
		#region Singleton
		
		/// <summary>
		/// Created once on first use of the type; the same adapter is returned to all callers, so
		/// its state is shared.
		/// </summary>
		static qrySchemaVersion_DifferenceInCountOfObjectsDataAdapter()
		{
			m_Instance = new qrySchemaVersion_DifferenceInCountOfObjectsDataAdapter();
		}
		
		// Singleton 
		static private qrySchemaVersion_DifferenceInCountOfObjectsDataAdapter m_Instance;
		/// <summary>
		/// The shared adapter is built with the parameterless constructor and holds no caller
		/// connection; to read inside an existing transaction, create an adapter with a
		/// DatabaseConnection instead.
		/// </summary>
		static public qrySchemaVersion_DifferenceInCountOfObjectsDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
		
		#endregion
	}
}
