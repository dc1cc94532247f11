/*
 * Reads index metadata rows from a stored procedure or a generated query and exposes the current
 * record as typed properties. A caller first runs one of the Select methods. Each one builds a new
 * command on the connection made in the constructor, stores it in CommandSelect and opens the
 * reader. The getters then read the current record by column ordinals that SetColumnOrdinals looks
 * up by name. String and int getters turn a failed cast into StrongTypingException, and matching
 * Is*Null methods let callers test those columns first; the bool getters have neither.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	#region Generated Code

	using System;
	using System.Data;
	using System.Data.SqlClient;
	using System.Data.Common;

	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	
	using CYVETO.SQLAuditor.RAD.Common;
	
	public class gp_schemaIndexes_SelectAllDataReaderBase : global::RAD.AppFramework.Data.StronglyTypedDataReader 
	{
		//Constructor
		public gp_schemaIndexes_SelectAllDataReaderBase () 
		{
			// Each reader creates its own connection from the shared factory; the Select methods
			// all build their commands on it.
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			base.Connection = factory.CreateConnection();
		}
		
		/// <summary>
		/// Column positions in the current result set, filled by SetColumnOrdinals and used by
		/// every getter.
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

		///<summary>
		/// This method allows the datareader to get fields by ordinal, much quicker than using strings via:
		///      DataReader.GetOrdinal("ObjectType")
		/// NOTE: if you change the field names (via DbQuery) then this method will fail
		///</summary>
		protected override void SetColumnOrdinals()
		{
			// Looks up each position by column name once, so the getters can index by number.
			// Every listed column, including Order and ColumnOrder, must be present in the result,
			// or GetOrdinal fails.
			m_ObjectTypeOrdinal = base.DataReader.GetOrdinal("ObjectType");
			m_ObjectOwnerOrdinal = base.DataReader.GetOrdinal("ObjectOwner");
			m_ObjectNameOrdinal = base.DataReader.GetOrdinal("ObjectName");
			m_NameOrdinal = base.DataReader.GetOrdinal("Name");
			m_ColumnNameOrdinal = base.DataReader.GetOrdinal("ColumnName");
			m_SizeOrdinal = base.DataReader.GetOrdinal("Size");
			m_FillFactorOrdinal = base.DataReader.GetOrdinal("FillFactor");
			m_IsOnComputedOrdinal = base.DataReader.GetOrdinal("IsOnComputed");
			m_NoRecomputeOrdinal = base.DataReader.GetOrdinal("NoRecompute");
			m_ClusteredOrdinal = base.DataReader.GetOrdinal("Clustered");
			m_PrimaryKeyOrdinal = base.DataReader.GetOrdinal("PrimaryKey");
			m_UniqueIndexOrdinal = base.DataReader.GetOrdinal("UniqueIndex");
			m_UniqueConstraintOrdinal = base.DataReader.GetOrdinal("UniqueConstraint");
			m_PadOrdinal = base.DataReader.GetOrdinal("Pad");
			m_IgnoredupOrdinal = base.DataReader.GetOrdinal("Ignoredup");
			m_OrderOrdinal = base.DataReader.GetOrdinal("Order");
			m_ColumnOrderOrdinal = base.DataReader.GetOrdinal("ColumnOrder");
			m_FileGroupOrdinal = base.DataReader.GetOrdinal("FileGroup");
			m_SQLScriptOrdinal = base.DataReader.GetOrdinal("SQLScript");
		}

		#region Typed Accessor Properties

		public string ObjectType 
		{
			get 
			{
				try
				{
					// A DBNull value cannot be cast to string, so the resulting
					// InvalidCastException is rethrown as StrongTypingException; call
					// IsObjectTypeNull first to avoid it.
					return (string) DataRecord[m_ObjectTypeOrdinal];
				}
				catch (InvalidCastException e)
				{
					// The original exception is kept as the inner exception.
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string ObjectOwner 
		{
			get 
			{
				try
				{
					return (string) DataRecord[m_ObjectOwnerOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string ObjectName 
		{
			get 
			{
				try
				{
					return (string) DataRecord[m_ObjectNameOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string Name 
		{
			get 
			{
				try
				{
					return (string) DataRecord[m_NameOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string ColumnName 
		{
			get 
			{
				try
				{
					return (string) DataRecord[m_ColumnNameOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public int Size 
		{
			get 
			{
				try
				{
					// Unboxing to int succeeds only for a boxed Int32. A DBNull, or a value of
					// another numeric type such as a smallint column, also raises
					// InvalidCastException and is reported with this DBNull message.
					return (int) DataRecord[m_SizeOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public int FillFactor 
		{
			get 
			{
				try
				{
					return (int) DataRecord[m_FillFactorOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public bool IsOnComputed 
		{
			get 
			{
				// Bool getters cast without a try block, so a DBNull here surfaces as a plain
				// InvalidCastException. No Is*Null method exists for the bool columns.
				return (bool) DataRecord[m_IsOnComputedOrdinal];
			}
		}

		public bool NoRecompute 
		{
			get 
			{
				return (bool) DataRecord[m_NoRecomputeOrdinal];
			}
		}

		public bool Clustered 
		{
			get 
			{
				return (bool) DataRecord[m_ClusteredOrdinal];
			}
		}

		public bool PrimaryKey 
		{
			get 
			{
				return (bool) DataRecord[m_PrimaryKeyOrdinal];
			}
		}

		public bool UniqueIndex 
		{
			get 
			{
				return (bool) DataRecord[m_UniqueIndexOrdinal];
			}
		}

		public bool UniqueConstraint 
		{
			get 
			{
				return (bool) DataRecord[m_UniqueConstraintOrdinal];
			}
		}

		public bool Pad 
		{
			get 
			{
				return (bool) DataRecord[m_PadOrdinal];
			}
		}

		public bool Ignoredup 
		{
			get 
			{
				return (bool) DataRecord[m_IgnoredupOrdinal];
			}
		}

		/// <summary>
		/// Order is read as a bool flag, while ColumnOrder below is an int.
		/// </summary>
		public bool Order 
		{
			get 
			{
				return (bool) DataRecord[m_OrderOrdinal];
			}
		}

		public int ColumnOrder 
		{
			get 
			{
				try
				{
					return (int) DataRecord[m_ColumnOrderOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string FileGroup 
		{
			get 
			{
				try
				{
					return (string) DataRecord[m_FileGroupOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string SQLScript 
		{
			get 
			{
				try
				{
					return (string) DataRecord[m_SQLScriptOrdinal];
				}
				catch (InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		#endregion

		#region String Names Typed Accessor Methods
	
		/// <summary>
		/// Selects all rows
		/// </summary>
		/// <returns>False if Select resulted in no records returned</returns>
		public bool SelectAll()
		{
			// Each call makes a new factory and replaces CommandSelect, so only the command from
			// the latest Select is used by the reader.
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			base.CommandSelect = factory.CreateCommand(base.Connection, CommandType.StoredProcedure);
			base.CommandSelect.CommandText = "gp_gp_schemaIndexes_SelectAll_SelectAll";
			// Returns OpenReader's result, which the summary says is false when no rows come back.
			return base.OpenReader();
		} 
	
		/// <summary>
		/// Selects records by the Query object
		/// </summary>
		/// <param name="queryDefinition">A Query object that defines the query to run</param>
		/// <returns>False if Select resulted in no records returned</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
			// queryDefinition is not checked for null here; a null Query fails when its TableName
			// is read.
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			base.CommandSelect = factory.CreateCommand(base.Connection, CommandType.Text);
			// An empty TableName defaults to the view viewgp_schemaIndexes_SelectAll, and the
			// default is written into the caller's Query object.
			if (queryDefinition.TableName.Length == 0) {queryDefinition.TableName = "viewgp_schemaIndexes_SelectAll";}
			queryDefinition.BuildCommand(base.CommandSelect);
			return base.OpenReader();
		}
	
		/// <summary>
		/// select by ObjectType, ObjectOwner, ObjectName, Name, ColumnName
		/// </summary>
		/// <returns>False if Select resulted in no records returned</returns>
		public bool SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName(string ObjectType, string ObjectOwner, string ObjectName, string Name, string ColumnName)
		{
			// A five-part key selects the rows: object type, owner and name, index name and column
			// name.
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

			base.CommandSelect = factory.CreateCommand(base.Connection, CommandType.StoredProcedure);
			base.CommandSelect.CommandText = "gp_gp_schemaIndexes_SelectAll_SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName";
			// Each value goes in as VarWChar, size 255, in the same order as the procedure's
			// parameters.
			base.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ObjectType", System.Data.OleDb.OleDbType.VarWChar, 255, ObjectType));
			base.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ObjectOwner", System.Data.OleDb.OleDbType.VarWChar, 255, ObjectOwner));
			base.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ObjectName", System.Data.OleDb.OleDbType.VarWChar, 255, ObjectName));
			base.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@Name", System.Data.OleDb.OleDbType.VarWChar, 255, Name));
			base.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ColumnName", System.Data.OleDb.OleDbType.VarWChar, 255, ColumnName));

			// The reader is opened on the reader's own connection. SetColumnOrdinals must match
			// this procedure's columns too.
			return base.OpenReader();
		} 
	
		#endregion

		#region Typed Accessor Helper Methods
	
		public bool IsObjectTypeNull() 
		{
			// True when the current record holds DBNull in this column; the ObjectType getter
			// would throw in that case.
			return DataRecord.IsDBNull(m_ObjectTypeOrdinal);
		}
		public bool IsObjectOwnerNull() 
		{
			return DataRecord.IsDBNull(m_ObjectOwnerOrdinal);
		}
		public bool IsObjectNameNull() 
		{
			return DataRecord.IsDBNull(m_ObjectNameOrdinal);
		}
		public bool IsNameNull() 
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		public bool IsColumnNameNull() 
		{
			return DataRecord.IsDBNull(m_ColumnNameOrdinal);
		}
		public bool IsSizeNull() 
		{
			// Covers the int column Size, whose getter throws on DBNull.
			return DataRecord.IsDBNull(m_SizeOrdinal);
		}
		public bool IsFillFactorNull() 
		{
			return DataRecord.IsDBNull(m_FillFactorOrdinal);
		}
		public bool IsColumnOrderNull() 
		{
			// Covers ColumnOrder, the only int among the later columns.
			return DataRecord.IsDBNull(m_ColumnOrderOrdinal);
		}
		public bool IsFileGroupNull() 
		{
			return DataRecord.IsDBNull(m_FileGroupOrdinal);
		}
		public bool IsSQLScriptNull() 
		{
			// Check this before reading SQLScript, whose getter throws on DBNull.
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}

		#endregion				
	}
	#endregion
}
