/*
 * Reads rows that link an exception ID to a rule ID and an object ID, and returns those values as
 * typed properties of the current record. The constructor creates a connection from the common
 * factory. A Select method places a new command in CommandSelect and returns the result of
 * OpenReader. SetColumnOrdinals stores each column's position for the getters and null checks.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using CYVETO.SQLAuditor.RAD.Common;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	public class viewtblRuleExceptDataReaderBase : StronglyTypedDataReader
	{
		//constructor.
		public viewtblRuleExceptDataReaderBase(
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.Connection = factory.CreateConnection();
		}

		//data properties.
		public string ExceptID
		{
			get 
			{
				try
				{
					// A DBNull value fails the string cast, and the InvalidCastException is
					// rethrown as StrongTypingException; IsExceptIDNull can be checked first.
					return ((string)(DataRecord[m_ExceptIDOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		public string RuleID
		{
			get 
			{
				try
				{
					return ((string)(DataRecord[m_RuleIDOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		public int ObjectID
		{
			get 
			{
				try
				{
					// Unboxing to int needs a boxed Int32; DBNull, or any other type, ends up in
					// the catch.
					return ((int)(DataRecord[m_ObjectIDOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Each of the three column names must appear in the result set, since each position is
		/// found by name.
		/// </summary>
		protected override void SetColumnOrdinals
		(
		)
		{
			m_ExceptIDOrdinal = DataReader.GetOrdinal("ExceptID");
			m_RuleIDOrdinal = DataReader.GetOrdinal("RuleID");
			m_ObjectIDOrdinal = DataReader.GetOrdinal("ObjectID");
		}
		public bool SelectAll(
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(this.Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_viewtblRuleExcept_SelectAll";
			return OpenReader();
		}
		
		public bool SelectByQuery(
			Query queryDefinition
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(this.Connection, CommandType.Text);
			if (queryDefinition.TableName.Length == 0)
			{
				// An empty TableName is given the default view name, and the caller's Query keeps
				// it.
				queryDefinition.TableName = "viewviewtblRuleExcept";
			}
			queryDefinition.BuildCommand(this.CommandSelect);
			return OpenReader();
		}
		/// <summary>
		/// ExceptID is sent as VarWChar with size 50, smaller than the 255 the other readers use
		/// for their string keys.
		/// </summary>
		public bool SelectByExceptID(
			string ExceptID
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(this.Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_viewtblRuleExcept_SelectByExceptID";
			this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ExceptID", OleDbType.VarWChar, 50, ExceptID));
			return OpenReader();
		}
		/// <summary>
		/// Each null check reads the current record through the same ordinal that the matching
		/// property uses.
		/// </summary>
		public bool IsExceptIDNull(
		)
		{
			return DataRecord.IsDBNull(m_ExceptIDOrdinal);
		}
		public bool IsRuleIDNull(
		)
		{
			return DataRecord.IsDBNull(m_RuleIDOrdinal);
		}
		public bool IsObjectIDNull(
		)
		{
			return DataRecord.IsDBNull(m_ObjectIDOrdinal);
		}
		
		// data members - bound to database columns
		protected int m_ExceptIDOrdinal;
		/// <summary>
		/// Like m_ExceptIDOrdinal above, this ordinal and the next hold 0 until SetColumnOrdinals
		/// assigns them.
		/// </summary>
		protected int m_RuleIDOrdinal;
		protected int m_ObjectIDOrdinal;
	}

}
