using System;
using System.IO;
using System.Text;
using System.Data;
using System.Reflection;
using System.Data.SqlClient;
using System.Text.RegularExpressions;
using CYVETO.Framework;
using CYVETO.Framework.Data;
using System.Collections;
using CYVETO.Framework.Utilities;

namespace CYVETO.Framework.Data.SqlServer
{
	/// <summary>
	/// This contains a SQL File and all it's functions and utilities.
	/// It's deserializable so you can save off columns or settings 
	/// on the file
	/// </summary>
	[Serializable]
	public class SQLFile
	{

		#region Private Members

		private ArrayList mSQLFileSteps = new ArrayList();

		private FileInfo mSQLFileInfo;
		private DateTime mSQLFileLastWriteTime;
		private string mSQLFileContent;

		private bool mIsCancelled = false;
		#endregion

		#region Properties
		/// <summary>
		/// FileInfo on a file. This must exist.
		/// </summary>
		public FileInfo SQLFileInfo
		{
			get 
			{
				return mSQLFileInfo;
			}

			set 
			{
				// Throws for a missing file, so every SQLFile built from a path refers to a file
				// that existed when it was set.
				if (value.Exists)
				{
					mSQLFileInfo = value;
				}
				else
				{
					throw new FileNotFoundException("The file " + value.FullName + " does not exist");
				}
			}
		}

		/// <summary>
		/// The actual file content of the .sql file if it's not been cached
		/// </summary>
		private string FileContent
		{
			get
			{
				// Reads the file again only when its last write time has changed.
				UpdateSQLFileContent();
				return mSQLFileContent;
			}
		}

		/// <summary>
		/// A list of SQLFileSteps.
		/// </summary>
		public ArrayList SQLFileSteps
		{
			get 
			{
				// Update
				UpdateSQLFileSteps();
				return mSQLFileSteps;
			}
		}

		public bool IsCancelled
		{
			set 
			{
				mIsCancelled = value;
			}
		}
		#endregion
		#region Constructors
		/// <summary>
		/// Instantiate the class with no parameters
		/// </summary>
		public SQLFile()
		{
			
		}

		/// <summary>
		/// Instantiate passing in a FileInfo
		/// </summary>
		public SQLFile(FileInfo FileInfo)
		{
			SQLFileInfo = FileInfo;
		}

		/// <summary>
		/// Instantiate passing in a path
		/// </summary>
		public SQLFile(string FileName)
		{
			SQLFileInfo = new FileInfo(FileName);
		}
		#endregion
		#region SQL File Parser

		/// <summary>
		/// A method to get a datbase name from a file based on USE [databasename]
		/// </summary>
		public string GetDatabaseName()
		{
			try
			{

				// The pattern comes from resources; group 1 must capture the name. Any system
				// exception gives an empty string.
				Regex objRegex = new Regex(CYVETO.Framework.Data.SqlServer.Properties.Resources.GetDataBaseName, RegexOptions.IgnoreCase);

				Match myMatch = objRegex.Match(FileContent);

				if (myMatch.Success)
				{
					return myMatch.Groups[1].Value;
				}

			}
			catch (SystemException)
			{

			}
			return System.String.Empty;
		}

		/// <summary>
		/// Returns true if the SQL file contains drop database
		/// </summary>
		public bool hasDropDatabase()
		{
			Regex objRegex;

			// Matches the name either in brackets or as the next run of non-space characters.
			objRegex = new Regex(@"DROP DATABASE\s(\[.*?\]|\S+)", RegexOptions.IgnoreCase);

			Match myMatch = objRegex.Match(FileContent);

			return myMatch.Success;
		}
		#endregion
		#region Methods

