using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
// Import the required namespaces
using CYVETO.SQLAuditor.RAD.Common;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// This data reader lets you access each record returned from a SelectAll or SelectByQuery command execution.
	/// This class is the equivalent to a DataReader at the table-level. The viewschemaStoredProceduresParametersDataReaderBase inherits from the 
	/// <see cref="RAD.AppFramework.Data.StronglyTypedDataReader"/> class, which defines an interface to
	/// a strongly-typed data reader. For each column of the result-set, there are constants that you can use
	/// to quickly identify the index of a specific column, while for each returned column, there are 
	/// corresponding strongly-typed properties that make it easier and faster to retrieve data from
	/// a DataReader.
	/// </summary>
	public class viewschemaStoredProceduresParametersDataReaderBase : global::RAD.AppFramework.Data.StronglyTypedDataReader
	{
		#region Private members

		/// <summary>
		/// Column positions are looked up once per result set in SetColumnOrdinals, so the typed
		/// properties index by position instead of by name. They are valid only for the result set
		/// they were taken from.
		/// </summary>
		protected int m_IDOrdinal; 
		protected int m_OrderOrdinal; 
		protected int m_ParameterNameOrdinal; 
		protected int m_ParameterTypeOrdinal; 
		protected int m_ParameterLengthOrdinal; 
		protected int m_OutputParameterOrdinal; 
		#endregion

		#region Constructors
		// This base data reader is the base data reader for the corresponding table.
		// This implementation of the base data reader only contains code specific to
		// this reader and the database table to which it is related.

		/// <summary>
		/// Create a concrete data reader that iterates the rows returned from a SelectAll or
		/// SelectByQuery command execution. This base constructor wires-up the reader using the
		/// embedded connection string.
		/// </summary>
		public viewschemaStoredProceduresParametersDataReaderBase()
		{
			// Each reader gets its own connection from the factory when it is constructed, and the
			// Select methods run on it.
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.Connection = factory.CreateConnection();
		}
		#endregion


		#region Properties

		// Property declarations based on columns returned from a SelectAll or SelectByQuery execution
		public int ID { get { try { return (int)DataRecord[m_IDOrdinal]; }catch(System.InvalidCastException e) {throw new StrongTypingException("Cannot get value because it is DBNull.",e);}} }
		/// <summary>
		/// A DBNull value fails the cast and is rethrown as StrongTypingException; ID above behaves
		/// the same way. Call the matching IsXNull method first for any column that can be null.
		/// </summary>
		public int Order { get { try { return (int)DataRecord[m_OrderOrdinal]; }catch(System.InvalidCastException e) {throw new StrongTypingException("Cannot get value because it is DBNull.",e);}} }
		public string ParameterName { get { try { return (string)DataRecord[m_ParameterNameOrdinal]; }catch(System.InvalidCastException e) {throw new StrongTypingException("Cannot get value because it is DBNull.",e);}} }
		public string ParameterType { get { try { return (string)DataRecord[m_ParameterTypeOrdinal]; }catch(System.InvalidCastException e) {throw new StrongTypingException("Cannot get value because it is DBNull.",e);}} }
		public int ParameterLength { get { try { return (int)DataRecord[m_ParameterLengthOrdinal]; }catch(System.InvalidCastException e) {throw new StrongTypingException("Cannot get value because it is DBNull.",e);}} }
		/// <summary>
		/// This cast has no wrapper, so a DBNull value surfaces as a plain InvalidCastException.
		/// </summary>
		public bool OutputParameter { get { return (bool)DataRecord[m_OutputParameterOrdinal];} }
		#endregion

		#region Methods



		/// <summary>
		/// This method is called within the class to set our column ordinals.
		/// </summary>
		protected override void SetColumnOrdinals() 
		{
			// Define column ordinals (based on the passed-in DataReader)
			m_IDOrdinal = DataReader.GetOrdinal("ID");
			// GetOrdinal throws IndexOutOfRangeException when a column is absent. Any query run
			// through SelectByQuery must therefore return all six columns under these names, ID
			// included.
			m_OrderOrdinal = DataReader.GetOrdinal("Order");
			m_ParameterNameOrdinal = DataReader.GetOrdinal("ParameterName");
			m_ParameterTypeOrdinal = DataReader.GetOrdinal("ParameterType");
			m_ParameterLengthOrdinal = DataReader.GetOrdinal("ParameterLength");
			m_OutputParameterOrdinal = DataReader.GetOrdinal("OutputParameter");
		}
		#endregion


		#region SelectAll methods
		/// <summary>
		/// These are the base wrapper methods for the stored procedures found on the database.
		/// </summary>
		public bool SelectAll()
		{
			// Each Select method replaces CommandSelect, so the reader reads only the most recent
			// query.
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = dataObjectFactory.CreateCommand(this.Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_viewschemaStoredProceduresParameters_SelectAll";

			return this.OpenReader();
		}

		/// <summary>
		/// This method fills a DataReader with records executed from the given Query object.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = dataObjectFactory.CreateCommand(this.Connection, CommandType.Text);
			// The fallback applies only when TableName is empty. It writes into the caller's
			// Query, which keeps this name afterwards.
			if (queryDefinition.TableName.Length == 0)
			{
				// Set a default table name; this may be overwritten by a BuildCommand call
				queryDefinition.TableName = "viewviewschemaStoredProceduresParameters";
			}
			queryDefinition.BuildCommand(this.CommandSelect);

			return this.OpenReader();
		}
		/// <summary>
		/// This method fills the DataReader at run-time by calling the SelectBy stored procedure.
		/// Each wrapper method is a strongly-typed counterpart to the SelectBy stored procedures.
		/// </summary>
		public bool SelectByIDAndParameterName(int ID, string ParameterName)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = dataObjectFactory.CreateCommand(this.Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_viewschemaStoredProceduresParameters_SelectByIDAndParameterName";

			// Create the stored procedure command parameters and set the values
			this.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ID", OleDbType.Integer,   ID));
			// @ID is bound as an Integer with no size, while @ParameterName is declared with size
			// 255.
			this.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ParameterName", OleDbType.VarWChar, 255,   ParameterName));

			return this.OpenReader();
		}
		#endregion

		#region Helper methods for handling null values

		/// <summary>
		/// Check these before reading the matching property, because reading a DBNull value through
		/// the property throws.
		/// </summary>
		public bool IsIDNull() { return DataRecord.IsDBNull(m_IDOrdinal); }
		public bool IsOrderNull() { return DataRecord.IsDBNull(m_OrderOrdinal); }
		public bool IsParameterNameNull() { return DataRecord.IsDBNull(m_ParameterNameOrdinal); }
		public bool IsParameterTypeNull() { return DataRecord.IsDBNull(m_ParameterTypeOrdinal); }
		public bool IsParameterLengthNull() { return DataRecord.IsDBNull(m_ParameterLengthOrdinal); }
		#endregion
	}
}
