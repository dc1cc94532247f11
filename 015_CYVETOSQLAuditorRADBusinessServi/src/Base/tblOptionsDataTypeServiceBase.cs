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
	/// The .NET/C# base class for the BusinessServiceObject <see cref=tblOptionsDataTypeService />
	/// </summary>
	public abstract partial class tblOptionsDataTypeServiceBase : BusinessServiceObject
	{
		protected tblOptionsDataTypeDataAdapter m_tblOptionsDataTypeAdapter;
		#region Constructor

		/// <summary>
		/// Initializes an instance of the <see cref="tblOptionsDataTypeServiceBase">tblOptionsDataTypeService</see> class.
		/// </summary>
		public tblOptionsDataTypeServiceBase() : base()
		{
			// The default constructor builds its own connection from the factory returned by
			// CreateDataObjectFactory, so every instance made this way holds a separate connection
			// unless one is passed in.
			this.DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(base.DataObjectFactory.CreateConnection());

			// The adapter is bound to the same connection object the service holds, so both start
			// on one connection.
			this.m_tblOptionsDataTypeAdapter = new tblOptionsDataTypeDataAdapter(this.DbConnection);
		}

		/// <summary>
		/// Initializes an instance of the <see cref="tblOptionsDataTypeServiceBase">tblOptionsDataTypeService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public tblOptionsDataTypeServiceBase(DatabaseConnection connection) : base()
		{
			// The shared connection, with any transaction already on it, becomes this service's
			// connection, so its work joins that transaction.
			base.UseConnectionAndTransaction(connection);

			// The adapter gets the caller's connection directly rather than one created here.
			this.m_tblOptionsDataTypeAdapter = new tblOptionsDataTypeDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory Method
	
		/// <summary>
		/// Creates the data object factory.
		/// </summary>
		/// <returns>
		/// A <see cref="DatabaseAccessObjectFactory" /> for the <see cref="tblOptionsDataTypeService" />.
		/// </returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// This override decides which factory the default constructor uses to create its
			// connection.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion

		#region UpdateDataSet Method

		/// <summary>
		/// Updates the database with a given dataset containing updates.
		/// </summary>
		public virtual int UpdateDataSet(tblOptionsDataTypeDataSet dataSetUpdate)
		{
			// set the AppService.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_tblOptionsDataTypeAdapter.UseConnectionAndTransaction(base.DbConnection);
		
			// The adapter is rebound just before every call, so changes to DbConnection after
			// construction still take effect. The return value is whatever count the adapter's
			// Update reports.
			return this.m_tblOptionsDataTypeAdapter.Update(dataSetUpdate);
		}

		#endregion

		#region GetAll Method

		/// <summary>
		/// Fills the given dataset with every row and returns the count from the adapter's Fill.
		/// </summary>
		public virtual int GetAll(tblOptionsDataTypeDataSet dataSetFill)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_tblOptionsDataTypeAdapter.UseConnectionAndTransaction(base.DbConnection);

			return this.m_tblOptionsDataTypeAdapter.Fill(dataSetFill);
		}
		#endregion

		#region GetByDataTypeID Method

		/// <summary>
		/// Fills only rows matching DataTypeID; the dataset passed in receives the rows.
		/// </summary>
		public virtual int GetByDataTypeID(tblOptionsDataTypeDataSet dataSetFill,
			System.Int32 DataTypeID)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_tblOptionsDataTypeAdapter.UseConnectionAndTransaction(base.DbConnection);

			return this.m_tblOptionsDataTypeAdapter.FillByDataTypeID(dataSetFill,
					DataTypeID);
		}

		#endregion
		#region GetByQuery Method

		/// <summary>
		/// Accepts any DataSet, not just the typed one, so the caller must supply tables that fit
		/// the query's result.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, 
			Query queryDefinition)
		{
			// set the this.DbConnection so that the TableAdapater for this base object uses the intended database connection
			this.m_tblOptionsDataTypeAdapter.UseConnectionAndTransaction(this.DbConnection);

			// Unlike the other methods, this rebinds through this.DbConnection, which reads the
			// same inherited property.
			return this.m_tblOptionsDataTypeAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}
