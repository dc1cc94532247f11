/*
 * Reads rows of stored-procedure parameter data through a strongly typed reader. The constructor
 * creates the connection. A Select method then builds CommandSelect on that connection and calls
 * OpenReader. SetColumnOrdinals looks up each column's position by name, and the typed properties
 * cast the current record's values at those positions. Callers test a nullable column with its
 * Is...Null method before reading it, because the typed getters turn a DBNull into
 * StrongTypingException instead of returning a default.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using System.Data.Sql;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class gp_schemaStoredProceduresParameters_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// These hold column positions that SetColumnOrdinals fills from the column names, and
		/// every getter and Is...Null method indexes DataRecord with one of them.
		/// </summary>
		protected int m_IDOrdinal;
		protected int m_OrderOrdinal;
		protected int m_ParameterNameOrdinal;
		protected int m_ParameterTypeOrdinal;
		protected int m_ParameterLengthOrdinal;
		protected int m_OutputParameterOrdinal;
		

		public gp_schemaStoredProceduresParameters_SelectAllDataReaderBase() : base()
		{
			
			// Only the connection is created here, and each Select method builds its own command
			// on it.
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			Connection = objFactory.CreateConnection();
		}


		public int ID
		{
			get
			{
				// Casting DBNull.Value to int throws InvalidCastException, which is rewrapped as
				// StrongTypingException, so check IsIDNull first when the column can be empty.
				try { return (int) DataRecord[m_IDOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public int Order
		{
			get
			{
				try { return (int) DataRecord[m_OrderOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public string ParameterName
		{
			get
			{
				try { return (string) DataRecord[m_ParameterNameOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public string ParameterType
		{
			get
			{
				try { return (string) DataRecord[m_ParameterTypeOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public int ParameterLength
		{
			get
			{
				try { return (int) DataRecord[m_ParameterLengthOrdinal]; }
				catch (InvalidCastException ex) { throw new StrongTypingException("Cannot get value because it is DBNull.", ex); }
			}
		}

		public bool OutputParameter
		{
			get
			{
				// This getter has no DBNull wrapping and no matching Is...Null method, so a DBNull
				// value surfaces as the raw InvalidCastException.
				return (bool) DataRecord[m_OutputParameterOrdinal];
			}
		}

		
		protected override void SetColumnOrdinals()
		{
			// Lookup is by name, so the procedure or view may return these columns in any order,
			// but every name must be present.
			m_IDOrdinal = DataReader.GetOrdinal("ID");
			m_OrderOrdinal = DataReader.GetOrdinal("Order");
			m_ParameterNameOrdinal = DataReader.GetOrdinal("ParameterName");
			m_ParameterTypeOrdinal = DataReader.GetOrdinal("ParameterType");
			m_ParameterLengthOrdinal = DataReader.GetOrdinal("ParameterLength");
			m_OutputParameterOrdinal = DataReader.GetOrdinal("OutputParameter");
		}
		
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			// Each Select call replaces CommandSelect with a new command on the shared Connection.
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaStoredProceduresParameters_SelectAll_SelectAll";

			return OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// Only an empty TableName is replaced with the default view and a non-empty name is
			// kept, while a null TableName throws when Length is read.
			if (queryDefinition.TableName.Length == 0) {
				queryDefinition.TableName = "viewgp_schemaStoredProceduresParameters_SelectAll";
			}
			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}

		public bool SelectByIDAndParameterName(int ID, string ParameterName)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaStoredProceduresParameters_SelectAll_SelectByIDAndParameterName";
			CommandSelect.Parameters.Add(objFactory.CreateCommandParameter("@ID", OleDbType.Integer, ID));
			// Both names must match the procedure's @ID and @ParameterName, with ID sent as
			// Integer and the name as VarWChar sized 255.
			CommandSelect.Parameters.Add(objFactory.CreateCommandParameter("@ParameterName", OleDbType.VarWChar, 255, ParameterName));

			return OpenReader();
		}

		
		public bool IsIDNull()
		{
			return DataRecord.IsDBNull(m_IDOrdinal);
		}

		public bool IsOrderNull()
		{
			return DataRecord.IsDBNull(m_OrderOrdinal);
		}

		public bool IsParameterNameNull()
		{
			return DataRecord.IsDBNull(m_ParameterNameOrdinal);
		}

		public bool IsParameterTypeNull()
		{
			return DataRecord.IsDBNull(m_ParameterTypeOrdinal);
		}

		public bool IsParameterLengthNull()
		{
			return DataRecord.IsDBNull(m_ParameterLengthOrdinal);
		}
	}
}
