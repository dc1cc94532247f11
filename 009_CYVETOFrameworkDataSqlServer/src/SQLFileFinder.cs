#region Using Directives

using System;
using System.Data;
using System.Collections;
using System.Collections.Generic;
using System.IO;

#endregion

namespace CYVETO.Framework.Data.SqlServer
{
	/// <summary>
	/// This class holds all SQL Script files found by the FillSQLFileFinder 
	/// method.  It includes the previous and new database versions and 
	/// the SQLFileFound classes deal with properties about the SQL Script files.
	/// </summary>
	public class SQLFileFinder: CollectionBase
	{
		private string mlastScriptRun = "";


		public string LastScriptRun
		{
			get	{ return mlastScriptRun; }
		}

		/// <summary>
		/// 	Fills this class with the sql script files.  Note that
		///     it will clear out the all the items in this Collection.
		/// </summary>
		/// <param name="settings">Settings to pull values from.
		///		<para>
		///		You confident that your settings 
		///		are pointing to the correct location
		///		and that the youp approriate folder path have been set.</para></param>
		public void Fill(Settings settings)
		{
			// Always starts from an empty collection and a reset last-run name.
			Fill(settings, true);
		}


		/// <summary>
		/// 	Fills this class with the sql script files.
		/// </summary>
		/// <param name="settings">Settings to pull values from.
		///		<para>
		///		Youu confident that your settings 
		///		are pointing to the correct location
		///		and that the approriate folder path have been set.</para></param>
		/// <param name="shouldClear">Whether the collection should be cleared before populating.</param>
		public void Fill(Settings settings, bool shouldClear)
		{
			// first clear out the old data
			if (shouldClear)
			{
				Clear();
				// The last-run name is reset only together with the list, so a call that appends
				// without clearing keeps comparing against the earlier value.
				mlastScriptRun = string.Empty;
			}
			
			// see if the folder exists, before continuing
			if (System.IO.Directory.Exists(settings.FolderPath))
			{
				// need to get a list of all the sql files
				// in the folder first
				string serverConnection = "";
				DirectoryInfo di = new DirectoryInfo(settings.FolderPath);
				ArrayList arrScriptFiles = new ArrayList();

				foreach (FileInfo fi in di.GetFiles("*.sql"))
				{
					arrScriptFiles.Add(fi.Name);
				}

				// see if we have any files to work with
				if (arrScriptFiles.Count > 0)
				{
                    // Names are sorted ordinally, so the run order and the "already run" test both
                    // rely on file names sorting in version order, for example with zero-padded
                    // prefixes.
                    arrScriptFiles.Sort();
					//get the server's current zsData version
					if (settings.IsConnectionValid())
					{
						// The connection string itself is used as the "has a server" flag; an
						// invalid connection leaves it empty and every file stays enabled.
						serverConnection = settings.Connection;
					}
					// Reconcile mode never reads the version table, so every script is offered
					// again.
					if (serverConnection != "" && settings.Mode != UserModeEnum.ReconcileMode)
					{
						if (DatabaseUpgrader.zsDataVersionTableExists(settings))
						{
							mlastScriptRun = DatabaseUpgrader.zsDataVersionTableLastRunScript(settings);
						}

							
					}

					
					// fill the collection now
					for (int i = 0; i <= arrScriptFiles.Count - 1; i++)
					{
						if (arrScriptFiles[i].ToString() != "")
						{
							FileInfo theFile = new FileInfo(System.IO.Path.Combine(settings.FolderPath, Convert.ToString(arrScriptFiles[i])));
							SQLFileFound foundSQLScriptFile = new SQLFileFound(new SQLFile(theFile));
							foundSQLScriptFile.IsEnabled = true;
							foundSQLScriptFile.IsEnabledDefault = true;
							foundSQLScriptFile.Lines = 0;
							foundSQLScriptFile.GoStatements = 0;
							foundSQLScriptFile.UseTransaction = false;
							
							if (theFile.Length == 0)
							{
								foundSQLScriptFile.Filesize = 0;
							}
							else
							{
								// Size is kept in whole kilobytes. A 700-byte file rounds down to
								// 0 and is bumped to 1 below, so only a truly empty file shows 0.
								foundSQLScriptFile.Filesize = (int) (theFile.Length/1024);

								if (foundSQLScriptFile.Filesize == 0)
								{
									foundSQLScriptFile.Filesize = 1;
								}
							}
							
							// Any file whose name sorts at or before the last script recorded in
							// the database counts as already applied. With no recorded script, the
							// last-run name is empty and no file is disabled.
							if (string.Compare(theFile.Name.ToLower(),mlastScriptRun.ToLower()) <= 0)
							{
								//dim previously run files as disabled
								foundSQLScriptFile.IsEnabled = false;
								foundSQLScriptFile.IsEnabledDefault = false;
							}

							List.Add(foundSQLScriptFile);
						}
					}
				}


			}


		}

