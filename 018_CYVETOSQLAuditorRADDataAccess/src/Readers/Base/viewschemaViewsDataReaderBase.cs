/*
 * Reads rows about views: owner, name, creation date, SQL script, a verified flag and a problem
 * text. The columns come back as typed values for the current record. The constructor creates a
 * connection from the common factory. Each Select method builds a new command on that connection
 * in CommandSelect and returns the result of OpenReader. SetColumnOrdinals stores the column
 * positions that every getter and null check indexes by.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using CYVETO.SQLAuditor.RAD.Common;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	public class viewschemaViewsDataReaderBase : StronglyTypedDataReader
	{
		//constructor.
		public viewschemaViewsDataReaderBase(
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.Connection = factory.CreateConnection();
		}

		//data properties.
		public string Owner
		{
			get 
			{
				try
				{
					return ((string)(DataRecord[m_OwnerOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		public string Name
		{
			get 
			{
				try
				{
					return ((string)(DataRecord[m_NameOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		public DateTime CreateDate
		{
			get 
			{
				try
				{
					// Unboxing succeeds only for a boxed DateTime; DBNull goes to the catch, so
					// IsCreateDateNull can be checked first.
					return ((DateTime)(DataRecord[m_CreateDateOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		public string SQLScript
		{
			get 
			{
				try
				{
					return ((string)(DataRecord[m_SQLScriptOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}
		/// <summary>
		/// Verified has no catch and no matching null check, so a DBNull value surfaces as the
		/// plain InvalidCastException from the cast.
		/// </summary>
		public bool Verified
		{
			get 
			{
				return ((bool)(DataRecord[m_VerifiedOrdinal]));
			}
		}
		public string ViewProblem
		{
			get 
			{
				try
				{
					return ((string)(DataRecord[m_ViewProblemOrdinal]));
				}
				catch(InvalidCastException e)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", e);
				}
			}
		}

		/// <summary>
		/// Finds all six columns by name; GetOrdinal fails if any one of these names is missing
		/// from the result of the Select that ran.
		/// </summary>
		protected override void SetColumnOrdinals
		(
		)
		{
			m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
			m_NameOrdinal = DataReader.GetOrdinal("Name");
			m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
			m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
			m_VerifiedOrdinal = DataReader.GetOrdinal("Verified");
			m_ViewProblemOrdinal = DataReader.GetOrdinal("ViewProblem");
		}
		public bool SelectAll(
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(this.Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_viewschemaViews_SelectAll";
			return OpenReader();
		}
		
		public bool SelectByQuery(
			Query queryDefinition
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(this.Connection, CommandType.Text);
			// An empty TableName is set to the default view name, and this also changes the
			// caller's Query object; a null TableName throws NullReferenceException here.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewviewschemaViews";
			}
			queryDefinition.BuildCommand(this.CommandSelect);
			return OpenReader();
		}
		/// <summary>
		/// Owner and Name are each sent as VarWChar with size 255 to the stored procedure.
		/// </summary>
		public bool SelectByOwnerAndName(
			string Owner,
			string Name
		)
		{
			DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
			this.CommandSelect = factory.CreateCommand(this.Connection, CommandType.StoredProcedure);
			this.CommandSelect.CommandText = "gp_viewschemaViews_SelectByOwnerAndName";
			this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255, Owner));
			this.CommandSelect.Parameters.Add(factory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			return OpenReader();
		}
		public bool IsOwnerNull(
		)
		{
			return DataRecord.IsDBNull(m_OwnerOrdinal);
		}
		public bool IsNameNull(
		)
		{
			return DataRecord.IsDBNull(m_NameOrdinal);
		}
		/// <summary>
		/// Of the six columns, only the five non-bool ones have a null check like this one.
		/// </summary>
		public bool IsCreateDateNull(
		)
		{
			return DataRecord.IsDBNull(m_CreateDateOrdinal);
		}
		public bool IsSQLScriptNull(
		)
		{
			return DataRecord.IsDBNull(m_SQLScriptOrdinal);
		}
		public bool IsViewProblemNull(
		)
		{
			return DataRecord.IsDBNull(m_ViewProblemOrdinal);
		}
		
		// data members - bound to database columns
		protected int m_OwnerOrdinal;
		/// <summary>
		/// Like m_OwnerOrdinal above, each ordinal holds 0 until SetColumnOrdinals assigns it, so
		/// an earlier read would index column 0.
		/// </summary>
		protected int m_NameOrdinal;
		protected int m_CreateDateOrdinal;
		protected int m_SQLScriptOrdinal;
		protected int m_VerifiedOrdinal;
		protected int m_ViewProblemOrdinal;
	}

}
