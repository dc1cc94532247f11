/*
 * Compares strongly-typed DataSet classes in an assembly with the live database schema. Each
 * DataSet subclass that has a public parameterless constructor is created, and each of its tables
 * is matched to the database table of the same name. The database schema is read with an empty
 * query, then compared column by column, by position, on the property names in ValidateProperties,
 * skipping columns named in IgnoreColumnNames. ConnectionString must be set before Test runs.
 * Mismatches go to ErrorWriter, and AssertTest raises them as an NUnit failure.
 */
using System;
using System.Text;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Specialized;
using System.Diagnostics;
using System.Reflection;
using NUnit.Framework;

namespace CYVETO.Framework.UnitTests
{
	/// <summary>
	/// Summary description for DataSchemaTester.
	/// </summary>
	public class DataSchemaTester : BaseTester
	{
		private string connectionString = "";
		private StringCollection validateProperties = new StringCollection();
		/// <summary>
		/// Contains compares names exactly, so an ignored name must match the column's case.
		/// </summary>
		private StringCollection ignoreColumnNames = new StringCollection();

		public DataSchemaTester()
		{
			// Six column properties are compared by default. Callers can change the list through
			// ValidateProperties before calling Test.
			validateProperties.AddRange(new string[] {
													 "AllowDBNull",
													 "AutoIncrement",
													 "AutoIncrementSeed",
													 "AutoIncrementStep",
													 "ColumnName",
													 "DataType",
												 });			
		}

		public string ConnectionString
		{
			get
			{
				return connectionString;
			}
			set
			{
				connectionString = value;
			}
		}

		public StringCollection ValidateProperties
		{
			get
			{
				return validateProperties;
			}
		}

		public StringCollection IgnoreColumnNames
		{
			get
			{
				return ignoreColumnNames;
			}
		}
		
		public void AssertTest(Assembly asm)
		{
			if(!Test(asm))
			{
				Assert.Fail(
					"Schema changes found. Strongly-typed dataset does not match database schema." +
					Environment.NewLine +
					ErrorMessage
					);
			}
		}
		
		public bool Test(Assembly asm)
		{
			Trace.WriteLine("Validating strongly-typed datasets with database schema");
			Trace.WriteLine(string.Format("    ConnectionString:  {0}",HidePassword(ConnectionString)));
			Trace.WriteLine(string.Format("    Data Assembly:     {0}",asm.FullName));
			return Test(asm.GetTypes());
		}

		/// <summary>
		/// Returns the connection string for tracing, with a non-empty password replaced by
		/// asterisks. A string that SqlConnectionStringBuilder cannot parse is traced as empty.
		/// </summary>
		private static string HidePassword(string connString)
		{
			try
			{
				SqlConnectionStringBuilder builder = new SqlConnectionStringBuilder(connString);
				if (builder.Password.Length > 0)
					builder.Password = "*****";
				return builder.ConnectionString;
			}
			catch (Exception)
			{
				return string.Empty;
			}
		}

		public bool Test(Type[] types)
		{
			ClearError();
			bool success = true;
            
			foreach(Type t in types)
			{
				// Only types derived from DataSet are checked; other types in the assembly are
				// ignored.
				if(t.IsSubclassOf(typeof(DataSet)))
				{
					ConstructorInfo constInfo = t.GetConstructor(Type.EmptyTypes);
					if(constInfo != null)
					{
						System.Diagnostics.Trace.Write("Validating strongly-typed dataset: ");
						System.Diagnostics.Trace.Write(t.FullName);

						try
						{
							DataSet ds = (DataSet)constInfo.Invoke(null);
							if(ValidateDataSetSchema(ds))
							{
								System.Diagnostics.Trace.WriteLine(" ... Passed.");
							}
							else
							{
								success = false;
								System.Diagnostics.Trace.WriteLine(" ... Failed.");
							}
						}
						catch(TargetInvocationException)
						{
							success = false;
							ErrorWriter.WriteLine("Cannot instantiate {0}", t.FullName);
							System.Diagnostics.Trace.WriteLine(" ... Failed.");
						}						
					}
				}
			}	
			return success;
		}

