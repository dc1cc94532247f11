using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.Common
{
	/// <summary>
	/// This is the single point access into the business.
	/// You are required to setup your own dAO Factory and to 
	/// provide your connection string as a Property in this 
	/// file.
	/// </summary>
	public class CommonFactory
	{
		private static string connString = "";

		public static string ConnectionString
		{
			get
			{
				return connString;
			}
			set
			{
				connString = value;
			}
		}

		/// <summary>
		/// ConnectionString is read when this is called, so set it first. Until then the factory
		/// gets the empty string held in connString.
		/// </summary>
		public static DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Plug in your database factory here
			return new OleDbDatabaseAccessObjectFactory(ConnectionString);
		}

		public static Query CreateQuery()
		{
			return (new Query(new global::RAD.AppFramework.QueryObjects.AccessQueryBuilder()));
		}


		/// <summary>
		/// Private so the class is used only through its static members.
		/// </summary>
		private CommonFactory()
		{
		}
	}
}
