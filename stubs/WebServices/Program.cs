// Stand-in for the program maker's web services, one SOAP 1.1 server (namespace http://tempuri.org/)
// on 127.0.0.1 that answers every proxy on any path:
// - usage logging (TableInsertRows) and rule usage (InsertDatabaseAndStats, InsertDatabaseAndRuleUsage,
//   InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContact) keep what they are sent in a file;
//   GetRuleAnalysisDataSetWithContactID computes the rule analysis from it;
// - the registration (licence) service is alive but refuses every request with a SOAP fault;
// - the payment (billing) service answers unpaid.
// Usage: WebServices.exe [port [store file]]  (defaults 8741 and WebServicesStore.xml in the working folder)
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Net;
using System.Text;
using System.Xml;

namespace WebServices
{
	/// <summary>
	/// Answers SOAP calls in one loop on the main thread: Main loads the kept DataSet from its XML
	/// file, then each request goes through Answer, which takes the first element of the SOAP body
	/// and passes it to Call while holding storeLock. Call picks the work by the element's local
	/// name and writes an operation Response/Result pair holding a DataSet (schema and diffgram),
	/// name/value elements or a plain value; an unknown name becomes a fault with status 500. Keep
	/// and TableInsertRows store rows only through Add, which rewrites the whole file after each
	/// row, so kept data survives a restart. RuleAnalysis reads the RuleUsage and RuleVote tables
	/// back to build its answer.
	/// </summary>
	public static class Program
	{
		/// <summary>
		/// Every response, result and name/value element is written in this namespace.
		/// </summary>
		private const string Tempuri = "http://tempuri.org/";
		/// <summary>
		/// Held for the whole of Call, so changes to store and the writing of its file never
		/// overlap.
		/// </summary>
		private static readonly object storeLock = new object();
		/// <summary>
		/// Tables are created on demand by Add with string columns only, and are reloaded from
		/// storeFile at start.
		/// </summary>
		private static DataSet store;
		private static string storeFile;

		public static void Main(string[] args)
		{
			// A port that is not a number makes int.Parse throw before the listener starts;
			// "WebServices.exe 9000 data.xml" listens on 9000 and keeps data.xml.
			int port = args.Length > 0 ? int.Parse(args[0]) : 8741;
			storeFile = Path.GetFullPath(args.Length > 1 ? args[1] : "WebServicesStore.xml");
			store = new DataSet("WebServicesStore");
			// ReadSchema restores the saved column definitions along with the rows; with no file
			// the store starts empty.
			if (File.Exists(storeFile)) store.ReadXml(storeFile, XmlReadMode.ReadSchema);

			HttpListener listener = new HttpListener();
			// The prefix has no path after the port, so requests to any path on this port reach
			// this listener.
			listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
			listener.Start();
			Console.WriteLine("Web service stand-in listening on http://127.0.0.1:" + port + "/, keeping " + storeFile);
			while (true)
			{
				HttpListenerContext context = listener.GetContext();
				// Any exception while answering (body that is not XML, a body with no element) is
				// printed, the connection is aborted and the loop goes on.
				try { Answer(context); }
				catch (Exception ex) { Console.WriteLine(ex); context.Response.Abort(); }
			}
		}

