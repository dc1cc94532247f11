/*
 * Carries the outcome of a script run to SQLFileProcessFinished handlers: a success flag, error
 * details, the files run and not run, and the elapsed time, all fixed at construction and exposed
 * read-only.
 */
using System;

namespace CYVETO.Framework.Data.SqlServer
{
	public class SQLFileFinishedEventArgs : System.EventArgs
	{
		private bool m_success;
		private ErrorStructure m_errorStructure;
		private SQLFileCollection m_filesRun;
		private SQLFileCollection m_filesNotRun;
		private TimeSpan m_timeTaken;

		/// <summary>
		/// No argument is checked, so any reference may be null and is handed back exactly as
		/// given.
		/// </summary>
		public SQLFileFinishedEventArgs(bool isSuccess, ErrorStructure errorStructure,  SQLFileCollection filesRun, SQLFileCollection filesNotRun, TimeSpan timeTaken)
		{
			m_success = isSuccess;
			m_errorStructure = errorStructure;
			m_filesRun = filesRun;
			m_filesNotRun = filesNotRun;
			m_timeTaken = timeTaken;
		}

		public bool IsSuccess
		{
			get { return m_success; }
		}
		public ErrorStructure ErrorStructure
		{
			get { return m_errorStructure; }
		}
		public SQLFileCollection FilesRun
		{
			get { return m_filesRun; }
		}
		public SQLFileCollection FilesNotRun
		{
			get { return m_filesNotRun; }
		}
		public TimeSpan TimeTaken
		{
			get { return m_timeTaken; }
		}
	}
}
