/*
 * Reads key rows from the database, one row at a time, as typed values: owning object, key name
 * and column, referenced table, column and key, order, fill factor, five flags and an ID. The
 * constructor creates a connection through the common factory. Each Select method builds a new
 * CommandSelect on that connection, either as a stored procedure call or as text built from a
 * Query, and then hands over to OpenReader. SetColumnOrdinals maps each column name to its
 * position in the protected ordinal fields. The typed properties and Is...Null methods read the
 * current record at those positions.
 */
using System;
using System.Data;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using System.Data.OleDb;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// This class takes care of the core implementation of data access.
	/// The core implementation is kept apart from the super class "schemaKeysDataReader" so that it can be
	/// easily regenerated if we need to move forward.  If we put the core implementation
	/// in schemaKeysDataReader then it would eventually become a problem when rebuilding 
	/// becaus we'd need to rewrite schemaKeysDataReader which isn't very practical if
	/// all of our customizations were within.
	/// </summary>
	public class schemaKeysDataReaderBase : StronglyTypedDataReader
	{
		#region Member Variables
		/// <summary>
		/// Column positions within the current result set; they are zero until SetColumnOrdinals
		/// assigns them, and are protected so a derived reader can read the same columns.
		/// </summary>
		protected int m_ObjectOwnerOrdinal;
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
		#endregion

		#region Constructor
		/// <summary>
		/// The connection is created once here and reused by every Select call below; only
		/// CommandSelect is replaced from one call to the next.
		/// </summary>
		public schemaKeysDataReaderBase() 
		{
			// Get connection string from web.config/app.config
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// Create a connection 
			base.Connection = dataObjectFactory.CreateConnection();
		}
		#endregion

		#region Public Properties

		/// <summary>
		/// A DBNull value fails the string cast with InvalidCastException, which is rethrown as
		/// StrongTypingException with the original as inner exception; calling IsObjectOwnerNull
		/// first avoids it. The string and int properties down to FillFactor, and ID, follow this
		/// same pattern.
		/// </summary>
		public string ObjectOwner
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_ObjectOwnerOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public string KeyColumn
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_KeyColumnOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public string ReferencedTableOwner
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_ReferencedTableOwnerOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public string ReferencedTableName
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_ReferencedTableNameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public string ReferencedColumn
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_ReferencedColumnOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public string ReferencedKey
		{
			get
			{
				try
				{	
					return (string) DataRecord[m_ReferencedKeyOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		/// <summary>
		/// Unboxing to int needs a boxed Int32, so a column returned as another numeric type (for
		/// example 16-bit or 64-bit) also throws InvalidCastException and surfaces with the same
		/// DBNull message.
		/// </summary>
		public int Order
		{
			get
			{
				try
				{	
					return (int) DataRecord[m_OrderOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		/// <summary>
		/// The five flag properties from here on have no try block and no matching Is...Null
		/// method, so a DBNull value reaches the caller as the plain InvalidCastException from the
		/// bool cast.
		/// </summary>
		public bool Checked
		{
			get
			{
				return (bool) DataRecord[m_CheckedOrdinal];
			}
		}

		public bool Clustered
		{
			get
			{
				return (bool) DataRecord[m_ClusteredOrdinal];
			}
		}

		public bool ExcludeReplication
		{
			get
			{
				return (bool) DataRecord[m_ExcludeReplicationOrdinal];
			}
		}

		public bool IsUpdateCascade
		{
			get
			{
				return (bool) DataRecord[m_IsUpdateCascadeOrdinal];
			}
		}

		public bool IsDeleteCascade
		{
			get
			{
				return (bool) DataRecord[m_IsDeleteCascadeOrdinal];
			}
		}

		/// <summary>
		/// Same pattern as the other int properties; use IsIDNull to test for DBNull before
		/// reading.
		/// </summary>
		public int ID
		{
			get
			{
				try
				{	
					return (int) DataRecord[m_IDOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		#endregion

		#region SetColumnOrdinals method
		/// <summary>
		/// Each column is looked up by name once, so the getters can index by position. If a name
		/// is missing from the result set, the exception from GetOrdinal ends the method, and every
		/// ordinal after that name keeps its old value.
		/// </summary>
		protected override void SetColumnOrdinals()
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
		#endregion

		#region SelectAll method
		/// <summary>
		/// No parameters are sent; assigning CommandSelect discards whatever command a previous
		/// Select call left, so one instance runs one query at a time.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();

			// Get a command 
			base.CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// Set the command text (stored procedure name or SQL statement)
			base.CommandSelect.CommandText = "gp_schemaKeys_SelectAll";

			return base.OpenReader();
		}
		#endregion
		#region SelectByQuery method
		/// <summary>
		/// The SQL text comes from the Query object through BuildCommand rather than from a stored
		/// procedure. A null queryDefinition, or a null TableName, throws NullReferenceException at
		/// the Length check.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();

			base.CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);

			// Need to check if tablename is not empty in case the user has used the constructor 
			// which allows you to set the source 
			if (queryDefinition.TableName.Length == 0) 
			{
				// This assignment changes the caller's Query object as well, so a Query reused
				// later keeps this view name instead of an empty one.
				queryDefinition.TableName = "viewschemaKeys";
			}

			// TableName is settled before this call, so a blank name has already been replaced
			// with the default view when the command is built.
			queryDefinition.BuildCommand(base.CommandSelect);

			return base.OpenReader();
		}
		#endregion


		#region SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder
		/// <summary>
		/// Selects by eight values. ReferencedKey is not among them, although SetColumnOrdinals
		/// still expects it as a column in the result.
		/// </summary>
		public bool SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder(string ObjectOwner, string ObjectName, string Name, string KeyColumn, string ReferencedTableOwner, string ReferencedTableName, string ReferencedColumn, int Order)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();

			// Get a command 
			base.CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			
			// Set the command text (stored procedure name or SQL statement)
			base.CommandSelect.CommandText = "gp_schemaKeys_SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder";
			
			//Add parameters
			base.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ObjectOwner", OleDbType.VarWChar, 255, ObjectOwner));
			// Each string argument is sent as VarWChar with a declared size of 255.
			base.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ObjectName", OleDbType.VarWChar, 255, ObjectName));
			base.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			base.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@KeyColumn", OleDbType.VarWChar, 255, KeyColumn));
			base.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ReferencedTableOwner", OleDbType.VarWChar, 255, ReferencedTableOwner));
			base.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ReferencedTableName", OleDbType.VarWChar, 255, ReferencedTableName));
			base.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ReferencedColumn", OleDbType.VarWChar, 255, ReferencedColumn));
			// Order uses the overload without a size argument, since an Integer parameter has a
			// fixed width.
			base.CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@Order", OleDbType.Integer, Order));

			return base.OpenReader();
		}
		#endregion


		#region Null and Not Null Methods

		/// <summary>
		/// There are eleven Is...Null methods, one for each property that wraps its cast in try and
		/// catch; each tests the same ordinal as its property, so it can be called before reading
		/// that property to avoid the StrongTypingException.
		/// </summary>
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

		public bool IsKeyColumnNull()
		{
			return DataRecord.IsDBNull(m_KeyColumnOrdinal);
		}

		public bool IsReferencedTableOwnerNull()
		{
			return DataRecord.IsDBNull(m_ReferencedTableOwnerOrdinal);
		}

		public bool IsReferencedTableNameNull()
		{
			return DataRecord.IsDBNull(m_ReferencedTableNameOrdinal);
		}

		public bool IsReferencedColumnNull()
		{
			return DataRecord.IsDBNull(m_ReferencedColumnOrdinal);
		}

		public bool IsReferencedKeyNull()
		{
			return DataRecord.IsDBNull(m_ReferencedKeyOrdinal);
		}

		public bool IsOrderNull()
		{
			return DataRecord.IsDBNull(m_OrderOrdinal);
		}

		public bool IsFillFactorNull()
		{
			return DataRecord.IsDBNull(m_FillFactorOrdinal);
		}

		public bool IsIDNull()
		{
			return DataRecord.IsDBNull(m_IDOrdinal);
		}
		#endregion
	}
}