		private static void Answer(HttpListenerContext context)
		{
			XmlDocument request = new XmlDocument();
			request.Load(context.Request.InputStream);
			XmlNamespaceManager names = new XmlNamespaceManager(request.NameTable);
			names.AddNamespace("soap", "http://schemas.xmlsoap.org/soap/envelope/");
			// When the body has no element child, call is null and LocalName throws, which Main
			// catches.
			XmlElement call = (XmlElement)request.SelectSingleNode("/soap:Envelope/soap:Body/*", names);
			Console.WriteLine(DateTime.Now.ToString("s") + " " + call.LocalName);

			StringBuilder body = new StringBuilder();
			XmlWriterSettings settings = new XmlWriterSettings();
			settings.OmitXmlDeclaration = true;
			// Fragment level with no declaration lets the result be spliced as text into the
			// envelope below.
			settings.ConformanceLevel = ConformanceLevel.Fragment;
			int status = 200;
			using (XmlWriter writer = XmlWriter.Create(body, settings))
			{
				string fault = null;
				lock (storeLock) fault = Call(call, writer);
				// A refused call gives HTTP 500 and a SOAP 1.1 Fault instead of a result element.
				if (fault != null)
				{
					status = 500;
					writer.WriteStartElement("soap", "Fault", "http://schemas.xmlsoap.org/soap/envelope/");
					writer.WriteElementString("faultcode", "soap:Server");
					writer.WriteElementString("faultstring", fault);
					writer.WriteEndElement();
				}
			}

			// The writer was disposed at the end of the using block, so body already holds the
			// whole flushed fragment.
			byte[] response = Encoding.UTF8.GetBytes(
				"<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\" " +
				"xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\"><soap:Body>" +
				body + "</soap:Body></soap:Envelope>");
			context.Response.StatusCode = status;
			context.Response.ContentType = "text/xml; charset=utf-8";
			context.Response.ContentLength64 = response.Length;
			context.Response.OutputStream.Write(response, 0, response.Length);
			context.Response.Close();
		}

		// Writes the operation's response element; returns a fault text instead when the call is refused.
		private static string Call(XmlElement call, XmlWriter writer)
		{
			// Only the local name selects the operation; the request element's namespace is not
			// checked.
			string operation = call.LocalName;
			object result;
			switch (operation)
			{
				case "TableInsertRows":
					// A missing table element gives an empty name, but a missing columns or values
					// element makes Strings throw.
					result = TableInsertRows(Text(call, "table"), Strings(call, "columns"), Strings(call, "values"));
					break;
				case "InsertDatabaseAndStats":
				case "InsertDatabaseAndRuleUsage":
					// Both operations store every row of the DataSet sent and answer with the row
					// count.
					result = Keep(ReadDataSet(Child(call, "usageDS")));
					break;
				case "InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContact":
					// Missing child elements are stored as empty text; DateCreated is local time
					// in sortable format.
					result = Add("RuleVote", new string[] { "RuleID", "RuleOpinionID", "CYVETOContactID", "DateCreated" },
						new string[] { Text(call, "SARuleID"), Text(call, "ruleOpinionID"), Text(call, "cyvetoContactID"), DateTime.Now.ToString("s") });
					break;
				case "GetRuleAnalysisDataSetWithContactID":
					// A missing or non-numeric contactID throws here, so the connection is aborted
					// instead of faulted.
					result = RuleAnalysis(int.Parse(Text(call, "contactID")));
					break;
				case "IsWebserviceAlive":
					result = true;
					break;
				case "SubmitPayment":
					// String arrays are name/value pairs: this becomes ResponseText "Not paid" and
					// PaymentStatus "Declined".
					result = new string[] { "ResponseText", "Not paid", "PaymentStatus", "Declined" };
					break;
				case "IsCreditCardValid":
					result = new string[] { "Result", "false", "ResultText", "Not paid" };
					break;
				case "TestSubmitPayment":
					result = false;
					break;
				default:
					// Returning before any writing leaves the writer empty for the fault.
					return "The service refuses this request (" + operation + ").";
			}

			writer.WriteStartElement(operation + "Response", Tempuri);
			writer.WriteStartElement(operation + "Result", Tempuri);
			// Schema first, then diffgram, which is the order ReadDataSet reads on the way in.
			if (result is DataSet)
			{
				((DataSet)result).WriteXmlSchema(writer);
				((DataSet)result).WriteXml(writer, XmlWriteMode.DiffGram);
			}
			else if (result is string[])
			{
				string[] fields = (string[])result;
				for (int i = 0; i < fields.Length; i += 2) writer.WriteElementString(fields[i], Tempuri, fields[i + 1]);
			}
			else if (result is bool)
				writer.WriteString((bool)result ? "true" : "false");
			else
				writer.WriteString(Convert.ToString(result, CultureInfo.InvariantCulture));
			writer.WriteEndElement();
			writer.WriteEndElement();
			return null;
		}

