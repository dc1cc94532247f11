// Plain stand-in for the ADO (ADODB) COM library: the connection object that the data-link dialog
// (MSDASC) edits, holding its connection string, timeout and mode, and the event types a handler names.
namespace ADODB
{
	public enum ConnectModeEnum { adModeUnknown = 0, adModeRead = 1, adModeWrite = 2, adModeReadWrite = 3 }

	public enum EventStatusEnum { adStatusOK = 1, adStatusErrorsOccurred = 2, adStatusCantDeny = 3, adStatusCancel = 4, adStatusUnwantedEvent = 5 }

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
		public string Description { get; set; }
	}

	public interface ConnectionEvents
	{
	}
}
