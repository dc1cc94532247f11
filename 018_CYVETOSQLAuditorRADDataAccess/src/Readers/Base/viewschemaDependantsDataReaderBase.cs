#pragma warning disable 1591

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	
	
	using System;
	using System.Data;
	using System.Data.OleDb;
	using System.Data.SqlTypes;
	using global::RAD.AppFramework.QueryObjects;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	
	/// <summary>
	/// The <see cref="viewschemaDependantsDataReaderBase"/> class is a StronglyTypedDataReader
	/// for the viewschemaDependants view.
	/// </summary>
	public class viewschemaDependantsDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Each ordinal is filled by SetColumnOrdinals from the column names of the open result, so
		/// it holds no valid position until a reader has been opened.
		/// </summary>
		protected int m_DepForOrdinal;
		protected int m_OwnerOrdinal;
		protected int m_NameOrdinal;
		protected int m_SequenceOrdinal;
		protected int m_ParentDepOrdinal;
		protected int m_ObjectNameOrdinal;
		protected int m_ObjectOwnerOrdinal;
		protected int m_ObjectTypeOrdinal;

		/// <summary>
		/// Default Class Constructor.
		/// <see cref="global::RAD.AppFramework.Data.DatabaseAccessObjectFactory.CreateConnection"/> method
		/// which will create a database Connection object 
		/// </summary>
		public viewschemaDependantsDataReaderBase() : base(){
			// A fresh factory is made here and again in every select method; only the connection
			// made now is kept and shared by later commands.
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();

			Connection = _databaseAccessFactory.CreateConnection();
		}

		/// <summary>
		/// This method retrieves the DepFor value of current row.
		/// </summary>
		public string DepFor{
			get{
				try{
					// A DBNull value fails the string cast with InvalidCastException, which is
					// rethrown as StrongTypingException; call IsDepForNull first on columns that
					// may be empty.
					return ((string)(DataRecord[m_DepForOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the owner value of current row.
		/// </summary>
		public string Owner{
			get{
				try{
					return ((string)(DataRecord[m_OwnerOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the Name value of current row.
		/// </summary>
		public string Name{
			get{
				try{
					return ((string)(DataRecord[m_NameOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the Sequence value of current row.
		/// </summary>
		public int Sequence{
			get{
				try{
					// The boxed value must be exactly an int to unbox, so a column returned as
					// another numeric type also lands in the DBNull message even when it is not
					// null.
					return ((int)(DataRecord[m_SequenceOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the ParentDep value of current row.
		/// </summary>
		public bool ParentDep{
			get{
				// Unlike the other getters, this one does not wrap the cast, so a DBNull here
				// surfaces as a plain InvalidCastException, and there is no IsParentDepNull check
				// to test it first.
				return (bool)(DataRecord[m_ParentDepOrdinal]);
			}
		}

		/// <summary>
		/// This method retrieves the ObjectName value of current row.
		/// </summary>
		public string ObjectName{
			get{
				try{
					return ((string)(DataRecord[m_ObjectNameOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the ObjectOwner value of current row.
		/// </summary>
		public string ObjectOwner{
			get{
				try{
					return ((string)(DataRecord[m_ObjectOwnerOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method retrieves the ObjectType value of current row.
		/// </summary>
		public int ObjectType{
			get{
				try{
					return ((int)(DataRecord[m_ObjectTypeOrdinal]));
				}
				catch(System.InvalidCastException _ex){
					throw new StrongTypingException("Cannot get value because it is DBNull.", _ex);
				}
			}
		}

		/// <summary>
		/// This method will set all the column ordinals according to the data schema. 
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			// GetOrdinal throws if a name is absent, so every column listed here must appear in
			// the result of both the stored procedure and any user query.
			m_DepForOrdinal = DataReader.GetOrdinal("DepFor");
			m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_SequenceOrdinal = DataReader.GetOrdinal("Sequence");
			m_ParentDepOrdinal = DataReader.GetOrdinal("ParentDep");
			m_ObjectNameOrdinal = DataReader.GetOrdinal("ObjectName");
			m_ObjectOwnerOrdinal = DataReader.GetOrdinal("ObjectOwner");
			m_ObjectTypeOrdinal = DataReader.GetOrdinal("ObjectType");
		}

		/// <summary>
		/// This method is used to select all rows from the viewschemaDependants table.
		/// </summary>
		/// <returns>
		/// An open DataReader with the query results.
		/// </returns>
		public bool SelectAll(){
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();
			// Each select replaces CommandSelect, so the previous command and its parameters are
			// not kept.
			CommandSelect = _databaseAccessFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewschemaDependants_SelectAll";

			return OpenReader();
		}
		
		/// <summary>
		/// This method is used to run a user-defined query on the viewschemaDependants table.
		/// </summary>
		/// <returns>
		/// An open DataReader with the query results.
		/// </returns>
		public bool SelectByQuery(Query queryDefinition){
			DatabaseAccessObjectFactory _databaseAccessFactory = 
				CommonFactory.CreateDataObjectFactory();
			CommandSelect = _databaseAccessFactory.CreateCommand(Connection, CommandType.Text);

			// TableName must be non-null here; Length on null throws before the default is
			// applied. An empty name falls back to the view name below.
			if (queryDefinition.TableName.Length == 0){
				queryDefinition.TableName = "viewviewschemaDependants";
			}

			// BuildCommand writes the query text into the text command; the built query must still
			// return every column named in SetColumnOrdinals.
			queryDefinition.BuildCommand(CommandSelect);

			return OpenReader();
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsDepForNull(){
			return DataRecord.IsDBNull(m_DepForOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsOwnerNull(){
			return DataRecord.IsDBNull(m_OwnerOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsNameNull(){
			return DataRecord.IsDBNull(m_NameOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsSequenceNull(){
			return DataRecord.IsDBNull(m_SequenceOrdinal);
		}
		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsObjectNameNull(){
			return DataRecord.IsDBNull(m_ObjectNameOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsObjectOwnerNull(){
			return DataRecord.IsDBNull(m_ObjectOwnerOrdinal);
		}

		/// <summary>
		/// This method checks for null values in the table.
		/// </summary>
		public bool IsObjectTypeNull(){
			return DataRecord.IsDBNull(m_ObjectTypeOrdinal);
		}
	}
}
