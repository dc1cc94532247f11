// Stand-in for RAD.AppFramework.BusinessServiceObject: the base of 015's services, holding their factory and connection.
using RAD.AppFramework.Data;

namespace RAD.AppFramework
{
	public abstract class BusinessServiceObject
	{
		private DatabaseAccessObjectFactory m_Factory;

		protected abstract DatabaseAccessObjectFactory CreateDataObjectFactory();

		protected DatabaseAccessObjectFactory DataObjectFactory
		{
			get { return m_Factory ?? (m_Factory = CreateDataObjectFactory()); }
		}

		public DatabaseConnection DbConnection { get; set; }

		public void UseConnectionAndTransaction(DatabaseConnection connection)
		{
			DbConnection = connection;
		}
	}
}
