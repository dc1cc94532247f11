// Plain stand-in for the ADO (ADODB) COM library: the connection object that the data-link dialog
// (MSDASC) edits, holding its connection string, timeout and mode, and the event types a handler names.
namespace ADODB
{
	public enum ConnectModeEnum { adModeReadWrite = 3 }

	public enum EventStatusEnum { }

	public class Connection
	{
		public string ConnectionString { get; set; }
		public int ConnectionTimeout { get; set; }
		public ConnectModeEnum Mode { get; set; }
	}

	public class ConnectionClass : Connection
	{
	}

	public class Error
	{
	}

	public interface ConnectionEvents
	{
	}
}
