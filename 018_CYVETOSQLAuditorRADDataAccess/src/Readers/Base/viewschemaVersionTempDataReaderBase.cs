/*
 * Gives typed access to two integer columns, id and schema_ver. The constructor creates the shared
 * Connection. Each of the three Select methods places a new command in CommandSelect and calls
 * OpenReader, and SetColumnOrdinals maps both names to positions for the properties.
 */
using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	//Data reader for viewviewschemaVersionTemp.
	public class viewschemaVersionTempDataReaderBase : StronglyTypedDataReader
	{
		// Member variables.
		protected int m_idOrdinal;
		protected int m_schema_verOrdinal;

		// Constructors.
		public viewschemaVersionTempDataReaderBase()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			Connection = objFactory.CreateConnection();
		}

		// Properties.
		public int id
		{
			// A DBNull id fails the int unbox and is rethrown as StrongTypingException. A value of
			// another numeric type fails the same way.
			get { try { return (int) DataRecord[m_idOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		}

		public int schema_ver
		{
			get { try { return (int) DataRecord[m_schema_verOrdinal]; } catch ( InvalidCastException e ) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); } }
		} 

		/// <summary>
		/// Both names must be in the result set, or the lookup throws. Until this runs, both
		/// positions are 0 and both properties read the first column.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_idOrdinal = DataReader.GetOrdinal("id");
			m_schema_verOrdinal = DataReader.GetOrdinal("schema_ver");
		}

		public bool SelectAll()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewschemaVersionTemp_SelectAll";
			return OpenReader();
		}

		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			if ( queryDefinition.TableName.Length == 0 )
				queryDefinition.TableName = "viewviewschemaVersionTemp";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}

		/// <summary>
		/// Runs the stored procedure with both integers as parameters and returns OpenReader's
		/// result.
		/// </summary>
		public bool SelectByidAndschema_ver(int id, int schema_ver)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewschemaVersionTemp_SelectByidAndschema_ver";
			// No size is passed for the integer parameters, unlike the text parameters elsewhere.
			// Their order must follow the procedure's parameters.
			CommandSelect.Parameters.Add(objFactory.CreateCommandParameter("@id", OleDbType.Integer, id));
			CommandSelect.Parameters.Add(objFactory.CreateCommandParameter("@schema_ver", OleDbType.Integer, schema_ver));
			return OpenReader();
		}

		public bool IsidNull()
		{
			// Checks the current row only, so call it after a read and before using id.
			return DataRecord.IsDBNull(m_idOrdinal);
		}

		public bool Isschema_verNull()
		{
			return DataRecord.IsDBNull(m_schema_verOrdinal);
		}
	}
}
