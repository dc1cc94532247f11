using System.Net;
using System.Security;
using CYVETO.Framework.Data;

namespace CYVETO.Framework.ReportingServices.WindowsUI
{
	/// <summary>
	/// Calls the report server's SOAP management service (ReportService2005.asmx) at
	/// http://server/ReportServer, where server is the data source's server.
	/// </summary>
	internal static class ReportServer
	{
		private const string Namespace = "http://schemas.microsoft.com/sqlserver/2005/06/30/reporting/reportingservices";

		public static void Publish(RSConfig config)
		{
			Call(config, "CreateFolder", Element("Folder", config.ReportPublication) + Element("Parent", "/"));
			Call(config, "CreateDataSource", Element("DataSource", config.DataSourceName)
				+ Element("Parent", "/" + config.ReportPublication) + Element("Overwrite", "true")
				+ "<Definition>" + Element("Extension", "SQL") + Element("ConnectString", config.DataSourceConnectionString)
				+ Element("CredentialRetrieval", "Integrated") + Element("Enabled", "true") + "</Definition>");
		}

		/// <summary>
		/// Deletes the publication's folder with everything in it.
		/// </summary>
		public static void Remove(RSConfig config)
		{
			Call(config, "DeleteItem", Element("Item", "/" + config.ReportPublication));
		}

		private static string Element(string name, string value)
		{
			return "<" + name + ">" + SecurityElement.Escape(value) + "</" + name + ">";
		}

		/// <summary>
		/// Throws WebException when the server cannot be reached or answers with a SOAP fault.
		/// </summary>
		private static void Call(RSConfig config, string method, string body)
		{
			string server = new ConnectionStringBuilder(config.DataSourceConnectionString).DataSource.Split('\\', ',')[0];
			if (server == string.Empty || server == "." || server == "(local)")
				server = "localhost";
			using (WebClient client = new WebClient())
			{
				client.UseDefaultCredentials = true;
				client.Headers["Content-Type"] = "text/xml; charset=utf-8";
				client.Headers["SOAPAction"] = "\"" + Namespace + "/" + method + "\"";
				client.UploadString("http://" + server + "/ReportServer/ReportService2005.asmx",
					"<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\"><soap:Body><"
					+ method + " xmlns=\"" + Namespace + "\">" + body + "</" + method + "></soap:Body></soap:Envelope>");
			}
		}
	}
}
