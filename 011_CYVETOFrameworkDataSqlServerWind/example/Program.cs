using System;
using System.Windows.Forms;

namespace CYVETO.Framework.Data.SqlServer.WindowsUI.Example
{
	/// <summary>
	/// Opens DatabaseDeployForm for a connection string given as the first argument, or for a
	/// server on port 1 of this machine, where none listens. Test, OK or Create then reach
	/// the server through SqlClient and show the form's own messages.
	/// </summary>
	internal static class Program
	{
		[STAThread]
		private static void Main(string[] args)
		{
			Application.EnableVisualStyles();
			DBConfig config = new DBConfig();
			config.ProductName = "Example";
			config.ConnectionBuilder.ConnectionString = args.Length > 0 ? args[0]
				: "Data Source=127.0.0.1,1;Initial Catalog=Example;User ID=sa;Password=example;Connect Timeout=2";
			DialogResult result = new DatabaseDeployForm(config).ShowDialog();
			Console.WriteLine("{0}: {1}", result, config.ConnectionBuilder.ConnectionString);
		}
	}
}
