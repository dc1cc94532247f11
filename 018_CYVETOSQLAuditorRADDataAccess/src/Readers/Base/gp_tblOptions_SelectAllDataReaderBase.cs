/*
 * Reads option rows, each an OptionID and OptionValue string pair, either by stored procedure or
 * by a caller-built query. The constructor obtains a connection, and a Select method attaches a
 * new command to it and opens the reader. The two properties then read the current record at
 * positions set by SetColumnOrdinals.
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
	public class gp_tblOptions_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		protected int m_OptionIDOrdinal;
		protected int m_OptionValueOrdinal;

		public gp_tblOptions_SelectAllDataReaderBase()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = daoFactory.CreateConnection();
		}

		public string OptionID
		{
			get
			{    
				try
				{
					// A DBNull or non-string value fails this cast, and the InvalidCastException
					// is rethrown as StrongTypingException. Calling IsOptionIDNull first avoids
					// that for DBNull.
					return (string)this.DataRecord[m_OptionIDOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		public string OptionValue
		{
			get
			{    
				try
				{
					return (string)this.DataRecord[m_OptionValueOrdinal];
				}
				catch(InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		protected override void SetColumnOrdinals()
		{
			// Because lookup is by name, a result set lacking either column makes GetOrdinal throw
			// rather than leave a position unset.
			m_OptionIDOrdinal = DataReader.GetOrdinal("OptionID");
			m_OptionValueOrdinal = DataReader.GetOrdinal("OptionValue");
		}

		public bool SelectAll()
		{
			 DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_tblOptions_SelectAll_SelectAll";
			return this.OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.Text);
			// Only an empty TableName is defaulted. A null one would throw at .Length before any
			// command is built.
			if(queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewgp_tblOptions_SelectAll";

			queryDefinition.BuildCommand(CommandSelect);
			return this.OpenReader();
		}

		public bool SelectByOptionID(string OptionID)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = daoFactory.CreateCommand(this.Connection, System.Data.CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_tblOptions_SelectAll_SelectByOptionID";
			// The ID is bound as a VarWChar of size 50 to @OptionID. The procedure decides how
			// many rows match, and OpenReader's bool is passed back unchanged.
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@OptionID", System.Data.OleDb.OleDbType.VarWChar, 50, OptionID));
			return this.OpenReader();
		}

		public bool IsOptionIDNull()
		{
			return this.DataRecord.IsDBNull(m_OptionIDOrdinal);
		}

		public bool IsOptionValueNull()
		{
			return this.DataRecord.IsDBNull(m_OptionValueOrdinal);
		}

	} // End of Class

} // End of Namespace
#pragma warning restore 1591
