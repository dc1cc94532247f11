namespace CYVETO.Framework.Data
{
	/// <summary>
	/// The same pairs as ConnectionStringBuilder, under the name that callers use when they only
	/// read, set or remove pairs by name.
	/// </summary>
	public class ConnectionString : ConnectionStringBuilder
	{
		public ConnectionString(string connectionString)
			: base(connectionString)
		{
		}
	}
}
