/*
 * Reads stored-procedure parameter rows (ID, order, name, type, length and an output flag) through
 * one connection made in the constructor. Each Select method builds a new CommandSelect on that
 * connection and returns what OpenReader reports. SetColumnOrdinals caches the six column
 * positions that the typed getters and IsXxxNull checks index with. The string and int getters
 * turn the InvalidCastException raised by a DBNull into StrongTypingException, so callers check
 * IsXxxNull first.
 */
using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	#region class schemaStoredProceduresParametersDataReaderBase

	public class schemaStoredProceduresParametersDataReaderBase : StronglyTypedDataReader
	{
		#region Public Properties

		public int ID
		{
			get
			{
				try
				{
					// The unbox needs an exact Int32. Any other boxed type, DBNull included, lands
					// in the catch and is reported as DBNull.
					return (int) DataRecord[m_IDOrdinal];
				}
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public int Order
		{
			get
			{
				try
				{
					return (int) DataRecord[m_OrderOrdinal];
				}
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string ParameterName
		{
			get
			{
				try
				{
					return (string) DataRecord[m_ParameterNameOrdinal];
				}
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public string ParameterType
		{
			get
			{
				try
				{
					return (string) DataRecord[m_ParameterTypeOrdinal];
				}
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		public int ParameterLength
		{
			get
			{
				try
				{
					return (int) DataRecord[m_ParameterLengthOrdinal];
				}
				catch (System.InvalidCastException e) 
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// This getter has no try/catch and there is no IsOutputParameterNull, so a DBNull here
		/// raises InvalidCastException directly.
		/// </summary>
		public bool OutputParameter
		{
			get
			{
				return (bool) DataRecord[m_OutputParameterOrdinal];
			}
		}



		#endregion

		#region Constructors
		public schemaStoredProceduresParametersDataReaderBase()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();
		}

		#endregion

		#region Protected Methods

		/// <summary>
		/// All six names must appear in the result set, or GetOrdinal throws before any row can be
		/// read.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_IDOrdinal = DataReader.GetOrdinal("ID");
			m_OrderOrdinal = DataReader.GetOrdinal("Order");
			m_ParameterNameOrdinal = DataReader.GetOrdinal("ParameterName");
			m_ParameterTypeOrdinal = DataReader.GetOrdinal("ParameterType");
			m_ParameterLengthOrdinal = DataReader.GetOrdinal("ParameterLength");
			m_OutputParameterOrdinal = DataReader.GetOrdinal("OutputParameter");
		}
		#endregion

		#region Public Methods
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaStoredProceduresParameters_SelectAll";


			return OpenReader();
		}
		/// <summary>
		/// Runs caller-built SQL as CommandType.Text instead of a stored procedure. TableName must
		/// be non-null, because its Length is read.
		/// </summary>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);
			
			// The fallback view name is written into the caller's Query, which keeps it after the
			// call.
			if(queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewschemaStoredProceduresParameters";
			}
			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}
		/// <summary>
		/// ID and ParameterName are both sent to the stored procedure. ID goes as OleDbType.Integer
		/// with no size, and ParameterName as VarWChar sized 255.
		/// </summary>
		public bool SelectByIDAndParameterName(int ID, string ParameterName)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaStoredProceduresParameters_SelectByIDAndParameterName";


			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ID", OleDbType.Integer, ID));
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ParameterName", OleDbType.VarWChar, 255, ParameterName));

			return OpenReader();
		}


		/// <summary>
		/// There are five null checks, one for each column except OutputParameter.
		/// </summary>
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
		#endregion

		#region Protected Declarations

		/// <summary>
		/// Zero until SetColumnOrdinals runs; protected so subclasses can reuse them.
		/// </summary>
		protected int m_IDOrdinal;
		protected int m_OrderOrdinal;
		protected int m_ParameterNameOrdinal;
		protected int m_ParameterTypeOrdinal;
		protected int m_ParameterLengthOrdinal;
		protected int m_OutputParameterOrdinal;

		#endregion
	}
	#endregion
}
