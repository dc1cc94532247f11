// Stand-in for the Microsoft.ApplicationBlocks.ExceptionManagement ExceptionManager: publishes an
// exception, with the application's name, version and download id, to a text log in the user's
// application-data folder, and shows the exceptions of the UI thread.
using System;
using System.Collections.Specialized;
using System.IO;
using System.Text;
using System.Threading;
using System.Windows.Forms;

namespace Microsoft.ApplicationBlocks.ExceptionManagement
{
	public sealed class ExceptionManager
	{
		private ExceptionManager() {}

		public static string ApplicationName = string.Empty;
		public static string ApplicationVersion = string.Empty;
		public static string ApplicationDownloadID = string.Empty;

		// <application data>/<ApplicationName>/ExceptionLog.txt
		private static string LogFileName
		{
			get
			{
				string name = ApplicationName.Length == 0 ? "Application" : ApplicationName;
				return Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), name), "ExceptionLog.txt");
			}
		}

		public static void Publish(Exception exception)
		{
			Publish(exception, null);
		}

		/// <summary>
		/// The block's default publisher writes to the Windows event log, and other publishers come
		/// from the configuration file; this stub reads no configuration and appends every entry to
		/// the text log.
		/// </summary>
		public static void Publish(Exception exception, NameValueCollection additionalInfo)
		{
			StringBuilder entry = new StringBuilder();
			entry.AppendLine("----- " + DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"));
			entry.AppendLine("Application: " + ApplicationName + " " + ApplicationVersion + " (download " + ApplicationDownloadID + ")");
			if (additionalInfo != null)
				foreach (string key in additionalInfo.AllKeys)
					entry.AppendLine(key + ": " + additionalInfo[key]);
			entry.AppendLine(exception.ToString());
			Directory.CreateDirectory(Path.GetDirectoryName(LogFileName));
			File.AppendAllText(LogFileName, entry.ToString());
		}

		public static void ThreadExceptionHandler(object sender, ThreadExceptionEventArgs e)
		{
			Publish(e.Exception);
			MessageBox.Show(e.Exception.Message + Environment.NewLine + Environment.NewLine + "The details are written to " + LogFileName + ".",
				ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Error);
		}
	}
}
