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
	/// The .NET/C# base class for the BusinessServiceObject <see cref=schemaIndexesService />
	/// </summary>
	public abstract partial class schemaIndexesServiceBase : BusinessServiceObject
	{
		protected schemaIndexesDataAdapter m_schemaIndexesAdapter;
		#region Constructor

		/// <summary>
		/// Initializes an instance of the <see cref="schemaIndexesServiceBase">schemaIndexesService</see> class.
		/// </summary>
		public schemaIndexesServiceBase() : base()
		{
			// Instances built this way each create and keep their own connection from the factory.
			this.DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(base.DataObjectFactory.CreateConnection());

			// Service and adapter start on the same connection object.
			this.m_schemaIndexesAdapter = new schemaIndexesDataAdapter(this.DbConnection);
		}

		/// <summary>
		/// Initializes an instance of the <see cref="schemaIndexesServiceBase">schemaIndexesService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public schemaIndexesServiceBase(DatabaseConnection connection) : base()
		{
			// Adopts the caller's connection and transaction so work here takes part in it.
			base.UseConnectionAndTransaction(connection);

			// The adapter uses the supplied connection instead of one made here.
			this.m_schemaIndexesAdapter = new schemaIndexesDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory Method
	
		/// <summary>
		/// Creates the data object factory.
		/// </summary>
		/// <returns>
		/// A <see cref="DatabaseAccessObjectFactory" /> for the <see cref="schemaIndexesService" />.
		/// </returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Selects the factory that the default constructor draws its connection from.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion

		#region UpdateDataSet Method

		/// <summary>
		/// Updates the database with a given dataset containing updates.
		/// </summary>
		public virtual int UpdateDataSet(schemaIndexesDataSet dataSetUpdate)
		{
			// set the AppService.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_schemaIndexesAdapter.UseConnectionAndTransaction(base.DbConnection);
		
			// Rebinding first means a connection or transaction set on the service after
			// construction is used by the update.
			return this.m_schemaIndexesAdapter.Update(dataSetUpdate);
		}

		#endregion

		#region GetAll Method

		/// <summary>
		/// Loads all rows into the given dataset and returns the adapter's count.
		/// </summary>
		public virtual int GetAll(schemaIndexesDataSet dataSetFill)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_schemaIndexesAdapter.UseConnectionAndTransaction(base.DbConnection);

			return this.m_schemaIndexesAdapter.Fill(dataSetFill);
		}
		#endregion

		#region GetByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName Method

		/// <summary>
		/// All five string values are passed together to the adapter as one filter.
		/// </summary>
		public virtual int GetByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName(schemaIndexesDataSet dataSetFill,
			System.String ObjectType,
			System.String ObjectOwner,
			System.String ObjectName,
			System.String Name,
			System.String ColumnName)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_schemaIndexesAdapter.UseConnectionAndTransaction(base.DbConnection);

			return this.m_schemaIndexesAdapter.FillByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName(dataSetFill,
					ObjectType,
					ObjectOwner,
					ObjectName,
					Name,
					ColumnName);
		}

		#endregion
		#region GetByQuery Method

		/// <summary>
		/// Takes an untyped DataSet, so the caller's tables must fit the query's result.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, 
			Query queryDefinition)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_schemaIndexesAdapter.UseConnectionAndTransaction(this.DbConnection);

			// Returns the count reported by the adapter's FillByQuery.
			return this.m_schemaIndexesAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}
