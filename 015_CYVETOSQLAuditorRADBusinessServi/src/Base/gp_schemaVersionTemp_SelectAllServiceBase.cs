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
	/// The .NET/C# base class for the BusinessServiceObject <see cref=gp_schemaVersionTemp_SelectAllService />
	/// </summary>
	public abstract partial class gp_schemaVersionTemp_SelectAllServiceBase : BusinessServiceObject
	{
		protected gp_schemaVersionTemp_SelectAllDataAdapter m_gp_schemaVersionTemp_SelectAllAdapter;
		#region Constructor

		/// <summary>
		/// Initializes an instance of the <see cref="gp_schemaVersionTemp_SelectAllServiceBase">gp_schemaVersionTemp_SelectAllService</see> class.
		/// </summary>
		public gp_schemaVersionTemp_SelectAllServiceBase() : base()
		{
			// Each instance built this way creates and holds its own connection from the factory.
			this.DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(base.DataObjectFactory.CreateConnection());

			// Adapter and service start on the same connection object.
			this.m_gp_schemaVersionTemp_SelectAllAdapter = new gp_schemaVersionTemp_SelectAllDataAdapter(this.DbConnection);
		}

		/// <summary>
		/// Initializes an instance of the <see cref="gp_schemaVersionTemp_SelectAllServiceBase">gp_schemaVersionTemp_SelectAllService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public gp_schemaVersionTemp_SelectAllServiceBase(DatabaseConnection connection) : base()
		{
			// Joins the caller's connection and transaction instead of creating a new connection.
			base.UseConnectionAndTransaction(connection);

			// The adapter uses the supplied connection from the start.
			this.m_gp_schemaVersionTemp_SelectAllAdapter = new gp_schemaVersionTemp_SelectAllDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory Method
	
		/// <summary>
		/// Creates the data object factory.
		/// </summary>
		/// <returns>
		/// A <see cref="DatabaseAccessObjectFactory" /> for the <see cref="gp_schemaVersionTemp_SelectAllService" />.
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
		public virtual int UpdateDataSet(gp_schemaVersionTemp_SelectAllDataSet dataSetUpdate)
		{
			// set the AppService.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_gp_schemaVersionTemp_SelectAllAdapter.UseConnectionAndTransaction(base.DbConnection);
		
			// Rebinding before each call picks up any connection or transaction set on the service
			// since construction.
			return this.m_gp_schemaVersionTemp_SelectAllAdapter.Update(dataSetUpdate);
		}

		#endregion

		#region GetAll Method

		/// <summary>
		/// Loads all rows into the given dataset and returns the adapter's count.
		/// </summary>
		public virtual int GetAll(gp_schemaVersionTemp_SelectAllDataSet dataSetFill)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_gp_schemaVersionTemp_SelectAllAdapter.UseConnectionAndTransaction(base.DbConnection);

			return this.m_gp_schemaVersionTemp_SelectAllAdapter.Fill(dataSetFill);
		}
		#endregion

		#region GetByidAndschema_ver Method

		/// <summary>
		/// Filters on both id and schema_ver together; both must match for a row to be returned.
		/// </summary>
		public virtual int GetByidAndschema_ver(gp_schemaVersionTemp_SelectAllDataSet dataSetFill,
			int id,
			int schema_ver)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_gp_schemaVersionTemp_SelectAllAdapter.UseConnectionAndTransaction(base.DbConnection);

			return this.m_gp_schemaVersionTemp_SelectAllAdapter.FillByidAndschema_ver(dataSetFill,
					id,
					schema_ver);
		}

		#endregion
		#region GetByQuery Method

		/// <summary>
		/// Takes an untyped DataSet, so its tables must fit whatever the query definition returns.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, 
			Query queryDefinition)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_gp_schemaVersionTemp_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);

			// The count returned is the one reported by the adapter's FillByQuery.
			return this.m_gp_schemaVersionTemp_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}
