using System.Linq;
using System.Xml.Linq;
using log4net;
using System.Reflection;

namespace SyraNor.Client.ElveRoClient
{
    /// <summary>
    /// Holds one SOAP 1.1 envelope plus the endpoint and SOAPAction needed to post it; Client adds
    /// the security header just before sending.
    /// </summary>
    public class ElveRoRequest
    {
        public const string SoapEnvelopeNamespaceUrl = "http://schemas.xmlsoap.org/soap/envelope/";

        /// <summary>
        /// SoapRequest contains the message that is ready to send to the endpoint.
        /// This can be replaced with a constructed message instead of the helper methods.
        /// </summary>
        public XElement SoapRequest { get; set; }

        /// <summary>
        /// SOAPAction is the SOAP function that will be called on the endpoint
        /// </summary>
        public string SOAPAction { get; set; }

        /// <summary>
        /// Endpoint is the URL that the message will be sent to.
        /// </summary>
        public string Endpoint { get; set; }

        /// <summary>
        /// Create an empty request
        /// </summary>
        public ElveRoRequest()
        {
            // The envelope always has exactly one Header and one Body, because AddSOAPBody and the
            // token header use Single() on them.
            SoapRequest = GetSOAPMessage(null);
        }

        /// <summary>
        /// Creates a request object that can be used to form a single request to ElveRo.
        /// </summary>
        public ElveRoRequest(string endpoint, string soapAction, XElement body)
        {
            Endpoint = endpoint;
            // The body is wrapped at construction, so the SoapRequest setter replaces it in full.
            SoapRequest = GetSOAPMessage(body);
            SOAPAction = soapAction;
        }

        /// <summary>
        /// Adds the supplied xml to the SOAP body of the request soap message.
        /// </summary>
        public void AddSOAPBody(XElement bodyContents)
        {
            XNamespace ns = SoapEnvelopeNamespaceUrl;
            // Single() throws if SoapRequest was swapped for an envelope without exactly one Body
            // in this namespace.
            var body = SoapRequest.Descendants(ns + "Body").Single();
            // Appends rather than replaces, so calling this twice leaves two elements in the Body.
            body.Add(bodyContents);
        }

        /// <summary>
        /// A null bodyContents gives an envelope with an empty Body.
        /// </summary>
        private XElement GetSOAPMessage(XElement bodyContents)
        {
            XNamespace ns = SoapEnvelopeNamespaceUrl;

            var soapMessage = new XElement(ns + "Envelope",
                                              new XAttribute(XNamespace.Xmlns + "soap", SoapEnvelopeNamespaceUrl),
                                              new XElement(ns + "Header"));

            var body = new XElement(ns + "Body");

            if (bodyContents != null)
            {
                body.Add(bodyContents);
            }

            soapMessage.Add(body);

            return soapMessage;
        }
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
