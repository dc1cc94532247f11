/*
 * Reads rows describing user-defined functions (id, name, owner, creation date, flags, type and
 * script text) and exposes the current row as typed properties. A Select method builds
 * CommandSelect on the connection made in the constructor and opens it with OpenReader.
 * SetColumnOrdinals then maps column names to positions, which the getters and null checks use on
 * the current DataRecord.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;

	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;

	public class viewschemaUserDefinedFunctionsDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Column positions, all 0 until SetColumnOrdinals assigns them.
		/// </summary>
		protected int 	m_IDOrdinal				;
		protected int	m_NameOrdinal			;
		protected int	m_OwnerOrdinal			;
		protected int 	m_CreateDateOrdinal		;
		protected int	m_EncryptedOrdinal		;
		protected int	m_IsDeterministicOrdinal;
		protected int	m_IsSchemaBoundOrdinal	;
		protected int	m_TypeOrdinal			;
		protected int	m_SQLScriptOrdinal		;		

		/// <summary>
		/// Creates only the connection. No data can be read until a Select method succeeds.
		/// </summary>
		public viewschemaUserDefinedFunctionsDataReaderBase() : 
				base()
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.Connection = factory.CreateConnection();
		}
		/// <summary>
		/// Unboxing needs an exact boxed Int32. A null or any other numeric type fails the cast and
		/// is rethrown as StrongTypingException.
		/// </summary>
		public Int32 ID
		{
			get
			{
				try
				{
					return((Int32)DataRecord[m_IDOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String Name
		{
			get
			{
				try
				{
					return((String)DataRecord[m_NameOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String Owner
		{
			get
			{
				try
				{
					return((String)DataRecord[m_OwnerOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		/// <summary>
		/// A DBNull or a non-DateTime value fails the cast here.
		/// </summary>
		public DateTime CreateDate
		{
			get
			{
				try
				{
					return((DateTime)DataRecord[m_CreateDateOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		/// <summary>
		/// The three Boolean flags have no try/catch and no null check, so a DBNull raises a bare
		/// InvalidCastException.
		/// </summary>
		public Boolean Encrypted
		{
			get
			{
				return((Boolean)DataRecord[m_EncryptedOrdinal]);
			}
		}
		public Boolean IsDeterministic
		{
			get
			{
				return((Boolean)DataRecord[m_IsDeterministicOrdinal]);
			}
		}
		public Boolean IsSchemaBound
		{
			get
			{
				return((Boolean)DataRecord[m_IsSchemaBoundOrdinal]);
			}
		}
		public String Type
		{
			get
			{
				try
				{
					return((String)DataRecord[m_TypeOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}
		public String SQLScript
		{
			get
			{
				try
				{
					return((String)DataRecord[m_SQLScriptOrdinal]);
				}
				catch( System.InvalidCastException e )
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",e);
				}
			}
		}		

		/// <summary>
		/// GetOrdinal throws IndexOutOfRangeException for any of these nine names missing from the
		/// result.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_IDOrdinal					=	DataReader.GetOrdinal("ID");
			m_NameOrdinal				=	DataReader.GetOrdinal("Name");
			m_OwnerOrdinal				=	DataReader.GetOrdinal("Owner");
			m_CreateDateOrdinal			=	DataReader.GetOrdinal("CreateDate");
			m_EncryptedOrdinal			=	DataReader.GetOrdinal("Encrypted");
			m_IsDeterministicOrdinal	=	DataReader.GetOrdinal("IsDeterministic");
			m_IsSchemaBoundOrdinal		=	DataReader.GetOrdinal("IsSchemaBound");
			m_TypeOrdinal				=	DataReader.GetOrdinal("Type");
			m_SQLScriptOrdinal			=	DataReader.GetOrdinal("SQLScript");
		}
		
		/// <summary>
		/// Replaces CommandSelect with a new stored procedure command on each call.
		/// </summary>
		public Boolean SelectAll()
		{
		    DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection,CommandType.StoredProcedure) ;
			CommandSelect.CommandText = "gp_viewschemaUserDefinedFunctions_SelectAll";
			return OpenReader();
		}
		public Boolean SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection,CommandType.Text ) ;
			// A missing table name defaults to the view, written back into the caller's Query
			// object.
			if(0 == queryDefinition.TableName.Length)
			{
				queryDefinition.TableName="viewviewschemaUserDefinedFunctions";
			}
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		/// <summary>
		/// Binds the id as an OleDb Integer parameter and returns OpenReader's result.
		/// </summary>
		public Boolean SelectByID(Int32 ID)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = factory.CreateCommand(Connection,CommandType.StoredProcedure) ;
			CommandSelect.CommandText = "gp_viewschemaUserDefinedFunctions_SelectByID";
			CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ID", System.Data.OleDb.OleDbType.Integer, ID));
			return OpenReader();
		}
		
		/// <summary>
		/// Null checks exist only for the non-Boolean columns.
		/// </summary>
		public Boolean IsIDNull()
		{
			return DataRecord.IsDBNull(m_IDOrdinal);
		}
		public Boolean IsNameNull()
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		public Boolean IsOwnerNull()
		{
			return DataRecord.IsDBNull(m_OwnerOrdinal);
		}
		public Boolean IsCreateDateNull()
		{
			return DataRecord.IsDBNull(m_CreateDateOrdinal);
		}
		public Boolean IsTypeNull()
		{
			return DataRecord.IsDBNull(m_TypeOrdinal);
		}
		public Boolean IsSQLScriptNull()
		{
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}		
	}
}
