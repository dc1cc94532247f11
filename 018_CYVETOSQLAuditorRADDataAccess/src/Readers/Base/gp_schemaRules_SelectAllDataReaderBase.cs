using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// Typed reader over schema rule rows, giving the name, owner, creation date, rule text and
	/// script for each.
	/// </summary>
	public class gp_schemaRules_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		protected int m_NameOrdinal;
		protected int m_OwnerOrdinal;
		protected int m_CreateDateOrdinal;
		protected int m_TextOrdinal;
		protected int m_SQLScriptOrdinal;

		public gp_schemaRules_SelectAllDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = objFactory.CreateConnection();
		}

		#region Read only properties
		/// <summary>
		///   gets the Name value 
		/// </summary>
		/// <value>The Name value in the Data Reader</value>
		public String Name
		{
			get 
			{ 
				try {return (String)DataRecord[m_NameOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the Owner value 
		/// </summary>
		/// <value>The Owner value in the Data Reader</value>
		public String Owner
		{
			get 
			{ 
				try {return (String)DataRecord[m_OwnerOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the CreateDate value 
		/// </summary>
		/// <value>The CreateDate value in the Data Reader</value>
		public DateTime CreateDate
		{
			get 
			{ 
				// A DBNull CreateDate fails the DateTime unboxing and is rethrown as
				// StrongTypingException. Use IsCreateDateNull to check beforehand.
				try {return (DateTime)DataRecord[m_CreateDateOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the Text value 
		/// </summary>
		/// <value>The Text value in the Data Reader</value>
		public String Text
		{
			get 
			{ 
				try {return (String)DataRecord[m_TextOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the SQLScript value 
		/// </summary>
		/// <value>The SQLScript value in the Data Reader</value>
		public String SQLScript
		{
			get 
			{ 
				try {return (String)DataRecord[m_SQLScriptOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		#endregion

		#region Protected Methods
		/// <summary>
		/// Every name here must be present in the opened result, or opening the reader fails.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
			m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
			m_TextOrdinal = DataReader.GetOrdinal("Text");
			m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
		}
		#endregion

		#region Custom Reader Methods
		/// <summary>
		/// This method will select all the records using the select all stored procedure and return a datareader with all the results.
		/// </summary>
		/// <returns>WhetherRecordFound</returns>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// The name is a fixed stored procedure with a doubled gp_ prefix.
			CommandSelect.CommandText = "gp_gp_schemaRules_SelectAll_SelectAll";
			return OpenReader();
		}

		/// <summary>
		/// Starts building a dynamic query
		/// </summary>
		/// <returns>WhetherRecordFound</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			//Sets the table name if it isn't specified in the query
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewgp_schemaRules_SelectAll";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		/// <summary>
		/// This method will select records using the SelectByNameAndOwner stored procedure
		/// </summary>
		/// <returns>WhetherRecordFound</returns>
		public bool SelectByNameAndOwner(String Name, String Owner)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaRules_SelectAll_SelectByNameAndOwner";
			// The parameter order is Name then Owner, which is the reverse of SelectByOwnerAndName
			// in the data type reader.
			CommandSelect.Parameters.Add(objFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			CommandSelect.Parameters.Add(objFactory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255, Owner));
			return OpenReader();
		}
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		public bool IsOwnerNull()
		{
			return DataRecord.IsDBNull(m_OwnerOrdinal);
		}
		public bool IsCreateDateNull()
		{
			return DataRecord.IsDBNull(m_CreateDateOrdinal);
		}
		public bool IsTextNull()
		{
			return DataRecord.IsDBNull(m_TextOrdinal);
		}
		public bool IsSQLScriptNull()
		{
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}
		
		#endregion
	}
}
