namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.Common;
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using CYVETO.SQLAuditor.RAD.Common;

	/// <summary>
	/// Handler for single for the data adapter events.
	/// </summary>
	public delegate void RowUpdatingEventHandler(object sender, RowUpdatingEventArgs e);
}
