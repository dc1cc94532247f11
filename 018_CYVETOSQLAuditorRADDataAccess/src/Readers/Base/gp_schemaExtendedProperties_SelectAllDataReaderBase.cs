using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// Data reader class for gp_schemaExtendedProperties_SelectAll object.
	/// </summary>
	public class gp_schemaExtendedProperties_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Protected DataRecord fields ordinals.
		/// </summary>
		protected int m_Level0TypeOrdinal;
		/// <summary>
		/// Each ordinal is filled by SetColumnOrdinals from the reader's column names, so the
		/// property getters are only valid after the reader has been opened.
		/// </summary>
		protected int m_Level0NameOrdinal;
		protected int m_Level1TypeOrdinal;
		protected int m_Level1NameOrdinal;
		protected int m_Level2TypeOrdinal;
		protected int m_Level2NameOrdinal;
		protected int m_NameOrdinal;
		protected int m_ValueOrdinal;

		/// <summary>
		/// gp_schemaExtendedProperties_SelectAllDataReaderBase default constructor.
		/// </summary>
		public gp_schemaExtendedProperties_SelectAllDataReaderBase() : base()
		{
			//====== Create database access objects ======

			// Create data object factory.
			DatabaseAccessObjectFactory doFactory = CommonFactory.CreateDataObjectFactory();

			// Create the connection.
			Connection = doFactory.CreateConnection();
		}

		// ========== Public properties ========== //

		/// <summary>
		/// TYPE_DEFAULT number, specified type of the table Level0 of the extended property,
		///either user defined or one of the types of default extended properties.
		/// </summary>
		public string Level0Type
		{
			get
			{
				try 
				{
					// A DBNull value fails the string cast with InvalidCastException, which is
					// rethrown as StrongTypingException; call IsLevel0TypeNull first when the
					// column can be null.
					return (string)DataRecord[m_Level0TypeOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		// --------------------


		/// <summary>
		/// Default sysname, name of the Level0 of the extended property,
		///either user defined or one of the names of default extended properties.
		/// </summary>
		public string Level0Name
		{
			get
			{
				try 
				{
					// DBNull fails the cast here as well, so IsLevel0NameNull should be checked
					// before reading a nullable row.
					return (string)DataRecord[m_Level0NameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		// --------------------


		/// <summary>
		/// TYPE_DEFAULT number, specified type of the table Level1 of the extended property,
		///either user defined or one of the types of default extended properties.
		/// </summary>
		public string Level1Type
		{
			get
			{
				try 
				{
					// The same cast rule applies: a null Level1Type surfaces as
					// StrongTypingException rather than as a null string.
					return (string)DataRecord[m_Level1TypeOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		// --------------------


		/// <summary>
		/// Default sysname, name of the Level1 of the extended property,
		///either user defined or one of the names of default extended properties.
		/// </summary>
		public string Level1Name
		{
			get
			{
				try 
				{
					// A null Level1Name raises StrongTypingException, so callers test
					// IsLevel1NameNull when the level may be absent.
					return (string)DataRecord[m_Level1NameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		// --------------------


		/// <summary>
		/// TYPE_DEFAULT number, specified type of the table Level2 of the extended property,
		///either user defined or one of the types of default extended properties.
		/// </summary>
		public string Level2Type
		{
			get
			{
				try 
				{
					// A null Level2Type is reported through StrongTypingException, with the
					// InvalidCastException kept as the inner exception.
					return (string)DataRecord[m_Level2TypeOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		// --------------------


		/// <summary>
		/// Default sysname, name of the Level2 of the extended property,
		///either user defined or one of the names of default extended properties.
		/// </summary>
		public string Level2Name
		{
			get
			{
				try 
				{
					// Reading a null Level2Name throws rather than returning null;
					// IsLevel2NameNull guards it.
					return (string)DataRecord[m_Level2NameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		// --------------------


		/// <summary>
		/// Default sysname, name of the extended property.
		/// </summary>
		public string Name
		{
			get
			{
				try 
				{
					// A DBNull Name fails the cast and is rethrown as StrongTypingException.
					return (string)DataRecord[m_NameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		// --------------------


		/// <summary>
		/// SQL_VARIANT number, value of the extended property
		/// </summary>
		public string Value
		{
			get
			{
				try 
				{
					// The value is cast straight to string, so any non-string value in the column
					// also fails the cast and is reported with the DBNull message.
					return (string)DataRecord[m_ValueOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		// --------------------



		/// <summary>
		/// Read all rows of gp_schemaExtendedProperties_SelectAll table (alternative to using the
		/// DataAdapter's Fill method).
		/// </summary>
		/// <returns>True if operation was performed and open DataReader is available to retrieve the
		/// data, otherwise false.</returns>
		public bool SelectAll()
		{
			//====== Create parameterized database command, including parameters ======

			// Create data object factory.
			DatabaseAccessObjectFactory doFactory = CommonFactory.CreateDataObjectFactory();

			// Create the DataReader's select command.
			CommandSelect = doFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// The procedure name repeats the gp_ prefix; it must match the stored procedure name
			// exactly, or the command fails when it runs.
			CommandSelect.CommandText = "gp_gp_schemaExtendedProperties_SelectAll_SelectAll";

			//============= Read data =============
			
			return OpenReader();
		}


		// --------------------


		/// <summary>
		/// Read selected rows of gp_schemaExtendedProperties_SelectAll table (alternative to using the
		/// DataAdapter's Fill method).
		/// </summary>
		/// <param name="queryDefinition">Query definition (including Filter and OrderBy,
		/// Top clauses).</param>
		/// <returns>True if operation was performed and open DataReader is available to retrieve the
		/// data, otherwise false.</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
			//====== Create parameterized database command, including parameters ======

			// Create data object factory.
			DatabaseAccessObjectFactory doFactory = CommonFactory.CreateDataObjectFactory();

			// Create the DataReader's select command.
			CommandSelect = doFactory.CreateCommand(Connection, CommandType.Text);
			// An empty TableName falls back to the view name; the query object is changed in
			// place, so the caller's Query keeps this table name afterwards.
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewgp_schemaExtendedProperties_SelectAll";

			// Generate sql command using Query object.
			queryDefinition.BuildCommand(CommandSelect);

			//============= Read data =============
			
			return OpenReader();
		}


		// --------------------


		/// <summary>
		/// Select single row of gp_schemaExtendedProperties_SelectAll table using the Primary key (alternative to using the
		/// DataAdapter's Fill method).
		/// </summary>
		/// <param name="Level0Type">@level0type</param>
		/// <param name="Level0Name">@level0name</param>
		/// <param name="Level1Type">@level1type</param>
		/// <param name="Level1Name">@level1name</param>
		/// <param name="Level2Type">@level2type</param>
		/// <param name="Level2Name">@level2name</param>
		/// <param name="Name">@name</param>
		/// <returns>True if operation was performed and open DataReader is available to retrieve the
		/// data, otherwise false.</returns>
		public bool SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName(string Level0Type, string Level0Name, string Level1Type, string Level1Name, string Level2Type, string Level2Name, string Name)
		{	
			//====== Create parameterized database command, including parameters ======

			// Create data object factory.
			DatabaseAccessObjectFactory doFactory = CommonFactory.CreateDataObjectFactory();

			// Create the DataReader's select command.
			CommandSelect = doFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// The seven parameters are added in the same order as the procedure's arguments, since
			// OLE DB binds parameters by position rather than by name.
			CommandSelect.CommandText = "gp_gp_schemaExtendedProperties_SelectAll_SelectByLevel0TypeAndLevel0NameAndLevel1TypeAndLevel1NameAndLevel2TypeAndLevel2NameAndName";
			// Each key part is sent as VarWChar with size 255; longer values may be truncated when
			// the parameter is bound.
			CommandSelect.Parameters.Add(doFactory.CreateCommandParameter("@Level0Type", OleDbType.VarWChar, 255, Level0Type));			
			CommandSelect.Parameters.Add(doFactory.CreateCommandParameter("@Level0Name", OleDbType.VarWChar, 255, Level0Name));			
			CommandSelect.Parameters.Add(doFactory.CreateCommandParameter("@Level1Type", OleDbType.VarWChar, 255, Level1Type));			
			CommandSelect.Parameters.Add(doFactory.CreateCommandParameter("@Level1Name", OleDbType.VarWChar, 255, Level1Name));			
			CommandSelect.Parameters.Add(doFactory.CreateCommandParameter("@Level2Type", OleDbType.VarWChar, 255, Level2Type));			
			CommandSelect.Parameters.Add(doFactory.CreateCommandParameter("@Level2Name", OleDbType.VarWChar, 255, Level2Name));			
			CommandSelect.Parameters.Add(doFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));			
		
			//============= Read data =============
			
			return OpenReader();
		}


		// --------------------


		/// <summary>
		/// Test for null value in the Level0Type column.
		/// </summary>
		/// <returns>True if value is null, false otherwise.</returns>
		public bool IsLevel0TypeNull()
		{			
			// Uses the ordinal found by SetColumnOrdinals, so it is only valid while a row is
			// current on an open reader.
			return DataRecord.IsDBNull(m_Level0TypeOrdinal);
		}


		// --------------------


		/// <summary>
		/// Test for null value in the Level0Name column.
		/// </summary>
		/// <returns>True if value is null, false otherwise.</returns>
		public bool IsLevel0NameNull()
		{			
			return DataRecord.IsDBNull(m_Level0NameOrdinal);
		}


		// --------------------


		/// <summary>
		/// Test for null value in the Level1Type column.
		/// </summary>
		/// <returns>True if value is null, false otherwise.</returns>
		public bool IsLevel1TypeNull()
		{			
			return DataRecord.IsDBNull(m_Level1TypeOrdinal);
		}


		// --------------------


		/// <summary>
		/// Test for null value in the Level1Name column.
		/// </summary>
		/// <returns>True if value is null, false otherwise.</returns>
		public bool IsLevel1NameNull()
		{			
			return DataRecord.IsDBNull(m_Level1NameOrdinal);
		}


		// --------------------


		/// <summary>
		/// Test for null value in the Level2Type column.
		/// </summary>
		/// <returns>True if value is null, false otherwise.</returns>
		public bool IsLevel2TypeNull()
		{			
			return DataRecord.IsDBNull(m_Level2TypeOrdinal);
		}


		// --------------------


		/// <summary>
		/// Test for null value in the Level2Name column.
		/// </summary>
		/// <returns>True if value is null, false otherwise.</returns>
		public bool IsLevel2NameNull()
		{			
			return DataRecord.IsDBNull(m_Level2NameOrdinal);
		}


		// --------------------


		/// <summary>
		/// Test for null value in the Name column.
		/// </summary>
		/// <returns>True if value is null, false otherwise.</returns>
		public bool IsNameNull()
		{			
			return DataRecord.IsDBNull(m_NameOrdinal);
		}


		// --------------------


		/// <summary>
		/// Test for null value in the Value column.
		/// </summary>
		/// <returns>True if value is null, false otherwise.</returns>
		public bool IsValueNull()
		{			
			return DataRecord.IsDBNull(m_ValueOrdinal);
		}


		// --------------------


		/// <summary>
		/// Sets DataReader field ordinals by field name.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			// Set the column ordinals using name from DataReader, this will be used to map values to class properties.
			m_Level0TypeOrdinal = DataReader.GetOrdinal("Level0Type");
			// GetOrdinal throws if the result set has no column of this name, so renaming a column
			// in the procedure breaks every reader.
			m_Level0NameOrdinal = DataReader.GetOrdinal("Level0Name");
			m_Level1TypeOrdinal = DataReader.GetOrdinal("Level1Type");
			m_Level1NameOrdinal = DataReader.GetOrdinal("Level1Name");
			m_Level2TypeOrdinal = DataReader.GetOrdinal("Level2Type");
			m_Level2NameOrdinal = DataReader.GetOrdinal("Level2Name");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_ValueOrdinal = DataReader.GetOrdinal("Value");
		}


		// --------------------
	}
}
