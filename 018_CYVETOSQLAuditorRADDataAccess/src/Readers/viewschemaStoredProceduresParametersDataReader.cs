using System;
using System.Data.OleDb;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	/// <summary>
	/// This concrete data reader lets you access each record returned from a SelectAll or
	/// SelectByQuery command execution. The viewschemaStoredProceduresParametersDataReaderBase performs all important functions that are common in table-level data 
	/// readers; however, this class allows you to make any customizations or enhancements to the 
	/// data access code. If you modify any of the code here, it will NEVER be automatically regenerated
	/// for you by CodeSmith. However, this code can be changed manually and called as a standard method 
	/// of the class from your code using the concrete data reader <see cref="viewschemaStoredProceduresParametersDataReader"/>.
	/// After creating the concrete class, make sure you set Build Action to Compile so it gets compiled 
	/// at the next build.
	/// </summary>
	public class viewschemaStoredProceduresParametersDataReader : viewschemaStoredProceduresParametersDataReaderBase
	{
		#region Constructors

		/// <summary>
		/// Create a concrete data reader that iterates the rows returned from a SelectAll or
		/// SelectByQuery command execution. This constructor wires-up the reader using the
		/// embedded connection string.
		/// </summary>
		public viewschemaStoredProceduresParametersDataReader() : base()
		{
		}
		#endregion
	}
}
