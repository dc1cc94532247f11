/*
 * Reads data-type option rows (DataTypeID, Name, DataLength and a Changeable flag) through one
 * connection created at construction. Each Select method builds a fresh CommandSelect on that
 * connection and returns OpenReader's result. SetColumnOrdinals caches the four column positions
 * that the getters and null checks use. Name and DataLength rethrow a DBNull cast failure as
 * StrongTypingException, while DataTypeID and Changeable let InvalidCastException through.
 */
using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	#region class viewtblOptionsDataTypeDataReaderBase

	public class viewtblOptionsDataTypeDataReaderBase : StronglyTypedDataReader
	{
		#region Public Properties

		/// <summary>
		/// This getter has no try/catch and no null check, so a DBNull here raises
		/// InvalidCastException directly. It reads the same column that SelectByDataTypeID filters
		/// on.
		/// </summary>
		public int DataTypeID
		{
			get
			{
				return (int) DataRecord[m_DataTypeIDOrdinal];
			}
		}

		public string Name
		{
			get
			{
				try
				{
					return (string) DataRecord[m_NameOrdinal];
				}
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Unboxed as short, so the column must arrive as an Int16. A boxed Int32 also fails and is
		/// reported with the DBNull message.
		/// </summary>
		public short DataLength
		{
			get
			{
				try
				{
					return (short) DataRecord[m_DataLengthOrdinal];
				}
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public bool Changeable
		{
			get
			{
				return (bool) DataRecord[m_ChangeableOrdinal];
			}
		}



		#endregion

		#region Constructors
		public viewtblOptionsDataTypeDataReaderBase()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();
		}

		#endregion

		#region Protected Methods

		/// <summary>
		/// All four names must be in the result set, or GetOrdinal throws.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_DataTypeIDOrdinal = DataReader.GetOrdinal("DataTypeID");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_DataLengthOrdinal = DataReader.GetOrdinal("DataLength");
			m_ChangeableOrdinal = DataReader.GetOrdinal("Changeable");
		}
		#endregion

		#region Public Methods
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewtblOptionsDataType_SelectAll";


			return OpenReader();
		}
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);
			
			// An empty TableName becomes the view name on the caller's own Query object. A null
			// TableName throws, because its Length is read.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewviewtblOptionsDataType";
			}
			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}
		/// <summary>
		/// Sends the id as an OleDbType.Integer parameter without a size and returns OpenReader's
		/// result.
		/// </summary>
		public bool SelectByDataTypeID(int DataTypeID)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewtblOptionsDataType_SelectByDataTypeID";


			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@DataTypeID", OleDbType.Integer, DataTypeID));

			return OpenReader();
		}


		/// <summary>
		/// Only Name and DataLength have null checks; the other two columns are read without one.
		/// </summary>
		public bool IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		public bool IsDataLengthNull()
		{
			return DataRecord.IsDBNull(m_DataLengthOrdinal);
		}
		#endregion

		#region Protected Declarations

		protected int m_DataTypeIDOrdinal;
		protected int m_NameOrdinal;
		protected int m_DataLengthOrdinal;
		protected int m_ChangeableOrdinal;

		#endregion
	}
	#endregion
}
