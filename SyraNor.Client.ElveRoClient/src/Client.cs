/*
 * Sends requests to the ElveRo service over SOAP. Each Execute first asks SecurityHelper for a
 * security context token, which is reused until it expires. It then writes that token into the
 * request's own SOAP header, posts the envelope to the request's endpoint, and wraps the parsed
 * reply together with the request. Credentials are fixed when the client is built, while Proxy is
 * read on every call and used for both the token request and the service request. HTTP errors that
 * carry a body come back as a normal response rather than an exception.
 */
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Security.Cryptography.X509Certificates;
using System.Xml.Linq;
using SyraNor.Client.ElveRoClient.Security;

using SyraNor.Client.ElveRoClient.Util.Extensions;
using log4net;
using System.Reflection;

namespace SyraNor.Client.ElveRoClient
{
    public class Client : IClient
    {
        /// <summary>
        /// Built once in the constructor from the same endpoint and credentials, so later changes
        /// to SecurityEndpoint, Username, Password or Certificate do not reach the token requests.
        /// </summary>
        private readonly SecurityHelper securityHelper;
        public const string SoapEnvelopeNamespaceUrl = "http://schemas.xmlsoap.org/soap/envelope/";
        public const string WsseNamespaceUrl = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd";
        public const string WscNamespaceUrl = "http://schemas.xmlsoap.org/ws/2005/02/sc";

        public string Username { get; set; }

        public string Password { get; set; }

        public X509Certificate2 Certificate { get; set; }

        public string SecurityEndpoint { get; set; }

        /// <summary>
        /// Left null by both constructors; while it is null the web requests keep their default
        /// proxy.
        /// </summary>
        public IWebProxy Proxy { get; set; }

        public Client(string securityEndpoint, X509Certificate2 certificate)
        {
            log.Debug("Creating Client using certificate.");

            SecurityEndpoint = securityEndpoint;
            Certificate = certificate;

            securityHelper = new SecurityHelper(securityEndpoint, certificate);
        }

        public Client(string securityEndpoint, string username, string password)
        {
            log.Debug("Creating Client using username/password.");

            SecurityEndpoint = securityEndpoint;
            Username = username;
            Password = password;

            securityHelper = new SecurityHelper(securityEndpoint, username, password);
        }

        public ElveRoResponse Execute(ElveRoRequest request)
        {
            log.Debug("ElveRo request.");

            // Returns the cached identifier or fetches a new one; a token-service fault surfaces
            // here as STSSecurityException before anything is sent to the endpoint.
            string tokenIdentifier = this.securityHelper.GetToken(Proxy);

            // Modifies request.SoapRequest in place, so executing the same request object twice
            // appends a second Security element to its header.
            SetTokenHeader(request, tokenIdentifier);

            var response = new ElveRoResponse
                           {
                               Request = request,
                               SoapResponse = this.InvokeWebRequest(request)
                           };

            return response;
        }

        private XElement InvokeWebRequest(ElveRoRequest elveroRequest)
        {
            var requestMsg = elveroRequest.SoapRequest.ToBytes();

            if (requestMsg == null)
            {
                throw new Exception("ElveRo SoapRequest is null.");
            }

            Byte[] byteResponse = null;
            // ContentLength must equal the number of bytes written below, and the SOAPAction
            // header is taken straight from the request.
            var webRequest = (HttpWebRequest)WebRequest.Create(elveroRequest.Endpoint);
            webRequest.Method = "POST";
            webRequest.ContentType = "text/xml;charset=UTF-8";
            webRequest.Headers.Add("SOAPAction", elveroRequest.SOAPAction);
            webRequest.ContentLength = requestMsg.Length;
            if(Proxy != null)
            {
                webRequest.Proxy = Proxy;
            }

            try
            {
                using (var requestStream = webRequest.GetRequestStream())
                {
                    requestStream.Write(requestMsg, 0, requestMsg.Length);
                    requestStream.Flush();
                }

                var response = webRequest.GetResponse();
                using (var responseStreaem = response.GetResponseStream())
                {
                    MemoryStream memStream = new MemoryStream();
                    CopyStream(responseStreaem, memStream);
                    byteResponse = memStream.ToArray();
                }
            }
            catch (WebException ex)
            {
                log.Warn("Problem sending data to webservice.", ex);

                // A WebException with a response, such as an HTTP 500 carrying a SOAP fault, has
                // its body read and parsed like a success; one without a response, such as a
                // failed connection, is rethrown with its stack trace intact.
                if (ex.Response != null)
                {
                    using (var memStream = new MemoryStream())
                    {
                        CopyStream(ex.Response.GetResponseStream(), memStream);
                        byteResponse = memStream.ToArray();
                    }
                }
                else
                {
                    throw;
                }
            }

            return byteResponse.ToXElement();
        }

        /// <summary>
        /// Copies in 4096-byte chunks until Read returns 0, so the last pass writes zero bytes; the
        /// position is then rewound so the copy can be read from the start.
        /// </summary>
        private static void CopyStream(Stream responseStream, MemoryStream stream)
        {
            var buffer = new byte[4096];
            int bytesRead = 0;
            do
            {
                bytesRead = responseStream.Read(buffer, 0, buffer.Length);
                stream.Write(buffer, 0, bytesRead);

            } while (bytesRead > 0);
            stream.Position = 0;
        }

        private void SetTokenHeader(ElveRoRequest request, string token)
        {
            XNamespace soap = Client.SoapEnvelopeNamespaceUrl;
            XNamespace wsse = Client.WsseNamespaceUrl;
            XNamespace wsc = Client.WscNamespaceUrl;

            // Single throws unless there is exactly one soap:Header; envelopes built by
            // ElveRoRequest always contain one.
            var header = request.SoapRequest.Descendants(soap + "Header").Single();

            if (header == null)
            {
                header = new XElement(soap + "header");
                request.SoapRequest.Add(header);
            }

            // Produces wsse:Security > wsc:SecurityContextToken > wsc:Identifier holding the token
            // text, with each element declaring its own namespace prefix.
            header.Add(new XElement(wsse + "Security",
                                    new XAttribute(XNamespace.Xmlns + "wsse", Client.WsseNamespaceUrl),
                                    new XElement(wsc + "SecurityContextToken",
                                                  new XAttribute(XNamespace.Xmlns + "wsc", Client.WscNamespaceUrl),
                                                  new XElement(wsc + "Identifier", token))));
        }
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
