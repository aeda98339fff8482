/*
 * Posts SOAP 1.1 envelopes to the service1.asmx endpoint and checks either the text or the
 * customer rows inside each method's Result element.
 */
using System.Linq;
using System.Net;
using System.Xml.Linq;
using Xunit;

// 011 through SOAP calls to the web host (webhost/), which reads northwind through the SQL Server
// stand-in; test.sh starts both.
public class FirstServiceTests
{
	static readonly XNamespace Tempuri = "http://tempuri.org/";

	static XElement Call(string method, string body = "")
	{
		using (var web = new WebClient())
		{
			web.Headers["Content-Type"] = "text/xml; charset=utf-8";
			web.Headers["SOAPAction"] = "\"http://tempuri.org/" + method + "\"";
			string reply = web.UploadString("http://localhost/firstservice_vb/service1.asmx",
				"<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\"><soap:Body>" +
				"<" + method + " xmlns=\"http://tempuri.org/\">" + body + "</" + method + "></soap:Body></soap:Envelope>");
			// Single throws unless the reply holds exactly one element named after the method plus
			// Result in the tempuri namespace.
			return XDocument.Parse(reply).Descendants(Tempuri + method + "Result").Single();
		}
	}

	static string[] CustomerIDs(XElement result) =>
		result.Descendants("Customers").Select(c => (string)c.Element("CustomerID")).ToArray();

	[Fact]
	public void HelloWorldAnswersHelloWorld()
	{
		Assert.Equal("Hello World", Call("HelloWorld").Value);
	}

	[Fact]
	public void GetCustomersReturnsEveryCustomerInItsCustomersTable()
	{
		var result = Call("GetCustomers");
		Assert.Equal(new[] { "ACMEC", "BLUEB", "CEDAR", "DUNEM" }, CustomerIDs(result));
		// ElementAt(2) is the third customer, CEDAR; reading it as a string checks that the
		// ampersand comes back unescaped.
		Assert.Equal("Cedar & Sons", (string)result.Descendants("CompanyName").ElementAt(2));
	}

	[Fact]
	public void GetCustomerByIDReturnsThatCustomerAndAnEmptyTableForAnUnknownID()
	{
		Assert.Equal(new[] { "BLUEB" }, CustomerIDs(Call("GetCustomerByID", "<ID>BLUEB</ID>")));
		var unknown = Call("GetCustomerByID", "<ID>ZZZZZ</ID>");
		Assert.Empty(CustomerIDs(unknown));
		// Even with no rows, the result still carries a schema, found here as an element whose
		// name attribute is Customers.
		Assert.Contains(unknown.Descendants(), e => (string)e.Attribute("name") == "Customers");
	}
}
