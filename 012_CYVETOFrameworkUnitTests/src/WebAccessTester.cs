/*
 * Fetches a URL and returns its HTTP status code. An OK response that ended up on a different path
 * is treated as NotFound, and error responses keep their own status code.
 */
using System;
using System.Web;
using System.IO;
using System.Net;

namespace CYVETO.Framework.UnitTests
{
	/// <summary>
	/// Summary description for WebAccessTester.
	/// </summary>
	public class WebAccessTester
	{
		public WebAccessTester()
		{
		}

		public static HttpStatusCode GetWebPageStatusCode(string url)
		{
			HttpWebRequest req = (HttpWebRequest)WebRequest.Create(url);
			req.Proxy = new WebProxy();
			req.Proxy.Credentials = CredentialCache.DefaultCredentials;
			HttpWebResponse resp = null;

			try
			{
				resp = (HttpWebResponse)req.GetResponse();
				// Unless the URL contains redirect, an OK response counts only if the final path
				// is part of the URL. For example, a request for /app/page.aspx that ends at
				// /app/login.aspx returns NotFound.
				if(resp.StatusCode == HttpStatusCode.OK && url.ToLower().IndexOf("redirect") == -1 && url.ToLower().IndexOf(resp.ResponseUri.AbsolutePath.ToLower()) == -1)
				{
					return HttpStatusCode.NotFound;
				}

			}
			catch(Exception ex)
			{
				for(Exception exTemp = ex; exTemp != null; exTemp = exTemp.InnerException)
				{
					Console.WriteLine( exTemp.ToString() ); 
					Console.WriteLine( "INNER EXCEPTION" );
				}
				WebException webEx = ex as WebException;
				if(webEx != null)
				{
					// A WebException carries the error response, so a 500 response, for example,
					// yields InternalServerError. Failures with no response end in NotFound.
					resp = webEx.Response as HttpWebResponse;
				}
			}

			finally
			{
				if(resp != null)
				{
					resp.Close();
				}
			}

			return resp != null ? resp.StatusCode : HttpStatusCode.NotFound;
		}
	}
}
