using System.Web.Services;
using System.Web.Services.Description;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

namespace CYVETO.Framework.UnitTests.CYVETOWebService
{
	/// <summary>
	/// Client of the registration web service (SOAP 1.1, namespace http://tempuri.org/), with the
	/// one call that BaseTester makes.
	/// </summary>
	[WebServiceBinding(Name = "RegistrationSoap", Namespace = "http://tempuri.org/")]
	public class Registration : SoapHttpClientProtocol
	{
		[SoapDocumentMethod("http://tempuri.org/SelectProducts", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
		[return: XmlArrayItem(IsNullable = false)]
		public Product[] SelectProducts(string prodNameInRegistrationDLL, string currencyID)
		{
			object[] results = Invoke("SelectProducts", new object[] { prodNameInRegistrationDLL, currencyID });
			return (Product[])results[0];
		}
	}

	/// <summary>
	/// A product row of the service; BaseTester only counts them.
	/// </summary>
	[XmlType(Namespace = "http://tempuri.org/")]
	public class Product
	{
	}
}
