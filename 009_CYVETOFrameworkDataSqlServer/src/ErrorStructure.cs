namespace CYVETO.Framework.Data.SqlServer
{
	/// <summary>
	/// Holds one failed command: its message, the SQL text, and its script.
	/// </summary>
	public struct ErrorStructure
	{
		public string ErrorMessage;
		public string ErrorCmdText;
		/// <summary>The sql script file name</summary>
		public SQLFile File;
	}
}