		/// <summary>
		/// Checks to see if this file can be wrapped in begin/commit tran and rolled back
		/// </summary>
		public bool CanUseTransaction()
		{
			bool returnValue = true;

			DataSet SQLSection = new DataSet();

			// Get the SQL Section from the common resources
			try
			{
				Assembly asm = Assembly.GetExecutingAssembly();

				// Needs an embedded resource named after the assembly plus ".Transactions.xml". A
				// missing resource gives a null stream, and ReadXml then throws an exception other
				// than FileLoadException.
				Stream transactionsStream = asm.GetManifestResourceStream(asm.GetName().Name + ".Transactions.xml");

				SQLSection.ReadXml(transactionsStream, XmlReadMode.Auto);
			}
			catch (FileLoadException exc)
			{
				throw new FileLoadException("There was an error loading the Transactions.xml file: " + exc.Message);
			}

			if (SQLSection.Tables.Count > 0)
			{

				string fileContents = this.FileContent.ToLower();

				// Check the file does not contain any words that need to skip the rollback
				foreach (DataRow dr in SQLSection.Tables[0].Rows)
				{
					// This is a plain substring check in lower case, so a matching word inside a
					// comment or identifier also turns transactions off.
					if (fileContents.IndexOf(dr["NoRollBackWord"].ToString().ToLower()) > -1)
					{
						returnValue = false;
					}
				}
			}

			if (returnValue)
			{
				// Check the file does not contain any not allowed statements
				returnValue =
					!(FileContainsString("Create Database ")) &&
					!(FileContainsString("Drop Database "));
			}

			return returnValue;
		}

		public void SQLFileStepsReplace(string findString, string replaceString)
		{
			for (int i = 0; i <= SQLFileSteps.Count - 1; i++)
			{
				// Replaces only when the two strings are found at different positions. When
				// neither string occurs, both positions are -1 and the step is skipped.
				if (SQLFileSteps[i].ToString().IndexOf(findString) != SQLFileSteps[i].ToString().IndexOf(replaceString))
				{
					SQLFileSteps[i] = SQLFileSteps[i].ToString().Replace(findString, replaceString);
				}
			}
		}

		public void ReloadFileContent()
		{
			// Force the file to be reloaded
			mSQLFileLastWriteTime = DateTime.Now.AddSeconds(1);
			UpdateSQLFileContent();
		}

		private string CleanDatabaseName(string originalDatabaseName)
		{
			string cleanDBName = originalDatabaseName;
			cleanDBName = cleanDBName.Replace("'", "");
			cleanDBName = cleanDBName.Replace(" ", "");
			cleanDBName = cleanDBName.Replace("[", "");
			cleanDBName = cleanDBName.Replace("]", "");
			cleanDBName = cleanDBName.Replace("(", "");
			cleanDBName = cleanDBName.Replace(")", "");
			cleanDBName = cleanDBName.Replace("-", "");
			cleanDBName = cleanDBName.Replace("/", "");
			cleanDBName = cleanDBName.Replace("\"", "");

			return cleanDBName;
		}

		private bool FileContainsString(string strString)
		{
			if (FileContent.ToLower().IndexOf(strString.ToLower()) > -1)
			{
				return true;
			}
			else
			{
				return false;
			}
		}
		/// <summary>
		/// This function checks if the last write time for the file
		/// has changed since we last checked.  If it has, we update the 
		/// content of FileContent.  Note: This means you should be cautious
		/// about modifying SQLFileContent directly as it may be overwritten.
		/// </summary>
		private void UpdateSQLFileContent()
		{
			if (mSQLFileLastWriteTime != mSQLFileInfo.LastWriteTime)
			{
				mSQLFileLastWriteTime = mSQLFileInfo.LastWriteTime;
				StreamReader srFile = null;

				try
				{
	
					// Only SqlException is caught, so I/O errors still reach the caller.
					srFile = new StreamReader(SQLFileInfo.OpenRead());
					mSQLFileContent  = srFile.ReadToEnd();
				}
				catch (SqlException)
				{
					// do nothing
				}
				finally
				{
					if (srFile != null)
						srFile.Close();
				}

				// Update the file steps if we've already split up the file, but the
				//  content has changed. (Otherwise UpdateSQLFileSteps would never be called)
				if (mSQLFileSteps.Count > 0)
				{
					mSQLFileSteps.Clear();
					UpdateSQLFileSteps();
				}
			}
		}

		/// <summary>
		/// Determines if there are SQL File Steps to process, and updates as necessary.
		/// </summary>
		private void UpdateSQLFileSteps()
		{

			if (mSQLFileSteps.Count == 0)
			{
				mSQLFileSteps = SplitSQLFileIntoCommands();
			}
		}

