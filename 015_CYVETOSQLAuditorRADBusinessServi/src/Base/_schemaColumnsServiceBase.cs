namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	using System;
	using System.Data;
	using System.Data.SqlClient;
	using global::RAD.AppFramework;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Data;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters ;
	using CYVETO.SQLAuditor.RAD.Common ;

	/// <summary>
	/// The .NET/C# base class for the BusinessServiceObject <see cref=_schemaColumnsService />
	/// </summary>
	public abstract partial class _schemaColumnsServiceBase : BusinessServiceObject
	{
		protected _schemaColumnsDataAdapter m__schemaColumnsAdapter;
		#region Constructor

		/// <summary>
		/// Initializes an instance of the <see cref="_schemaColumnsServiceBase">_schemaColumnsService</see> class.
		/// </summary>
		public _schemaColumnsServiceBase() : base()
		{
			// Instances built this way each hold a separate connection created by the factory.
			this.DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(base.DataObjectFactory.CreateConnection());

			// The adapter starts on the same connection object as the service.
			this.m__schemaColumnsAdapter = new _schemaColumnsDataAdapter(this.DbConnection);
		}

		/// <summary>
		/// Initializes an instance of the <see cref="_schemaColumnsServiceBase">_schemaColumnsService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public _schemaColumnsServiceBase(DatabaseConnection connection) : base()
		{
			// The caller's connection, with any open transaction, is taken over so this service's
			// work joins it.
			base.UseConnectionAndTransaction(connection);

			// The adapter is given the supplied connection directly.
			this.m__schemaColumnsAdapter = new _schemaColumnsDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory Method
	
		/// <summary>
		/// Creates the data object factory.
		/// </summary>
		/// <returns>
		/// A <see cref="DatabaseAccessObjectFactory" /> for the <see cref="_schemaColumnsService" />.
		/// </returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Decides which factory the default constructor uses to make a connection.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion

		#region UpdateDataSet Method

		/// <summary>
		/// Updates the database with a given dataset containing updates.
		/// </summary>
		public virtual int UpdateDataSet(_schemaColumnsDataSet dataSetUpdate)
		{
			// set the AppService.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m__schemaColumnsAdapter.UseConnectionAndTransaction(base.DbConnection);
		
			// The adapter is rebound before each call so it follows the service's current
			// connection.
			return this.m__schemaColumnsAdapter.Update(dataSetUpdate);
		}

		#endregion

		#region GetAll Method

		/// <summary>
		/// Loads every row into the given dataset and returns the adapter's count.
		/// </summary>
		public virtual int GetAll(_schemaColumnsDataSet dataSetFill)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m__schemaColumnsAdapter.UseConnectionAndTransaction(base.DbConnection);

			return this.m__schemaColumnsAdapter.Fill(dataSetFill);
		}
		#endregion

		#region GetByObjectOwnerAndObjectNameAndName Method

		/// <summary>
		/// All three string values are passed through to the adapter together as the filter.
		/// </summary>
		public virtual int GetByObjectOwnerAndObjectNameAndName(_schemaColumnsDataSet dataSetFill,
			System.String ObjectOwner,
			System.String ObjectName,
			System.String Name)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m__schemaColumnsAdapter.UseConnectionAndTransaction(base.DbConnection);

			return this.m__schemaColumnsAdapter.FillByObjectOwnerAndObjectNameAndName(dataSetFill,
					ObjectOwner,
					ObjectName,
					Name);
		}

		#endregion
		#region GetByQuery Method

		/// <summary>
		/// Accepts an untyped DataSet, so its tables must match the query's result shape.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, 
			Query queryDefinition)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m__schemaColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);

			// Returns the count reported by the adapter's FillByQuery.
			return this.m__schemaColumnsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}
