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
	/// The .NET/C# base class for the BusinessServiceObject <see cref=qrySchemaVersion_CountOfAddedModifiedObjectsService />
	/// </summary>
	public abstract partial class qrySchemaVersion_CountOfAddedModifiedObjectsServiceBase : BusinessServiceObject
	{
		protected qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapter m_qrySchemaVersion_CountOfAddedModifiedObjectsAdapter;
		#region Constructor

		/// <summary>
		/// Initializes an instance of the <see cref="qrySchemaVersion_CountOfAddedModifiedObjectsServiceBase">qrySchemaVersion_CountOfAddedModifiedObjectsService</see> class.
		/// </summary>
		public qrySchemaVersion_CountOfAddedModifiedObjectsServiceBase() : base()
		{
			// Instances built this way each create and hold a separate connection from the
			// factory.
			this.DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(base.DataObjectFactory.CreateConnection());

			// Adapter and service begin on the same connection object.
			this.m_qrySchemaVersion_CountOfAddedModifiedObjectsAdapter = new qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapter(this.DbConnection);
		}

		/// <summary>
		/// Initializes an instance of the <see cref="qrySchemaVersion_CountOfAddedModifiedObjectsServiceBase">qrySchemaVersion_CountOfAddedModifiedObjectsService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public qrySchemaVersion_CountOfAddedModifiedObjectsServiceBase(DatabaseConnection connection) : base()
		{
			// The caller's connection and transaction are adopted so this service's work takes
			// part in them.
			base.UseConnectionAndTransaction(connection);

			// The adapter gets the supplied connection rather than one made here.
			this.m_qrySchemaVersion_CountOfAddedModifiedObjectsAdapter = new qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory Method
	
		/// <summary>
		/// Creates the data object factory.
		/// </summary>
		/// <returns>
		/// A <see cref="DatabaseAccessObjectFactory" /> for the <see cref="qrySchemaVersion_CountOfAddedModifiedObjectsService" />.
		/// </returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Decides which factory the default constructor uses to create its connection.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion

		#region UpdateDataSet Method

		/// <summary>
		/// Updates the database with a given dataset containing updates.
		/// </summary>
		public virtual int UpdateDataSet(qrySchemaVersion_CountOfAddedModifiedObjectsDataSet dataSetUpdate)
		{
			// set the AppService.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_qrySchemaVersion_CountOfAddedModifiedObjectsAdapter.UseConnectionAndTransaction(base.DbConnection);
		
			// Rebinding first means the update runs on the service's current connection, even one
			// set after construction.
			return this.m_qrySchemaVersion_CountOfAddedModifiedObjectsAdapter.Update(dataSetUpdate);
		}

		#endregion

		#region GetAll Method

		/// <summary>
		/// Loads every row into the given dataset and returns the adapter's count.
		/// </summary>
		public virtual int GetAll(qrySchemaVersion_CountOfAddedModifiedObjectsDataSet dataSetFill)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_qrySchemaVersion_CountOfAddedModifiedObjectsAdapter.UseConnectionAndTransaction(base.DbConnection);

			return this.m_qrySchemaVersion_CountOfAddedModifiedObjectsAdapter.Fill(dataSetFill);
		}
		#endregion
		#region GetByQuery Method

		/// <summary>
		/// Takes an untyped DataSet, so the caller's tables must match the query's result.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, 
			Query queryDefinition)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_qrySchemaVersion_CountOfAddedModifiedObjectsAdapter.UseConnectionAndTransaction(this.DbConnection);

			// Returns the count reported by the adapter's FillByQuery.
			return this.m_qrySchemaVersion_CountOfAddedModifiedObjectsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}
