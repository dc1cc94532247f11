/*
 * Reads tblRuleCategory rows with typed access to CategoryID and CategoryName. Each Select method
 * builds a new CommandSelect on the reader's own connection, opens it through OpenReader and
 * returns that result. SetColumnOrdinals caches the two column positions, and the getters and null
 * checks index by those positions.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;
	using System.Data.SqlClient;
	using System.Data.OleDb;
	using global::RAD.AppFramework.Data;

	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.Common;
	
	
	
	public class tblRuleCategoryDataReaderBase : StronglyTypedDataReader 
	{
		/// <summary>
		/// Column positions set by SetColumnOrdinals; they stay 0 until it runs.
		/// </summary>
		protected int m_CategoryIDOrdinal;
		protected int m_CategoryNameOrdinal;
		
		
		
		public tblRuleCategoryDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory dbFactory = CommonFactory.CreateDataObjectFactory();
			// The connection comes from the same CommonFactory that the Select methods use to
			// build their commands.
			this.Connection = dbFactory.CreateConnection();
		}
		
		public int CategoryID
		{
			get
			{
				try
				{
					// A DBNull value fails the cast and surfaces as StrongTypingException; call
					// IsCategoryIDNull first to avoid it.
					return (int) DataRecord[this.m_CategoryIDOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
	
			}
		}

		public string CategoryName
		{
			get
			{
				try
				{
					return (string) DataRecord[this.m_CategoryNameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
	
			}
		}


		
		protected override void SetColumnOrdinals()
		{
			// GetOrdinal looks each column up by name, so renaming a column in the procedure or
			// view breaks this lookup.
			this.m_CategoryIDOrdinal = DataReader.GetOrdinal("CategoryID");
			this.m_CategoryNameOrdinal = DataReader.GetOrdinal("CategoryName");
		}

		public bool SelectAll()
		{
	
			DatabaseAccessObjectFactory dbFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = dbFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_tblRuleCategory_SelectAll";
			return this.OpenReader();
		}
		
		public bool SelectByQuery(Query queryDefinition)
		{
	
			DatabaseAccessObjectFactory dbFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = dbFactory.CreateCommand(Connection, CommandType.Text);
			// An empty TableName defaults to viewtblRuleCategory, and that value is set on the
			// caller's Query object.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewtblRuleCategory";
			}
			queryDefinition.BuildCommand(this.CommandSelect);
			return this.OpenReader();
		}

		public bool SelectByCategoryID(System.Int32 CategoryID)
		{
	
			DatabaseAccessObjectFactory dbFactory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = dbFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_tblRuleCategory_SelectByCategoryID";
			// Passes the argument's value directly as the single @CategoryID parameter.
			this.CommandSelect.Parameters.Add(dbFactory.CreateCommandParameter("@CategoryID", OleDbType.Integer, CategoryID));

			return this.OpenReader();
		}

		
		public bool IsCategoryIDNull()
		{
			return  DataRecord.IsDBNull(this.m_CategoryIDOrdinal);
		}

		public bool IsCategoryNameNull()
		{
			return  DataRecord.IsDBNull(this.m_CategoryNameOrdinal);
		}
	}
}
