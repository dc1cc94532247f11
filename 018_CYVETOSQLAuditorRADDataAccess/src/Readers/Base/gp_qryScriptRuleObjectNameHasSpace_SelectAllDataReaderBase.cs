/*
 * Reads rows of three text columns, ObjectType, Name and Summary, through a typed wrapper over
 * StronglyTypedDataReader. The constructor takes a connection from the shared factory. SelectAll
 * or SelectByQuery then sets CommandSelect on that connection and opens the reader. The properties
 * read the current record at the column positions that SetColumnOrdinals looks up. Each property
 * turns a failed string cast into StrongTypingException, so callers test the matching Is...Null
 * method first when a column may hold DBNull.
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
	public class gp_qryScriptRuleObjectNameHasSpace_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Column positions filled by SetColumnOrdinals. Until then each is 0, so every property
		/// would read the first column.
		/// </summary>
		protected int m_ObjectTypeOrdinal;
		protected int m_NameOrdinal;
		protected int m_SummaryOrdinal;

		public gp_qryScriptRuleObjectNameHasSpace_SelectAllDataReaderBase()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = daoFactory.CreateConnection();
		}

		public string ObjectType
		{
			get
			{    
				try
				{
					// Casting DBNull.Value to string throws InvalidCastException, which the catch
					// below rethrows with the original kept as the inner exception.
					return (string)this.DataRecord[m_ObjectTypeOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public string Name
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_NameOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public string Summary
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_SummaryOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		protected override void SetColumnOrdinals()
		{
			m_ObjectTypeOrdinal = DataReader.GetOrdinal("ObjectType");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
		}

		public bool SelectAll()
		{
			 DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_qryScriptRuleObjectNameHasSpace_SelectAll_SelectAll";
			return this.OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.Text);
			// An empty TableName is replaced on the caller's own Query object, so the default view
			// name stays set on it after this call.
			if(queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewgp_qryScriptRuleObjectNameHasSpace_SelectAll";

			queryDefinition.BuildCommand(CommandSelect);
			return this.OpenReader();
		}

		public bool IsObjectTypeNull()
		{
			return this.DataRecord.IsDBNull(m_ObjectTypeOrdinal);
		}

		public bool IsNameNull()
		{
			return this.DataRecord.IsDBNull(m_NameOrdinal);
		}

		public bool IsSummaryNull()
		{
			return this.DataRecord.IsDBNull(m_SummaryOrdinal);
		}

	} // End of Class

} // End of Namespace
#pragma warning restore 1591
