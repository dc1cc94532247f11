/*
 * Reads the ID, StandardName and Description rows of option-standard descriptions and exposes the
 * current row's values as typed properties. Any of the three Select methods must run first to set
 * CommandSelect and open the reader through OpenReader. The getters then read DataRecord at the
 * positions stored by SetColumnOrdinals.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;

	public class gp_tblOptionStandardDescriptions_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		protected int m_IDOrdinal;
		protected int m_StandardNameOrdinal;
		protected int m_DescriptionOrdinal;
		
		public gp_tblOptionStandardDescriptions_SelectAllDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();

			this.Connection = factory.CreateConnection();
		}

		public int ID
		{
			get
			{
				// ID is unboxed without a try block, so DBNull raises InvalidCastException
				// directly, and there is no IsIDNull method to test first.
				return (int) this.DataRecord[m_IDOrdinal];
			}
		}

		public string StandardName
		{
			get{
				try
				{
					// A DBNull StandardName fails the string cast, and that failure is rethrown as
					// StrongTypingException with the original as the inner exception.
					return (string) this.DataRecord[m_StandardNameOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		public string Description
		{
			get{
				try
				{
					return (string) this.DataRecord[m_DescriptionOrdinal];
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		protected override void SetColumnOrdinals()
		{
			m_IDOrdinal = DataReader.GetOrdinal("ID");
			m_StandardNameOrdinal = DataReader.GetOrdinal("StandardName");
			m_DescriptionOrdinal = DataReader.GetOrdinal("Description");
		}       

		public bool SelectAll()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			

			CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_tblOptionStandardDescriptions_SelectAll_SelectAll";

			return OpenReader();
		}
        
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			
			
			CommandSelect = factory.CreateCommand(Connection, CommandType.Text);        

			// If the query names no table, the default view is written into the caller's Query,
			// which stays changed after this call.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewgp_tblOptionStandardDescriptions_SelectAll";

			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}
		public bool SelectByID(int ID)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();			

			CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_tblOptionStandardDescriptions_SelectAll_SelectByID";			
			// The single ID parameter is bound as an OleDb Integer before OpenReader runs the
			// procedure.
			CommandSelect.Parameters.Add (factory.CreateCommandParameter("@ID",OleDbType.Integer ,ID));
			return OpenReader();
		}

		public bool IsStandardNameNull()
		{
			return DataRecord.IsDBNull(m_StandardNameOrdinal);
		}		
		public bool IsDescriptionNull()
		{
			return DataRecord.IsDBNull(m_DescriptionOrdinal);
		}
	}
}