		/// <summary>
		/// Returns the first element child with the local name, whatever its namespace, or null.
		/// </summary>
		private static XmlElement Child(XmlElement parent, string name)
		{
			foreach (XmlNode node in parent.ChildNodes)
				if (node is XmlElement && node.LocalName == name) return (XmlElement)node;
			return null;
		}

		private static string Text(XmlElement parent, string name)
		{
			XmlElement child = Child(parent, name);
			return child == null ? string.Empty : child.InnerText;
		}

		/// <summary>
		/// One entry per child node of the named element; a missing element throws
		/// NullReferenceException.
		/// </summary>
		private static string[] Strings(XmlElement parent, string name)
		{
			XmlNodeList items = Child(parent, name).ChildNodes;
			string[] values = new string[items.Count];
			for (int i = 0; i < items.Count; i++) values[i] = items[i].InnerText;
			return values;
		}

		/// <summary>
		/// Children are read in document order, so a schema sent before the diffgram gives the rows
		/// their columns.
		/// </summary>
		private static DataSet ReadDataSet(XmlElement element)
		{
			DataSet dataSet = new DataSet();
			foreach (XmlNode node in element.ChildNodes)
			{
				if (node.LocalName == "schema") dataSet.ReadXmlSchema(new XmlNodeReader(node));
				else if (node.LocalName == "diffgram") dataSet.ReadXml(new XmlNodeReader(node), XmlReadMode.DiffGram);
			}
			return dataSet;
		}

		// TableInsertRows: the values hold the columns' values row after row.
		private static string TableInsertRows(string table, string[] columns, string[] values)
		{
			// Values fill rows of columns.Length each; with 3 columns and 7 values, rows start at
			// 0 and 3 and the seventh value is dropped.
			for (int i = 0; i + columns.Length <= values.Length; i += columns.Length)
			{
				string[] row = new string[columns.Length];
				Array.Copy(values, i, row, 0, columns.Length);
				Add(table, columns, row);
			}
			return "Success";
		}

		// Keeps every row of every table sent; returns the number of rows kept.
		private static int Keep(DataSet dataSet)
		{
			int count = 0;
			foreach (DataTable table in dataSet.Tables)
			{
				string[] columns = new string[table.Columns.Count];
				for (int i = 0; i < columns.Length; i++) columns[i] = table.Columns[i].ColumnName;
				foreach (DataRow row in table.Rows)
				{
					string[] values = new string[columns.Length];
					// Values become invariant strings; a DBNull value becomes an empty string.
					for (int i = 0; i < columns.Length; i++) values[i] = Convert.ToString(row[i], CultureInfo.InvariantCulture);
					Add(table.TableName, columns, values);
					count++;
				}
			}
			return count;
		}

		// Adds one row of text values to the kept table and writes the store to its file.
		private static int Add(string tableName, string[] columns, string[] values)
		{
			// A column new to the table is added as string; rows kept earlier get DBNull in it.
			DataTable table = store.Tables[tableName] ?? store.Tables.Add(tableName);
			foreach (string column in columns)
				if (!table.Columns.Contains(column)) table.Columns.Add(column, typeof(string));
			DataRow row = table.NewRow();
			for (int i = 0; i < columns.Length; i++) row[columns[i]] = values[i];
			table.Rows.Add(row);
			// The full store is rewritten for every row, so a call of N rows writes the file N
			// times.
			store.WriteXml(storeFile, XmlWriteMode.WriteSchema);
			return 1;
		}

