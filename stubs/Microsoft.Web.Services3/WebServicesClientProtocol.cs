// Stands in for Microsoft.Web.Services3.WebServicesClientProtocol (Web Services Enhancements 3.0).
// dataSync's *Wse SOAP clients (ADN, fedex, fedex2) derive from it and use only what the plain
// SOAP client base already does (Url, UseDefaultCredentials, Invoke, InvokeAsync, CancelAsync),
// so the calls go out as plain SOAP over HTTP; no message-level security is added.
namespace Microsoft.Web.Services3
{
    public class WebServicesClientProtocol : System.Web.Services.Protocols.SoapHttpClientProtocol
    {
    }
}