		/// <summary>
		///		Fills the script files' settings from a DataSet.
		/// </summary>
		/// <param name="sfDataSet">An SQLFilesDataSet.</param>
		/// <remarks>
		/// 	If an SQLFilesDataSet is empty or
		/// 	doesn't contain the same number of items
		/// 	as contained in CollectionBase, this method
		/// 	will exit without filling anything.
		/// </remarks>
		public void FillFromDataSet(SQLFilesDataSet sfDataSet)
		{
			// The rows are matched to files by position, so a count mismatch means the data set no
			// longer lines up with this list and nothing is copied.
			if (List.Count != sfDataSet.SQLFiles.Count)
			{
				// nothing to do here
				return;
			}

			int i = 0;
			foreach (SQLFileFound foundSQLScriptFile in this.List)
			{
				// Only the enabled flag is taken back from the data set; sizes, line counts and
				// transaction flags stay as computed here.
				foundSQLScriptFile.IsEnabled = sfDataSet.SQLFiles[i].IsEnabled;
				i += 1;
			}
		}


		/// <summary>
		///		Fills the DataSet from the script files' settings.
		/// </summary>
		/// <param name="sfDataSet"></param>
		public void FillDataSet(SQLFilesDataSet sfDataSet)
		{
			if (sfDataSet != null)
			{
				sfDataSet.Clear();
			}

			foreach (SQLFileFound foundSQLScriptFile in this.List)
			{
				// This runs even when the data set is null, so a null argument fails here rather
				// than being skipped.
				sfDataSet.SQLFiles.AddSQLFilesRow(
					foundSQLScriptFile.IsEnabled,
					foundSQLScriptFile.FileName,
					foundSQLScriptFile.GoStatements,
					foundSQLScriptFile.UseTransaction,
					foundSQLScriptFile.Lines,
					foundSQLScriptFile.Filesize);
			}
		}


		/// <summary>
		/// Fills the script files' settings from a DataSet.
		/// </summary>
		public void FillAdvanced(Settings settings)
		{
			// Refills the list first, which throws away any enabled flags the user has changed.
			Fill(settings);

			StreamReader sr;
			string strLine;
			int lineCount;
			
			foreach (SQLFileFound foundSQLScriptFile in this.List)
			{
				sr = new StreamReader(File.OpenRead(foundSQLScriptFile.File.SQLFileInfo.FullName));
				lineCount = 0;
				do 
				{
					strLine = sr.ReadLine();
					// The counter is also bumped for the final null read, so a 3-line file reports
					// 4 lines.
					lineCount++;
				} while (strLine != null);

				sr.Close();

				foundSQLScriptFile.Lines = lineCount;
				foundSQLScriptFile.GoStatements = foundSQLScriptFile.File.SQLFileSteps.Count;
				foundSQLScriptFile.UseTransaction = foundSQLScriptFile.File.CanUseTransaction();
			}
		}


		/// <summary>
		///		Sets every script file to be enabled or disabled.
		/// </summary>
		/// <param name="enable"></param>
		/// <remarks></remarks>
		public void SetEnabledOnAllFiles(bool enable)
		{
			foreach (SQLFileFound foundSQLScriptFile in this.List)
			{
				foundSQLScriptFile.IsEnabled = enable;
			}
		}


		/// <summary>
		///		Gets a list of the script files enabled for use.
		/// </summary>
		/// <returns></returns>
		public SQLFileCollection EnabledFiles()
		{
			SQLFileCollection lst = new SQLFileCollection();

			// Keeps the list order, which is the sorted file name order.
			foreach (SQLFileFound sql in this)
			{
				if (sql.IsEnabled)
				{				
					lst.Add(sql.File);
				}
			}

			return lst;
		}

	}

}
