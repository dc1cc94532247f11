namespace CYVETO.Framework.Data.SqlServer
{
	/// <summary>
	/// Contains a file, and whether or not it is enabled. 
	/// You can also set the number of lines and Go statements 
	/// in the file for checking purposes
	/// </summary>
	public class SQLFileFound
	{
		/// <summary>
		/// Sets the enabled state, counts and size of one file for display and checking. None of
		/// them are worked out by this class.
		/// </summary>
		private bool menabled;
		private bool menabledDefault;
		private int mlines;
		private int mgoStatements;
		private bool museTransaction;
		private SQLFile mfile;
        private int mFilesize;
		public SQLFileFound(SQLFile file)
		{
			mfile = file;
		}
		public bool IsEnabled
		{
			get{return menabled;}
			set{menabled = value;}
		}
		public bool IsEnabledDefault
		{
			get{return menabledDefault;}
			set{menabledDefault = value;}
		}
		public string FileName
		{
			// Throws when the wrapped file or its FileInfo is null.
			get{return mfile.SQLFileInfo.Name;}
		}
		public int Lines
		{
			get{return mlines;}
			set{mlines = value;}
		}
		public int GoStatements
		{
			get{return mgoStatements;}
			set{mgoStatements = value;}
		}
		public bool UseTransaction
		{
			get{return museTransaction;}
			set{museTransaction = value;}
		}
		public SQLFile File
		{
			get{return mfile;}
		}
        public int Filesize
        {
            get{  return mFilesize; }
            set { mFilesize = value; }
        }
	}
}
