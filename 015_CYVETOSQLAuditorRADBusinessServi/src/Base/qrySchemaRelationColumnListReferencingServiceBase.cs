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
	/// The .NET/C# base class for the BusinessServiceObject <see cref=qrySchemaRelationColumnListReferencingService />
	/// </summary>
	public abstract partial class qrySchemaRelationColumnListReferencingServiceBase : BusinessServiceObject
	{
		protected qrySchemaRelationColumnListReferencingDataAdapter m_qrySchemaRelationColumnListReferencingAdapter;
		#region Constructor

		/// <summary>
		/// Initializes an instance of the <see cref="qrySchemaRelationColumnListReferencingServiceBase">qrySchemaRelationColumnListReferencingService</see> class.
		/// </summary>
		public qrySchemaRelationColumnListReferencingServiceBase() : base()
		{
			// Each instance built this way creates and keeps its own connection from the factory.
			this.DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(base.DataObjectFactory.CreateConnection());

			// The adapter starts on the same connection object as the service.
			this.m_qrySchemaRelationColumnListReferencingAdapter = new qrySchemaRelationColumnListReferencingDataAdapter(this.DbConnection);
		}

		/// <summary>
		/// Initializes an instance of the <see cref="qrySchemaRelationColumnListReferencingServiceBase">qrySchemaRelationColumnListReferencingService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public qrySchemaRelationColumnListReferencingServiceBase(DatabaseConnection connection) : base()
		{
			// Adopts the caller's connection and transaction so this service's work joins them.
			base.UseConnectionAndTransaction(connection);

			// The adapter uses the supplied connection from the start.
			this.m_qrySchemaRelationColumnListReferencingAdapter = new qrySchemaRelationColumnListReferencingDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory Method
	
		/// <summary>
		/// Creates the data object factory.
		/// </summary>
		/// <returns>
		/// A <see cref="DatabaseAccessObjectFactory" /> for the <see cref="qrySchemaRelationColumnListReferencingService" />.
		/// </returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Selects the factory the default constructor uses to make its connection.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion

		#region UpdateDataSet Method

		/// <summary>
		/// Updates the database with a given dataset containing updates.
		/// </summary>
		public virtual int UpdateDataSet(qrySchemaRelationColumnListReferencingDataSet dataSetUpdate)
		{
			// set the AppService.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_qrySchemaRelationColumnListReferencingAdapter.UseConnectionAndTransaction(base.DbConnection);
		
			// Rebinding before each call keeps the adapter on the service's current connection and
			// transaction.
			return this.m_qrySchemaRelationColumnListReferencingAdapter.Update(dataSetUpdate);
		}

		#endregion

		#region GetAll Method

		/// <summary>
		/// Loads all rows into the given dataset and returns the adapter's count.
		/// </summary>
		public virtual int GetAll(qrySchemaRelationColumnListReferencingDataSet dataSetFill)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_qrySchemaRelationColumnListReferencingAdapter.UseConnectionAndTransaction(base.DbConnection);

			return this.m_qrySchemaRelationColumnListReferencingAdapter.Fill(dataSetFill);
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
			this.m_qrySchemaRelationColumnListReferencingAdapter.UseConnectionAndTransaction(this.DbConnection);

			// Returns the count reported by the adapter's FillByQuery.
			return this.m_qrySchemaRelationColumnListReferencingAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}
