namespace CYVETO.Framework.Data
{
	public class ConnectionStringMaker
	{
		/// <summary>
		/// The OLE DB string that opens an Access (Jet) data file.
		/// </summary>
		public static string GetOleDbAccessConnectionString(string fileName)
		{
			ConnectionStringBuilder builder = new ConnectionStringBuilder();
			builder.Provider = "Microsoft.Jet.OLEDB.4.0";
			builder.DataSource = fileName;
			return builder.ConnectionString;
		}
	}
}
