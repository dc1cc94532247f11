/*
 * Reads id and schema_ver, both integers, from the database in the same way as the other readers
 * here. The constructor creates a connection from the common factory. A Select method puts a new
 * command in CommandSelect and returns the result of OpenReader. SetColumnOrdinals stores each
 * column's position for the typed getters.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using CYVETO.SQLAuditor.RAD.Common;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	public class viewschemaVersionDataReaderBase : StronglyTypedDataReader
	{
		//constructor.
		public viewschemaVersionDataReaderBase(
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.Connection = factory.CreateConnection();
		}

		//data properties.
		public int id
		{
			get 
			{
				try
				{
					// The unboxing cast succeeds only for a boxed Int32; a DBNull value becomes
					// StrongTypingException, so IsidNull can be checked first.
					return ((int)(DataRecord[m_idOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		public int schema_ver
		{
			get 
			{
				try
				{
					return ((int)(DataRecord[m_schema_verOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Both positions are found by column name, so the order of columns in the result does not
		/// matter, but both names must be present.
		/// </summary>
		protected override void SetColumnOrdinals
		(
		)
		{
			m_idOrdinal = DataReader.GetOrdinal("id");
			m_schema_verOrdinal = DataReader.GetOrdinal("schema_ver");
		}
		public bool SelectAll(
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(this.Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_viewschemaVersion_SelectAll";
			return OpenReader();
		}
		
		public bool SelectByQuery(
			Query queryDefinition
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(this.Connection, CommandType.Text);
			// An empty TableName falls back to the default view name, and the caller's Query keeps
			// that name afterwards.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewviewschemaVersion";
			}
			queryDefinition.BuildCommand(this.CommandSelect);
			return OpenReader();
		}
		/// <summary>
		/// Both values are sent to the stored procedure as Integer parameters, with no length
		/// given.
		/// </summary>
		public bool SelectByidAndschema_ver(
			int id,
			int schema_ver
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(this.Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_viewschemaVersion_SelectByidAndschema_ver";
			this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@id", OleDbType.Integer, id));
			this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@schema_ver", OleDbType.Integer, schema_ver));
			return OpenReader();
		}
		public bool IsidNull(
		)
		{
			return DataRecord.IsDBNull(m_idOrdinal);
		}
		public bool Isschema_verNull(
		)
		{
			return DataRecord.IsDBNull(m_schema_verOrdinal);
		}
		
		// data members - bound to database columns
		protected int m_idOrdinal;
		/// <summary>
		/// Both ordinals hold 0 until SetColumnOrdinals assigns them.
		/// </summary>
		protected int m_schema_verOrdinal;
	}

}
