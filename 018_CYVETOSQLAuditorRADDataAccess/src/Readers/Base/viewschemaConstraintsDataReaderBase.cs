/*
 * Reads constraint rows with typed access to six columns. Each Select method replaces
 * CommandSelect with a new command on the reader's own connection and returns the result of
 * OpenReader. SetColumnOrdinals caches the column positions by name, and every getter and null
 * check indexes by them. The four text getters turn a DBNull cast failure into
 * StrongTypingException, while the two flags are cast without a catch.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;
	using System.Data.SqlClient;
	using System.Data.OleDb;
	using global::RAD.AppFramework.Data;

	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;
	
	
	
	public class viewschemaConstraintsDataReaderBase : StronglyTypedDataReader 
	{
		/// <summary>
		/// Positions filled by SetColumnOrdinals; they stay 0 until it runs.
		/// </summary>
		protected int m_TableNameOrdinal;
		protected int m_TableOwnerOrdinal;
		protected int m_ConstraintNameOrdinal;
		protected int m_TextOrdinal;
		protected int m_CheckedOrdinal;
		protected int m_ExcludeOrdinal;
		
		
		
		public viewschemaConstraintsDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory dbFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = dbFactory.CreateConnection();
		}
		
		public string TableName
		{
			get
			{
				try
				{
					// A DBNull value fails the string cast and is rethrown as
					// StrongTypingException; check IsTableNameNull first.
					return (string) DataRecord[this.m_TableNameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
	
			}
		}

		public string TableOwner
		{
			get
			{
				try
				{
					return (string) DataRecord[this.m_TableOwnerOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
	
			}
		}

		public string ConstraintName
		{
			get
			{
				try
				{
					return (string) DataRecord[this.m_ConstraintNameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
	
			}
		}

		public string Text
		{
			get
			{
				try
				{
					return (string) DataRecord[this.m_TextOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
	
			}
		}

		public bool Checked
		{
			get
			{
				// Checked and Exclude have no catch and no IsNull check, so a DBNull here throws
				// InvalidCastException directly rather than StrongTypingException.
				return (bool) DataRecord[this.m_CheckedOrdinal];
			}
		}

		public bool Exclude
		{
			get
			{
				return (bool) DataRecord[this.m_ExcludeOrdinal];
			}
		}


		
		protected override void SetColumnOrdinals()
		{
			// Column lookup is by name; the procedure or view must return all six names for this
			// to succeed.
			this.m_TableNameOrdinal = DataReader.GetOrdinal("TableName");
			this.m_TableOwnerOrdinal = DataReader.GetOrdinal("TableOwner");
			this.m_ConstraintNameOrdinal = DataReader.GetOrdinal("ConstraintName");
			this.m_TextOrdinal = DataReader.GetOrdinal("Text");
			this.m_CheckedOrdinal = DataReader.GetOrdinal("Checked");
			this.m_ExcludeOrdinal = DataReader.GetOrdinal("Exclude");
		}

		public bool SelectAll()
		{
	
			DatabaseAccessObjectFactory dbFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = dbFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_viewschemaConstraints_SelectAll";
			return this.OpenReader();
		}
		
		public bool SelectByQuery(Query queryDefinition)
		{
	
			DatabaseAccessObjectFactory dbFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = dbFactory.CreateCommand(Connection, CommandType.Text);
			if (queryDefinition.TableName.Length == 0)
			{
				// An empty TableName defaults to viewviewschemaConstraints and stays set on the
				// caller's Query object.
				queryDefinition.TableName = "viewviewschemaConstraints";
			}
			queryDefinition.BuildCommand(this.CommandSelect);
			return this.OpenReader();
		}

		public bool SelectByTableNameAndTableOwnerAndConstraintName(System.String TableName, System.String TableOwner, System.String ConstraintName)
		{
	
			DatabaseAccessObjectFactory dbFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = dbFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_viewschemaConstraints_SelectByTableNameAndTableOwnerAndConstraintName";
			// All three keys are sent as 255-wide text, in the order TableName, TableOwner,
			// ConstraintName.
			this.CommandSelect.Parameters.Add(dbFactory.CreateCommandParameter("@TableName", OleDbType.VarWChar, 255, TableName));
			this.CommandSelect.Parameters.Add(dbFactory.CreateCommandParameter("@TableOwner", OleDbType.VarWChar, 255, TableOwner));
			this.CommandSelect.Parameters.Add(dbFactory.CreateCommandParameter("@ConstraintName", OleDbType.VarWChar, 255, ConstraintName));

			return this.OpenReader();
		}

		
		public bool IsTableNameNull()
		{
			return  DataRecord.IsDBNull(this.m_TableNameOrdinal);
		}

		public bool IsTableOwnerNull()
		{
			return  DataRecord.IsDBNull(this.m_TableOwnerOrdinal);
		}

		public bool IsConstraintNameNull()
		{
			return  DataRecord.IsDBNull(this.m_ConstraintNameOrdinal);
		}

		public bool IsTextNull()
		{
			return  DataRecord.IsDBNull(this.m_TextOrdinal);
		}
	}
}