		public bool ValidateDataSetSchema(DataSet dst)
		{
			bool success = true;
			foreach(DataTable dt in dst.Tables)
			{
				if(!ValidateDataTableSchema(dt))
				{
					success = false;
				}
			}
			
			return success;
		}
		
		public bool ValidateDataTableSchema(DataTable currentTable)
		{
			string tableName = currentTable.TableName;
			// TOP 0 returns no rows, so FillSchema gets the column metadata without reading any
			// data.
			string sql = string.Format(@"SELECT TOP 0 * FROM {0}", QuoteTableName(tableName));
			SqlConnection conn = new SqlConnection(ConnectionString);
			SqlCommand comm = new SqlCommand(sql,conn);
			SqlDataAdapter adp = new SqlDataAdapter(comm);

			DataTable expectedTable = new DataTable();
			// FillSchema opens the closed connection itself and closes it again afterwards.
			adp.FillSchema(expectedTable, SchemaType.Source);

			// Different column counts end the check for this table at once, because the positional
			// comparison below would not line up.
			if (expectedTable.Columns.Count != currentTable.Columns.Count)
			{
				ErrorWriter.WriteLine("Schema changes for {0}: column count changed.", tableName);
				return false;
			}

			// Check for each column in the table
			bool success = true;
			// Columns are paired by index, not by name. A column renamed at the same position is
			// reported as a ColumnName change, and two swapped columns are reported as changes on
			// both.
			for (int columnIndex = 0; columnIndex < currentTable.Columns.Count; columnIndex++)
			{	
				DataColumn expected = expectedTable.Columns[columnIndex];
				DataColumn actual = currentTable.Columns[columnIndex];

				string columnName = actual.ColumnName;

				if (!ignoreColumnNames.Contains(columnName))
				{
					StringBuilder errorFormat = new StringBuilder();
					errorFormat.AppendFormat("Schema changes for {0}: ", tableName);
					errorFormat.AppendFormat("Column {0} ", columnName );
					// The placeholders are filled in later. For table Orders and column Qty this
					// gives: Schema changes for Orders: Column Qty DataType changed from X to Y.
					errorFormat.Append("{0} changed from {1} to {2}.");
					string format = errorFormat.ToString();

					// Every listed property is compared, even after one mismatch, so each
					// difference gets its own line in the error text.
					foreach( string propertyName in ValidateProperties )
					{
						// Check for property
						if (!ValidatePropertyEqual(expected,actual,propertyName,format))
							success = false;
					}
				}
			}

			return success;
		}

		private static string QuoteTableName(string tableName)
		{
			// Brackets each dot-separated part and doubles any closing bracket inside it. For
			// example, dbo.Orders becomes [dbo].[Orders].
			string[] parts = tableName.Split('.');
			for (int i = 0; i < parts.Length; i++)
			{
				parts[i] = "[" + parts[i].Replace("]", "]]") + "]";
			}
			return string.Join(".", parts);
		}

		private bool ValidatePropertyEqual(object expected, object actual, string propertyName, string format)
		{
			object expectedValue = GetPropertyValue(expected, propertyName);
			object actualValue = GetPropertyValue(actual, propertyName);

			// Equals compares the property values. Seeds and steps are compared as numbers, and
			// DataType is compared as a Type.
			if (expectedValue.Equals(actualValue))
				return true;

			ErrorWriter.WriteLine(format, propertyName, expectedValue, actualValue);
			return false;
		}

		private object GetPropertyValue(object o, string propertyName)
		{
			PropertyInfo property = o.GetType().GetProperty(propertyName);
			if (property == null)
			{
				// Property lookup is case-sensitive, so a misspelled entry in ValidateProperties
				// fails the test through NUnit instead of being skipped.
				throw new AssertionException(string.Format("Object does not contain {0} property.", propertyName));
			}

			return property.GetValue(o, null);
		}
	}
}
