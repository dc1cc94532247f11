/*
 * Carries a progress message and a percentage to SQLFileProcessStatus handlers, optionally with
 * the SQL text and the file being run; values are set once in a constructor.
 */
using System;

namespace CYVETO.Framework.Data.SqlServer
{
	public class SQLFileStatusEventArgs : System.EventArgs
	{
		private string m_SQLText;
		private string m_message;
		private SQLFile m_file;
        private int m_percentComplete;
		
		public SQLFileStatusEventArgs(string Message, string SQLText, SQLFile file, int percentComplete)
		{
			m_SQLText =  SQLText;
			m_message = Message;
			m_file = file;
			m_percentComplete = percentComplete;
		}

		/// <summary>
		/// This overload leaves SQLText and File null, so handlers must allow for that.
		/// </summary>
		public SQLFileStatusEventArgs(string Message, int percentComplete)
		{
			m_message = Message;
			m_percentComplete = percentComplete;
		}

		public string SQLText
		{
			get
			{
				return m_SQLText;
			}
		}
		public string Message
		{
			get
			{
				return m_message;
			}
		}
		public SQLFile File
		{
			get
			{
				return m_file;
			}
		}
		public int PercentComplete
		{
			get
			{
				return m_percentComplete;
			}
		}

	}
}