		/// <summary>
		/// Counts rows whose RuleID text equals ruleID and whose column matches value ignoring
		/// case, so "true" counts as "True"; a missing table or column gives 0.
		/// </summary>
		private static int Count(string tableName, string ruleID, string column, string value)
		{
			DataTable table = store.Tables[tableName];
			int count = 0;
			if (table == null || !table.Columns.Contains(column)) return 0;
			foreach (DataRow row in table.Rows)
				if (Convert.ToString(row["RuleID"]) == ruleID && string.Equals(Convert.ToString(row[column]), value, StringComparison.OrdinalIgnoreCase)) count++;
			return count;
		}

		// Per rule: how often it was selected and implemented in the rule usage sent, the votes for each
		// opinion (agree 0, disagree 1, too hard 2, ignore 3, don't understand 9), and the contact's own last vote.
		// A contact's latest vote on a rule replaces its earlier ones.
		private static DataSet RuleAnalysis(int contactID)
		{
			// Keyed "rule/contact"; rows are visited in the order added, so votes 0 then 1 by
			// contact 7 on rule 5 leave "5/7" as "1".
			Dictionary<string, string> latestVotes = new Dictionary<string, string>();
			if (store.Tables["RuleVote"] != null)
				foreach (DataRow vote in store.Tables["RuleVote"].Rows)
					latestVotes[vote["RuleID"] + "/" + vote["CYVETOContactID"]] = Convert.ToString(vote["RuleOpinionID"]);

			DataSet analysis = new DataSet("RuleAnalysis_V2_DataSet");
			analysis.Namespace = "http://tempuri.org/RuleAnalysis_V2_DataSet.xsd";
			DataTable table = analysis.Tables.Add("viewRuleAnalysis");
			foreach (string column in new string[] { "SQLAuditorRuleID", "SelectedTimes", "TotalTimes", "AgreeTimes", "DisagreeTimes",
				"TooHardToImplementTimes", "IgnoreTimes", "DontUnderstandTimes", "RuleID", "ImplementedTimes", "RuleOpinionID" })
				table.Columns.Add(column, typeof(int));

			// Every rule seen in either table gets one row; later rows for the same rule are
			// skipped by the Select below.
			foreach (string tableName in new string[] { "RuleUsage", "RuleVote" })
			{
				if (store.Tables[tableName] == null) continue;
				foreach (DataRow kept in store.Tables[tableName].Rows)
				{
					string ruleID = Convert.ToString(kept["RuleID"]);
					// int.Parse throws on a RuleID that is not a number, which aborts the whole
					// call.
					if (table.Select("RuleID = " + int.Parse(ruleID)).Length > 0) continue;
					int[] votes = new int[5];
					int[] opinions = { 0, 1, 2, 3, 9 };
					// Each latest vote adds to the tally of its opinion; an opinion outside the
					// five is counted nowhere, not even in the total.
					foreach (KeyValuePair<string, string> vote in latestVotes)
						if (vote.Key.StartsWith(ruleID + "/"))
							for (int i = 0; i < 5; i++) if (vote.Value == opinions[i].ToString()) votes[i]++;
					string ownVote;
					// -1 when this contact has no vote on the rule.
					int ownOpinion = latestVotes.TryGetValue(ruleID + "/" + contactID, out ownVote) ? int.Parse(ownVote) : -1;
					// TotalTimes is the sum of the five tallies: votes 2, 1, 0, 0, 1 give 4. The
					// rule ID fills both SQLAuditorRuleID and RuleID.
					table.Rows.Add(int.Parse(ruleID), Count("RuleUsage", ruleID, "IsSelected", "True"), votes[0] + votes[1] + votes[2] + votes[3] + votes[4],
						votes[0], votes[1], votes[2], votes[3], votes[4], int.Parse(ruleID), Count("RuleUsage", ruleID, "IsImplemented", "True"), ownOpinion);
				}
			}
			// Rows become unchanged, so the diffgram written by Call does not mark them as
			// inserted.
			analysis.AcceptChanges();
			return analysis;
		}
	}
}
