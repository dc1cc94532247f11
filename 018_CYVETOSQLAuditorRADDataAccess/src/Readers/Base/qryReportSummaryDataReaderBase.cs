/*
 * Reads the rows of the qryReportSummary result set one at a time and exposes each of its ten
 * columns as a typed property, with a matching null test for each. The constructor takes a
 * connection from the common factory. SelectAll (a stored procedure) or SelectByQuery (a text
 * command built by a Query object) then replaces CommandSelect on that connection and hands off to
 * the inherited OpenReader. SetColumnOrdinals turns each column name into a position, and every
 * property and IsXNull method uses those cached positions to index the current DataRecord. Reading
 * a DBNull through a typed property raises StrongTypingException, so callers should test IsXNull
 * first on columns that can be null.
 */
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
	/// A base class for the strongly-typed DataReader class that represents the data from the qryReportSummary table.
	///	You can use this class to get the data from the table.
	/// </summary>
	public class qryReportSummaryDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Column positions are set in this class only by SetColumnOrdinals. Each stays 0 until
		/// that method runs, so a property read earlier would index column 0 instead of the named
		/// column.
		/// </summary>
		protected int m_RuleIDOrdinal;
		protected int m_StatusOrdinal;
		protected int m_TitleOrdinal;
		protected int m_CategoryNameOrdinal;
		protected int m_ProblemsOrdinal;
		protected int m_WizardDescriptionOrdinal;
		protected int m_Expr1006Ordinal;
		protected int m_DescriptionOrdinal;
		protected int m_ReasonURLOrdinal;
		protected int m_SortOrderOrdinal;
	
		/// <summary>
		/// The connection is created once here and shared by every Select method; each of those
		/// builds only a new command against it.
		/// </summary>
		public qryReportSummaryDataReaderBase() : base()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			Connection = dataObjectFactory.CreateConnection();
		}
	
		
		/// <summary>
		/// The value of the RuleID field.
		/// </summary>
		public string RuleID
		{
			get
			{	
				try
				{
					// Casting DBNull.Value to string raises InvalidCastException. The catch below
					// wraps it as StrongTypingException and keeps the original as the inner
					// exception; calling IsRuleIDNull first avoids the throw.
					return (string) DataRecord[m_RuleIDOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the Status field.
		/// </summary>
		public int Status
		{
			get
			{	
				try
				{
					// Unboxing to int works only when the stored value is exactly a boxed Int32.
					// DBNull, or a value of any other numeric type, raises InvalidCastException
					// and comes out as the same StrongTypingException.
					return (int) DataRecord[m_StatusOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the Title field.
		/// </summary>
		public string Title
		{
			get
			{	
				try
				{
					return (string) DataRecord[m_TitleOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the CategoryName field.
		/// </summary>
		public string CategoryName
		{
			get
			{	
				try
				{
					return (string) DataRecord[m_CategoryNameOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the Problems field.
		/// </summary>
		public string Problems
		{
			get
			{	
				try
				{
					return (string) DataRecord[m_ProblemsOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the WizardDescription field.
		/// </summary>
		public string WizardDescription
		{
			get
			{	
				try
				{
					return (string) DataRecord[m_WizardDescriptionOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the Expr1006 field.
		/// </summary>
		public string Expr1006
		{
			get
			{	
				try
				{
					return (string) DataRecord[m_Expr1006Ordinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the Description field.
		/// </summary>
		public string Description
		{
			get
			{	
				try
				{
					return (string) DataRecord[m_DescriptionOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the ReasonURL field.
		/// </summary>
		public string ReasonURL
		{
			get
			{	
				try
				{
					return (string) DataRecord[m_ReasonURLOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		
		/// <summary>
		/// The value of the SortOrder field.
		/// </summary>
		public short SortOrder
		{
			get
			{	
				try
				{
					// SortOrder is unboxed as short, so the column must arrive as Int16. For
					// example, a boxed Int32 holding 3 fails this cast just as DBNull does, and it
					// is reported with the same DBNull message.
					return (short) DataRecord[m_SortOrderOrdinal];
				}
				catch (System.InvalidCastException e)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Maps each column name to its position in the current DataReader. The name strings must
		/// match the result set's column names, because every accessor reads by the positions found
		/// here.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_RuleIDOrdinal = DataReader.GetOrdinal("RuleID");
			m_StatusOrdinal = DataReader.GetOrdinal("Status");
			m_TitleOrdinal = DataReader.GetOrdinal("Title");
			m_CategoryNameOrdinal = DataReader.GetOrdinal("CategoryName");
			m_ProblemsOrdinal = DataReader.GetOrdinal("Problems");
			m_WizardDescriptionOrdinal = DataReader.GetOrdinal("WizardDescription");
			// Expr1006 is looked up by this literal name, so the source must expose a column with
			// exactly that name.
			m_Expr1006Ordinal = DataReader.GetOrdinal("Expr1006");
			m_DescriptionOrdinal = DataReader.GetOrdinal("Description");
			m_ReasonURLOrdinal = DataReader.GetOrdinal("ReasonURL");
			m_SortOrderOrdinal = DataReader.GetOrdinal("SortOrder");
		}
	
		/// <summary>
		/// This method selects all records from the qryReportSummary table,.
		/// </summary>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			// Each call replaces CommandSelect with a new stored-procedure command on the shared
			// connection, so no settings from an earlier command carry over.
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryReportSummary_SelectAll";
			return OpenReader();
		}
	
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory dataObjectFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = dataObjectFactory.CreateCommand(Connection, CommandType.Text);
			
			// An empty TableName falls back to the default view, so BuildCommand always has a
			// source. queryDefinition must not be null, because its TableName is read here
			// directly.
			if (queryDefinition.TableName.Length == 0) {
				queryDefinition.TableName = "viewqryReportSummary";
			}
			
			// BuildCommand writes the query into CommandSelect, which by this point is a text
			// command on the shared connection.
			queryDefinition.BuildCommand(CommandSelect);
			
			return OpenReader();
		}
		
		public bool IsRuleIDNull()
		{
			// This reads the current record, so it is meaningful only after a Select has opened
			// the reader and the ordinals have been set.
			return DataRecord.IsDBNull(m_RuleIDOrdinal);
		}		
		public bool IsStatusNull()
		{
			return DataRecord.IsDBNull(m_StatusOrdinal);
		}		
		public bool IsTitleNull()
		{
			return DataRecord.IsDBNull(m_TitleOrdinal);
		}		
		public bool IsCategoryNameNull()
		{
			return DataRecord.IsDBNull(m_CategoryNameOrdinal);
		}		
		public bool IsProblemsNull()
		{
			return DataRecord.IsDBNull(m_ProblemsOrdinal);
		}		
		public bool IsWizardDescriptionNull()
		{
			return DataRecord.IsDBNull(m_WizardDescriptionOrdinal);
		}		
		public bool IsExpr1006Null()
		{
			return DataRecord.IsDBNull(m_Expr1006Ordinal);
		}		
		public bool IsDescriptionNull()
		{
			return DataRecord.IsDBNull(m_DescriptionOrdinal);
		}		
		public bool IsReasonURLNull()
		{
			return DataRecord.IsDBNull(m_ReasonURLOrdinal);
		}		
		public bool IsSortOrderNull()
		{
			// Like the other null tests, this one checks the raw record and never casts, so it
			// cannot raise the StrongTypingException that the SortOrder property can.
			return DataRecord.IsDBNull(m_SortOrderOrdinal);
		}
	}
}
