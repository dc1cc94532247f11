/*
 * Collects error text for the testers that derive from it. Subclasses write through ErrorWriter
 * into one shared StringBuilder, ClearError empties that builder before a run, and ErrorMessage
 * reads the accumulated text back. It also checks a product name against a registration web
 * service and returns a message when no product matches.
 */
using System;
using System.Text;
using System.IO;
using System.Windows.Forms;

using CYVETO.Framework.UnitTests.CYVETOWebService;

namespace CYVETO.Framework.UnitTests
{
	/// <summary>
	/// Summary description for BaseTester.
	/// </summary>
	public class BaseTester
	{
		public BaseTester()
		{
			_errorBuilder = new StringBuilder();
			// The writer appends into _errorBuilder, so emptying the builder in ClearError also
			// empties what ErrorMessage returns.
			_errorWriter = new StringWriter(_errorBuilder);
		}

		public string ErrorMessage
		{
			get
			{
				return _errorWriter.ToString();
			}
		}

		protected TextWriter ErrorWriter
		{
			get
			{
				return _errorWriter;
			}
		}

		protected void ClearError()
		{
			_errorBuilder.Remove(0,_errorBuilder.Length);
		}

        /// <summary>
        /// Returns string.Empty when SelectProducts yields at least one product for the name, and a
        /// two-line explanation when the returned array is empty.
        /// </summary>
        public string CheckProductName(string productName)
        {
            CYVETO.Framework.UnitTests.CYVETOWebService.Registration registration = new Registration();
            registration.PreAuthenticate = true;
            registration.Url = "http://webservices.registration.example/RegistrationWebService/Registration_v2.asmx";
            registration.Credentials = new System.Net.NetworkCredential("USERNAME", "PASSWORD", "DOMAIN");
            // The system's default proxy, when there is one, is given the process's default
            // credentials rather than the service credentials set above.
            registration.Proxy = System.Net.WebProxy.GetDefaultProxy();

            if (registration.Proxy != null)
            {
                registration.Proxy.Credentials = System.Net.CredentialCache.DefaultCredentials;
            }
            Product[] products = registration.SelectProducts(productName, "AUD");

            if (products.Length < 1)
                return "The product name '" + productName + "' is not listed in the corporate database products table." + Environment.NewLine +
                    "CYVETO Registration requires a consistent product name listed in the products table to allow clients to register their product."  ;

            return string.Empty;
        }


         

		private StringBuilder _errorBuilder;
		private StringWriter _errorWriter;

	}
}
