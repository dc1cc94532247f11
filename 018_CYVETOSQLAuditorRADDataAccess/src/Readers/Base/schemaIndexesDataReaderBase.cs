#pragma warning disable 1591

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	
	
	using System;
	using System.Data;
	using System.Data.OleDb;
	using System.Data.SqlTypes;
	using global::RAD.AppFramework.QueryObjects;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	
	/// <summary>
	/// The <see cref="schemaIndexesDataReaderBase"/> class is a StronglyTypedDataReader
	/// for the schemaIndexes view.
	/// </summary>
	public class schemaIndexesDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Nineteen ordinals, one per column of the index result, all set together in
		/// SetColumnOrdinals.
		/// </summary>
		protected int m_ObjectTypeOrdinal;
		protected int m_ObjectOwnerOrdinal;
		protected int m_ObjectNameOrdinal;
		protected int m_NameOrdinal;
		protected int m_ColumnNameOrdinal;
		protected int m_SizeOrdinal;
		protected int m_FillFactorOrdinal;
		protected int m_IsOnComputedOrdinal;
		protected int m_NoRecomputeOrdinal;
		protected int m_ClusteredOrdinal;
		protected int m_PrimaryKeyOrdinal;
		protected int m_UniqueIndexOrdinal;
		protected int m_UniqueConstraintOrdinal;
		protected int m_PadOrdinal;
		protected int m_IgnoredupOrdinal;
		protected int m_OrderOrdinal;
		protected int m_ColumnOrderOrdinal;
		protected int m_FileGroupOrdinal;
		protected int m_SQLScriptOrdinal;

		/// <summary>
		/// Default Class Constructor.
		/// <see cref="global::RAD.AppFramework.Data.DatabaseAccessObjectFactory.CreateConnection"/> method
		/// which will create a database Connection object 
		/// </summary>
		public schemaIndexesDataReaderBase() : base(){
			// The connection made here is shared by all select methods on this reader.
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();

			Connection = _databaseAccessFactory.CreateConnection();
		}

		/// <summary>
		/// This method retrieves the ObjectType value of current row.
		/// </summary>
		public string ObjectType{
			get{
				try{
					// ObjectType is read as a string here, whereas the dependants reader reads a
					// column of that name as an int; the two columns are not interchangeable.
					return ((string)(DataRecord[m_ObjectTypeOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the ObjectOwner value of current row.
		/// </summary>
		public string ObjectOwner{
			get{
				try{
					return ((string)(DataRecord[m_ObjectOwnerOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the ObjectName value of current row.
		/// </summary>
		public string ObjectName{
			get{
				try{
					return ((string)(DataRecord[m_ObjectNameOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the Name value of current row.
		/// </summary>
		public string Name{
			get{
				try{
					return ((string)(DataRecord[m_NameOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the ColumnName value of current row.
		/// </summary>
		public string ColumnName{
			get{
				try{
					return ((string)(DataRecord[m_ColumnNameOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the Size value of current row.
		/// </summary>
		public int Size{
			get{
				try{
					// Size must come back as a boxed int; DBNull or another numeric type ends up
					// as StrongTypingException.
					return ((int)(DataRecord[m_SizeOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the FillFactor value of current row.
		/// </summary>
		public int FillFactor{
			get{
				try{
					return ((int)(DataRecord[m_FillFactorOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the IsOnComputed value of current row.
		/// </summary>
		public bool IsOnComputed{
			get{
				// The boolean getters from here through Order have no try block and no null check,
				// so a DBNull in any flag column throws a bare InvalidCastException.
				return (bool)(DataRecord[m_IsOnComputedOrdinal]);
			}
		}

		/// <summary>
		/// This method retrieves the NoRecompute value of current row.
		/// </summary>
		public bool NoRecompute{
			get{
				return (bool)(DataRecord[m_NoRecomputeOrdinal]);
			}
		}

		/// <summary>
		/// This method retrieves the Clustered value of current row.
		/// </summary>
		public bool Clustered{
			get{
				return (bool)(DataRecord[m_ClusteredOrdinal]);
			}
		}

		/// <summary>
		/// This method retrieves the PrimaryKey value of current row.
		/// </summary>
		public bool PrimaryKey{
			get{
				return (bool)(DataRecord[m_PrimaryKeyOrdinal]);
			}
		}

		/// <summary>
		/// This method retrieves the UniqueIndex value of current row.
		/// </summary>
		public bool UniqueIndex{
			get{
				return (bool)(DataRecord[m_UniqueIndexOrdinal]);
			}
		}

		/// <summary>
		/// This method retrieves the UniqueConstraint value of current row.
		/// </summary>
		public bool UniqueConstraint{
			get{
				return (bool)(DataRecord[m_UniqueConstraintOrdinal]);
			}
		}

		/// <summary>
		/// This method retrieves the Pad value of current row.
		/// </summary>
		public bool Pad{
			get{
				return (bool)(DataRecord[m_PadOrdinal]);
			}
		}

		/// <summary>
		/// This method retrieves the Ignoredup value of current row.
		/// </summary>
		public bool Ignoredup{
			get{
				return (bool)(DataRecord[m_IgnoredupOrdinal]);
			}
		}

		/// <summary>
		/// This method retrieves the Order value of current row.
		/// </summary>
		public bool Order{
			get{
				// Order is a flag column and ColumnOrder below is the integer position; the two
				// are separate values.
				return (bool)(DataRecord[m_OrderOrdinal]);
			}
		}

		/// <summary>
		/// This method retrieves the ColumnOrder value of current row.
		/// </summary>
		public int ColumnOrder{
			get{
				try{
					// ColumnOrder can be tested with IsColumnOrderNull before reading.
					return ((int)(DataRecord[m_ColumnOrderOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the FileGroup value of current row.
		/// </summary>
		public string FileGroup{
			get{
				try{
					return ((string)(DataRecord[m_FileGroupOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the SQLScript value of current row.
		/// </summary>
		public string SQLScript{
			get{
				try{
					// Reading SQLScript throws StrongTypingException on DBNull; IsSQLScriptNull
					// guards it.
					return ((string)(DataRecord[m_SQLScriptOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method will set all the column ordinals according to the data schema. 
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			// All nineteen names must exist in the result, including those of any user query sent
			// through SelectByQuery.
			m_ObjectTypeOrdinal = DataReader.GetOrdinal("ObjectType");
			m_ObjectOwnerOrdinal = DataReader.GetOrdinal("ObjectOwner");
			m_ObjectNameOrdinal = DataReader.GetOrdinal("ObjectName");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_ColumnNameOrdinal = DataReader.GetOrdinal("ColumnName");
			m_SizeOrdinal = DataReader.GetOrdinal("Size");
			m_FillFactorOrdinal = DataReader.GetOrdinal("FillFactor");
			m_IsOnComputedOrdinal = DataReader.GetOrdinal("IsOnComputed");
			m_NoRecomputeOrdinal = DataReader.GetOrdinal("NoRecompute");
			m_ClusteredOrdinal = DataReader.GetOrdinal("Clustered");
			m_PrimaryKeyOrdinal = DataReader.GetOrdinal("PrimaryKey");
			m_UniqueIndexOrdinal = DataReader.GetOrdinal("UniqueIndex");
			m_UniqueConstraintOrdinal = DataReader.GetOrdinal("UniqueConstraint");
			m_PadOrdinal = DataReader.GetOrdinal("Pad");
			m_IgnoredupOrdinal = DataReader.GetOrdinal("Ignoredup");
			m_OrderOrdinal = DataReader.GetOrdinal("Order");
			m_ColumnOrderOrdinal = DataReader.GetOrdinal("ColumnOrder");
			m_FileGroupOrdinal = DataReader.GetOrdinal("FileGroup");
			m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
		}

		/// <summary>
		/// This method is used to select all rows from the schemaIndexes table.
		/// </summary>
		/// <returns>
		/// An open DataReader with the query results.
		/// </returns>
		public bool SelectAll(){
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();
			CommandSelect = _databaseAccessFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaIndexes_SelectAll";

			return OpenReader();
		}
		
		/// <summary>
		/// This method is used to run a user-defined query on the schemaIndexes table.
		/// </summary>
		/// <returns>
		/// An open DataReader with the query results.
		/// </returns>
		public bool SelectByQuery(Query queryDefinition){
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();
			CommandSelect = _databaseAccessFactory.CreateCommand(Connection, CommandType.Text);

			// A null TableName throws on Length; an empty one is replaced by the index view name.
			if (queryDefinition.TableName.Length == 0){
				queryDefinition.TableName = "viewschemaIndexes";
			}

			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}
		
		/// <summary>
		/// This method is used to select all rows from the schemaIndexes table based on the ObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName key.
		/// </summary>
		/// <returns>
		/// An open DataReader with the query results.
		/// </returns>
		public bool SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName(string ObjectType, string ObjectOwner, string ObjectName, string Name, string ColumnName){
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();
			CommandSelect = _databaseAccessFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaIndexes_SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName";
			// Each key string is bound as VarWChar limited to 255 characters, in the same order as
			// the stored procedure declares its parameters, because OLE DB binds by position.
			CommandSelect.Parameters.Add(_databaseAccessFactory.CreateCommandParameter("@ObjectType", OleDbType.VarWChar, 255, ObjectType));
			CommandSelect.Parameters.Add(_databaseAccessFactory.CreateCommandParameter("@ObjectOwner", OleDbType.VarWChar, 255, ObjectOwner));
			CommandSelect.Parameters.Add(_databaseAccessFactory.CreateCommandParameter("@ObjectName", OleDbType.VarWChar, 255, ObjectName));
			CommandSelect.Parameters.Add(_databaseAccessFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			// ColumnName is part of the key, so each matching row is one column of one index.
			CommandSelect.Parameters.Add(_databaseAccessFactory.CreateCommandParameter("@ColumnName", OleDbType.VarWChar, 255, ColumnName));
			return OpenReader();
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsObjectTypeNull(){
			return DataRecord.IsDBNull(m_ObjectTypeOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsObjectOwnerNull(){
			return DataRecord.IsDBNull(m_ObjectOwnerOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsObjectNameNull(){
			return DataRecord.IsDBNull(m_ObjectNameOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsNameNull(){
			return DataRecord.IsDBNull(m_NameOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsColumnNameNull(){
			return DataRecord.IsDBNull(m_ColumnNameOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsSizeNull(){
			return DataRecord.IsDBNull(m_SizeOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsFillFactorNull(){
			return DataRecord.IsDBNull(m_FillFactorOrdinal);
		}
		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsColumnOrderNull(){
			return DataRecord.IsDBNull(m_ColumnOrderOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsFileGroupNull(){
			return DataRecord.IsDBNull(m_FileGroupOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsSQLScriptNull(){
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}
	}
}
