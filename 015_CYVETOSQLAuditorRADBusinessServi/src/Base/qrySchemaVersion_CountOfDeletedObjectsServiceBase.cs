namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	using System.Data;
	using System.Data.SqlClient;
	using global::RAD.AppFramework;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Data;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters ;
	using CYVETO.SQLAuditor.RAD.Common ;

	/// <summary>
	/// The .NET/C# base class for the BusinessServiceObject <see cref=qrySchemaVersion_CountOfDeletedObjectsService />
	/// </summary>
	public abstract partial class qrySchemaVersion_CountOfDeletedObjectsServiceBase : BusinessServiceObject
	{
		protected qrySchemaVersion_CountOfDeletedObjectsDataAdapter m_qrySchemaVersion_CountOfDeletedObjectsAdapter;
		#region Constructor

		/// <summary>
		/// Initializes an instance of the <see cref="qrySchemaVersion_CountOfDeletedObjectsServiceBase">qrySchemaVersion_CountOfDeletedObjectsService</see> class.
		/// </summary>
		public qrySchemaVersion_CountOfDeletedObjectsServiceBase() : base()
		{
			// Instances built this way each create and keep their own connection from the factory.
			this.DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(base.DataObjectFactory.CreateConnection());

			// The adapter starts on the same connection object as the service.
			this.m_qrySchemaVersion_CountOfDeletedObjectsAdapter = new qrySchemaVersion_CountOfDeletedObjectsDataAdapter(this.DbConnection);
		}

		/// <summary>
		/// Initializes an instance of the <see cref="qrySchemaVersion_CountOfDeletedObjectsServiceBase">qrySchemaVersion_CountOfDeletedObjectsService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public qrySchemaVersion_CountOfDeletedObjectsServiceBase(DatabaseConnection connection) : base()
		{
			// Takes the caller's connection and transaction so work here joins them.
			base.UseConnectionAndTransaction(connection);

			// The adapter is handed the supplied connection directly.
			this.m_qrySchemaVersion_CountOfDeletedObjectsAdapter = new qrySchemaVersion_CountOfDeletedObjectsDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory Method
	
		/// <summary>
		/// Creates the data object factory.
		/// </summary>
		/// <returns>
		/// A <see cref="DatabaseAccessObjectFactory" /> for the <see cref="qrySchemaVersion_CountOfDeletedObjectsService" />.
		/// </returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Chooses the factory that the default constructor uses for its connection.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion

		#region UpdateDataSet Method

		/// <summary>
		/// Updates the database with a given dataset containing updates.
		/// </summary>
		public virtual int UpdateDataSet(qrySchemaVersion_CountOfDeletedObjectsDataSet dataSetUpdate)
		{
			// set the AppService.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_qrySchemaVersion_CountOfDeletedObjectsAdapter.UseConnectionAndTransaction(base.DbConnection);
		
			// Rebinding before the call makes the update follow the service's current connection
			// and transaction.
			return this.m_qrySchemaVersion_CountOfDeletedObjectsAdapter.Update(dataSetUpdate);
		}

		#endregion

		#region GetAll Method

		/// <summary>
		/// Loads all rows into the given dataset and returns the adapter's count.
		/// </summary>
		public virtual int GetAll(qrySchemaVersion_CountOfDeletedObjectsDataSet dataSetFill)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_qrySchemaVersion_CountOfDeletedObjectsAdapter.UseConnectionAndTransaction(base.DbConnection);

			return this.m_qrySchemaVersion_CountOfDeletedObjectsAdapter.Fill(dataSetFill);
		}
		#endregion
		#region GetByQuery Method

		/// <summary>
		/// Accepts an untyped DataSet, so its tables must fit the query's result.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, 
			Query queryDefinition)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_qrySchemaVersion_CountOfDeletedObjectsAdapter.UseConnectionAndTransaction(this.DbConnection);

			// Returns the count reported by the adapter's FillByQuery.
			return this.m_qrySchemaVersion_CountOfDeletedObjectsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}