		/// <summary>
		/// Splits a SQL File up into an ArrayList of strings.  This is used when going against
		/// a db using the GO command .
		/// </summary>
		private ArrayList SplitSQLFileIntoCommands()
		{
			StringReader SQLFileCommands = new StringReader(FileContent);
			ArrayList SQLFileCommandsList = new ArrayList();
			StringBuilder command = new StringBuilder();
			string lineOfSQL = "";
			bool insideIdentityInsert = false;
			bool allowGOStatement = false;
			bool insideComment = false;
			bool insideCommentBlock = false;
			int lineno = 0;

			/**
			 * This goes through each line of a file, checks each line for the GO statement at the start,
			 * and splits it into SQLCommands in the SQLCommandsList list.
			 **/
			do
			{
				lineOfSQL = SQLFileCommands.ReadLine();
				lineno++;
				if (lineOfSQL != null)
				{
					string trimmedLine = lineOfSQL.Trim();

					// Check for close comment
					if (lineOfSQL.IndexOf("*/") >= 0)
					{
						insideCommentBlock = false;
						
						// Append to file - even though it's a comment
						command.Append(Environment.NewLine + lineOfSQL);
					}
					else if (StringHelper.Left(trimmedLine, 2) == "--")
					{
						// Append to file - even though it's a comment
						command.Append(Environment.NewLine + lineOfSQL);
					}
					else if (StringHelper.Left(trimmedLine, 2) == "/*" || insideComment)
					{
						insideCommentBlock = true;
						// Append to file - even though it's a comment
						command.Append(Environment.NewLine + lineOfSQL);
					}
					// Only allow GO statement if we're not inside comment block
					else if (!insideCommentBlock && StringHelper.Left(trimmedLine, 2).ToUpper() == "GO" && trimmedLine.Length == 2 && !insideIdentityInsert)
					{
						// we have a 'GO' keyword , so set goStatement to true and keep accumulating commands 
						allowGOStatement = true;
					}
					else if (StringHelper.Left(trimmedLine, 19).ToUpper() == "SET IDENTITY_INSERT" && StringHelper.Right(trimmedLine, 2).ToUpper() == "ON")
					{
						// There is an 'SET IDENTITY_INSERT X ON' keyword. 
						// do not split into smaller steps until 'SET IDENTITY_INSERT X OFF' is 
						// encountered again
						allowGOStatement = false;
						insideIdentityInsert = true;
						command.Append(Environment.NewLine + lineOfSQL);
					}
					else if (StringHelper.Left(trimmedLine, 19).ToUpper() == "SET IDENTITY_INSERT" && StringHelper.Right(trimmedLine, 3).ToUpper() == "OFF")
					{
						// We reached the end of 'SET IDENTITY_INSERT X OFF'

						allowGOStatement = true;
						insideIdentityInsert = false;
						command.Append(Environment.NewLine + lineOfSQL);
					}
					else
					{
						// check for a goStatement which has at least one keystroke before the GO 
						// statement thereafter
						if (!insideCommentBlock && StringHelper.Left(trimmedLine, 2).ToUpper() == "GO" && trimmedLine.Length == 2)
						{
						}
						else
						{
							// this line of SQL is not empty , and it contains actual SQL , so append it to our current command string.
							command.Append(Environment.NewLine + lineOfSQL);
							allowGOStatement = false;
						}
					}
					// A batch is emitted only after a GO line, with no code line in between to
					// reset the flag.
					if (!insideIdentityInsert)
					{
						// check to see if we have accumulated a complete command and also if we are not inside 
						// SET IDENTITY_INSERT X ON/OFF block
						if (command.ToString().Trim().Length > 0 && allowGOStatement)
						{
							// we have a command, so add it into the SQLCommandsList list
							SQLFileCommandsList.Add(command.ToString());
							// we have a command , so reset goStatement and commandString
							allowGOStatement = false;
							insideIdentityInsert = false;
							command.Remove(0, command.Length);
						}
					}
					else
					{
						// Ignore the insert statement to allow the command to be chopped up
						insideIdentityInsert = false;
					}
				}
				// keep going till End of File is reached.
			} while (lineOfSQL != null);


			// close the String reader
			SQLFileCommands.Close();

			// check for any command that might be left in the buffer string due to the absence 
			//of any GO keyword at the very end of the sql file.
			if (command.ToString().Trim().Length > 0)
			{
				// if still got SQL left, deal with it to.
				SQLFileCommandsList.Add(command.ToString());
			}

			return SQLFileCommandsList;
		}
		#endregion

	}
}
