/*
 * Reads rows about keys and the tables and columns they reference, and returns each column of the
 * current record as a typed value. The constructor creates a connection through the common
 * factory. Each Select method builds a new command on that connection, stores it in CommandSelect
 * and returns the result of OpenReader. SetColumnOrdinals finds each column's position by name and
 * stores it. The typed properties and the Is...Null checks then index DataRecord with those stored
 * positions, so they depend on those positions having been set first.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using CYVETO.SQLAuditor.RAD.Common;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	public class viewschemaKeysDataReaderBase : StronglyTypedDataReader
	{
		//constructor.
		public viewschemaKeysDataReaderBase(
		)
		{
			// The connection is created once here and kept in Connection, and every Select method
			// below builds its command on it; the factory itself is created again in each method
			// that needs one.
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.Connection = factory.CreateConnection();
		}

		//data properties.
		public string ObjectOwner
		{
			// A DBNull value fails the string cast with InvalidCastException, which is rethrown as
			// StrongTypingException with the original as its inner exception; IsObjectOwnerNull
			// can be checked first to avoid it.
			get 
			{
				try
				{
					return ((string)(DataRecord[m_ObjectOwnerOrdinal]));
				}
				catch(InvalidCastException e)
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
					return ((string)(DataRecord[m_ObjectNameOrdinal]));
				}
				catch(InvalidCastException e)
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
					return ((string)(DataRecord[m_NameOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		public string KeyColumn
		{
			get 
			{
				try
				{
					return ((string)(DataRecord[m_KeyColumnOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		public string ReferencedTableOwner
		{
			get 
			{
				try
				{
					return ((string)(DataRecord[m_ReferencedTableOwnerOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		public string ReferencedTableName
		{
			get 
			{
				try
				{
					return ((string)(DataRecord[m_ReferencedTableNameOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		public string ReferencedColumn
		{
			get 
			{
				try
				{
					return ((string)(DataRecord[m_ReferencedColumnOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		public string ReferencedKey
		{
			get 
			{
				try
				{
					return ((string)(DataRecord[m_ReferencedKeyOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		public int Order
		{
			get 
			{
				try
				{
					// Unboxing to int succeeds only when the column holds a boxed Int32, so
					// DBNull, or a value of another numeric type, ends up in the catch below.
					return ((int)(DataRecord[m_OrderOrdinal]));
				}
				catch(InvalidCastException e)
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
					return ((int)(DataRecord[m_FillFactorOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		/// <summary>
		/// The bool getters have no catch, so a DBNull value here surfaces as the plain
		/// InvalidCastException from the cast, and there is no IsCheckedNull to test beforehand.
		/// </summary>
		public bool Checked
		{
			get 
			{
				return ((bool)(DataRecord[m_CheckedOrdinal]));
			}
		}
		public bool Clustered
		{
			get 
			{
				return ((bool)(DataRecord[m_ClusteredOrdinal]));
			}
		}
		public bool ExcludeReplication
		{
			get 
			{
				return ((bool)(DataRecord[m_ExcludeReplicationOrdinal]));
			}
		}
		public bool IsUpdateCascade
		{
			get 
			{
				return ((bool)(DataRecord[m_IsUpdateCascadeOrdinal]));
			}
		}
		public bool IsDeleteCascade
		{
			get 
			{
				return ((bool)(DataRecord[m_IsDeleteCascadeOrdinal]));
			}
		}
		public int ID
		{
			get 
			{
				try
				{
					return ((int)(DataRecord[m_IDOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Looks up each of the sixteen columns by name and stores its index in the matching
		/// m_...Ordinal field, so later reads index by number and the column order of the result
		/// set can vary; a name missing from the result set makes GetOrdinal fail.
		/// </summary>
		protected override void SetColumnOrdinals
		(
		)
		{
			m_ObjectOwnerOrdinal = DataReader.GetOrdinal("ObjectOwner");
			m_ObjectNameOrdinal = DataReader.GetOrdinal("ObjectName");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_KeyColumnOrdinal = DataReader.GetOrdinal("KeyColumn");
			m_ReferencedTableOwnerOrdinal = DataReader.GetOrdinal("ReferencedTableOwner");
			m_ReferencedTableNameOrdinal = DataReader.GetOrdinal("ReferencedTableName");
			m_ReferencedColumnOrdinal = DataReader.GetOrdinal("ReferencedColumn");
			m_ReferencedKeyOrdinal = DataReader.GetOrdinal("ReferencedKey");
			m_OrderOrdinal = DataReader.GetOrdinal("Order");
			m_FillFactorOrdinal = DataReader.GetOrdinal("FillFactor");
			m_CheckedOrdinal = DataReader.GetOrdinal("Checked");
			m_ClusteredOrdinal = DataReader.GetOrdinal("Clustered");
			m_ExcludeReplicationOrdinal = DataReader.GetOrdinal("ExcludeReplication");
			m_IsUpdateCascadeOrdinal = DataReader.GetOrdinal("IsUpdateCascade");
			m_IsDeleteCascadeOrdinal = DataReader.GetOrdinal("IsDeleteCascade");
			m_IDOrdinal = DataReader.GetOrdinal("ID");
		}
		/// <summary>
		/// Calls the stored procedure with no parameters; the bool returned is whatever OpenReader
		/// reports.
		/// </summary>
		public bool SelectAll(
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			// Assigning CommandSelect replaces any command left by an earlier Select call on this
			// reader.
			this.CommandSelect = factory.CreateCommand(this.Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_viewschemaKeys_SelectAll";
			return OpenReader();
		}
		
		/// <summary>
		/// Runs SQL that the Query object builds, rather than a stored procedure, which is why the
		/// command type is Text.
		/// </summary>
		public bool SelectByQuery(
			Query queryDefinition
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(this.Connection, CommandType.Text);
			// An empty TableName is filled in with the default view name, and this also changes
			// the caller's Query object. A null queryDefinition, or a null TableName, throws
			// NullReferenceException at this line.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewviewschemaKeys";
			}
			// The query definition fills in CommandSelect before OpenReader runs it.
			queryDefinition.BuildCommand(this.CommandSelect);
			return OpenReader();
		}
		/// <summary>
		/// Filters on eight of the sixteen columns: seven strings sent as VarWChar with size 255,
		/// and Order sent as Integer.
		/// </summary>
		public bool SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder(
			string ObjectOwner,
			string ObjectName,
			string Name,
			string KeyColumn,
			string ReferencedTableOwner,
			string ReferencedTableName,
			string ReferencedColumn,
			int Order
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(this.Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_viewschemaKeys_SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder";
			this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ObjectOwner", OleDbType.VarWChar, 255, ObjectOwner));
			this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ObjectName", OleDbType.VarWChar, 255, ObjectName));
			this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@KeyColumn", OleDbType.VarWChar, 255, KeyColumn));
			this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ReferencedTableOwner", OleDbType.VarWChar, 255, ReferencedTableOwner));
			this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ReferencedTableName", OleDbType.VarWChar, 255, ReferencedTableName));
			this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ReferencedColumn", OleDbType.VarWChar, 255, ReferencedColumn));
			// No length is given for the integer parameter, unlike the 255 given for each string
			// parameter.
			this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@Order", OleDbType.Integer, Order));
			return OpenReader();
		}
		/// <summary>
		/// Null checks exist for the eleven string and int columns only, and each one reads the
		/// current record through the same stored ordinal as its property; the five bool columns
		/// have none.
		/// </summary>
		public bool IsObjectOwnerNull(
		)
		{
			return DataRecord.IsDBNull(m_ObjectOwnerOrdinal);
		}
		public bool IsObjectNameNull(
		)
		{
			return DataRecord.IsDBNull(m_ObjectNameOrdinal);
		}
		public bool IsNameNull(
		)
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		public bool IsKeyColumnNull(
		)
		{
			return DataRecord.IsDBNull(m_KeyColumnOrdinal);
		}
		public bool IsReferencedTableOwnerNull(
		)
		{
			return DataRecord.IsDBNull(m_ReferencedTableOwnerOrdinal);
		}
		public bool IsReferencedTableNameNull(
		)
		{
			return DataRecord.IsDBNull(m_ReferencedTableNameOrdinal);
		}
		public bool IsReferencedColumnNull(
		)
		{
			return DataRecord.IsDBNull(m_ReferencedColumnOrdinal);
		}
		public bool IsReferencedKeyNull(
		)
		{
			return DataRecord.IsDBNull(m_ReferencedKeyOrdinal);
		}
		public bool IsOrderNull(
		)
		{
			return DataRecord.IsDBNull(m_OrderOrdinal);
		}
		public bool IsFillFactorNull(
		)
		{
			return DataRecord.IsDBNull(m_FillFactorOrdinal);
		}
		public bool IsIDNull(
		)
		{
			return DataRecord.IsDBNull(m_IDOrdinal);
		}
		
		// data members - bound to database columns
		protected int m_ObjectOwnerOrdinal;
		/// <summary>
		/// Together with m_ObjectOwnerOrdinal above, each of these ordinal fields starts at 0 until
		/// SetColumnOrdinals assigns it, so a property read before then would index column 0,
		/// whatever that column holds.
		/// </summary>
		protected int m_ObjectNameOrdinal;
		protected int m_NameOrdinal;
		protected int m_KeyColumnOrdinal;
		protected int m_ReferencedTableOwnerOrdinal;
		protected int m_ReferencedTableNameOrdinal;
		protected int m_ReferencedColumnOrdinal;
		protected int m_ReferencedKeyOrdinal;
		protected int m_OrderOrdinal;
		protected int m_FillFactorOrdinal;
		protected int m_CheckedOrdinal;
		protected int m_ClusteredOrdinal;
		protected int m_ExcludeReplicationOrdinal;
		protected int m_IsUpdateCascadeOrdinal;
		protected int m_IsDeleteCascadeOrdinal;
		protected int m_IDOrdinal;
	}

}
