/*
 * Reads exception rows holding ExceptID and RuleID strings and an integer ObjectID. Rows can be
 * selected by stored procedure, by ExceptID, or through a caller-built Query. The object keeps one
 * connection from its constructor and builds a new command on it for each Select call, then opens
 * the reader. The properties and Is...Null checks read the current record at positions
 * SetColumnOrdinals finds by name.
 */
#region StyleCop Suppression - generated code
#pragma warning disable 1591
#endregion

using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class gp_tblRuleExcept_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Positions into the current record, shared by the properties and the Is...Null methods.
		/// All three must be set before either is used.
		/// </summary>
		protected int m_ExceptIDOrdinal;
		protected int m_RuleIDOrdinal;
		protected int m_ObjectIDOrdinal;

		public gp_tblRuleExcept_SelectAllDataReaderBase()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = daoFactory.CreateConnection();
		}

		public string ExceptID
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_ExceptIDOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public string RuleID
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_RuleIDOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public int ObjectID
		{
			get
			{    
				try
				{
					// Unboxing needs an Int32 inside the object. A DBNull or a value of any other
					// numeric type throws and is rewrapped below.
					return (int)this.DataRecord[m_ObjectIDOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		protected override void SetColumnOrdinals()
		{
			m_ExceptIDOrdinal = DataReader.GetOrdinal("ExceptID");
			m_RuleIDOrdinal = DataReader.GetOrdinal("RuleID");
			m_ObjectIDOrdinal = DataReader.GetOrdinal("ObjectID");
		}

		public bool SelectAll()
		{
			 DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_tblRuleExcept_SelectAll_SelectAll";
			return this.OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			// Text type, not StoredProcedure, since the command's content comes from
			// queryDefinition.BuildCommand below.
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.Text);
			if(queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewgp_tblRuleExcept_SelectAll";

			queryDefinition.BuildCommand(CommandSelect);
			return this.OpenReader();
		}

		public bool SelectByExceptID(string ExceptID)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_tblRuleExcept_SelectAll_SelectByExceptID";
			// The ID is sent as a 50-character VarWChar named @ExceptID, the one place the value
			// enters the command.
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@ExceptID", System.Data.OleDb.OleDbType.VarWChar, 50, ExceptID));
			return this.OpenReader();
		}

		/// <summary>
		/// Returns true when the current record holds DBNull in ExceptID, the case in which the
		/// ExceptID property would throw.
		/// </summary>
		public bool IsExceptIDNull()
		{
			return this.DataRecord.IsDBNull(m_ExceptIDOrdinal);
		}

		public bool IsRuleIDNull()
		{
			return this.DataRecord.IsDBNull(m_RuleIDOrdinal);
		}

		public bool IsObjectIDNull()
		{
			return this.DataRecord.IsDBNull(m_ObjectIDOrdinal);
		}

	} // End of Class

} // End of Namespace
#pragma warning restore 1591
