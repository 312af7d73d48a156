/*
 * Obtains and caches the security context token that Client puts on each ElveRo call. GetToken
 * returns the stored identifier while the current UTC time is before its expiry. Otherwise it
 * builds a WS-Trust RequestSecurityToken envelope and lets SecurityConfiguration add the
 * WS-Security header for the chosen credentials. It then posts the envelope to the token endpoint
 * and reads the identifier and expiry from the reply. A SOAP fault in the reply is logged and
 * turned into STSSecurityException.
 */
using System;
using System.IO;
using System.Net;
using System.Security.Cryptography.X509Certificates;
using System.Xml.Linq;
using SyraNor.Client.ElveRoClient.Security.WS;
using SyraNor.Client.ElveRoClient.Util.Extensions;
using log4net;
using System.Reflection;

namespace SyraNor.Client.ElveRoClient.Security
{
    public class SecurityHelper
    {
        public const string SoapEnvelopeNamespaceUrl = "http://schemas.xmlsoap.org/soap/envelope/";
        public const string WsuNamespaceUrl = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd";
        public const string WstNamespaceUrl = "http://schemas.xmlsoap.org/ws/2005/02/trust";
        public const string AllgemeinNamespaceUrl = "http://www.elvero.net/namespace/allgemein";

        /// <summary>
        /// Holds the endpoint, SOAPAction and credentials; it is built once per helper and never
        /// replaced.
        /// </summary>
        private SecurityConfiguration config;
        /// <summary>
        /// Both fields start unset (DateTime.MinValue and null) and are written together only after
        /// a fault-free token reply.
        /// </summary>
        private DateTime tokenExpiry;
        private string token;

        public SecurityHelper(string endpoint, string username, string password)
        {
            log.Debug("New SecurityHelper (username/password)");
            this.config = new SecurityConfiguration(endpoint, username, password);
        }

        public SecurityHelper(string endpoint, X509Certificate2 certificate)
        {
            log.Debug("New SecurityHelper (certificate)");
            this.config = new SecurityConfiguration(endpoint, certificate);
        }

        public string GetToken(IWebProxy proxy)
        {
            log.Debug("GetToken");

            // Example: with an expiry of 10:00:00 UTC, a call at 09:59:59 reuses the token and a
            // call at 10:00:00 fetches a new one; a null token always forces a fetch.
            if (this.token != null && DateTime.UtcNow < this.tokenExpiry)
            {
                log.Debug("Using existing token");
                return this.token;
            }

            log.Debug("New token required");
            return GetNewToken(proxy);
        }

        private string GetNewToken(IWebProxy proxy)
        {
            log.Debug("GetNewToken");

            var response = this.GetSecurityToken(proxy);

            // The token path runs only when the response has no soap:Fault content.
            if (response.IsNullOrNilOrEmpty("/soap:Envelope/soap:Body/soap:Fault"))
            {
                var lifetimeString = response.GetStringValue("/soap:Envelope/soap:Body/wst:RequestSecurityTokenResponse/wst:Lifetime/wsu:Expires");
                // DateTime.Parse turns a value ending in Z into local time and ToUniversalTime
                // converts it back, so the stored expiry compares correctly with DateTime.UtcNow
                // in GetToken.
                this.tokenExpiry = DateTime.Parse(lifetimeString).ToUniversalTime();
                this.token = response.GetStringValue("/soap:Envelope/soap:Body/wst:RequestSecurityTokenResponse/wst:RequestedSecurityToken/wsc:SecurityContextToken/wsc:Identifier");

                log.Debug(string.Format("New token(expires {0})", this.tokenExpiry));

                return this.token;
            }
            else
            {
                var faultCode = response.GetStringValue("/soap:Envelope/soap:Body/soap:Fault/faultcode");
                var faultString = response.GetStringValue("/soap:Envelope/soap:Body/soap:Fault/faultstring");

                log.Debug(string.Format("SOAP Fault code: {0}, string: {1}", faultCode, faultString));

                // The exception carries no message; the fault code and fault string appear only in
                // the debug log.
                throw new STSSecurityException();
            }
        }

        private XElement GetSecurityToken(IWebProxy proxy)
        {
            log.Debug("Getting new security token from: " + config.Endpoint);

            // Order matters: the envelope is built first, then ApplyWSSecurity fills its header
            // (and in certificate mode signs its body), and only then is it serialised. Later
            // changes would either not be sent or would break the signature.
            XElement soapMessage = GetSecurityRequest();

            config.ApplyWSSecurity(soapMessage);

            var msgBytes = soapMessage.ToBytes();
            Byte[] responseBytes = null;

            var webRequest = (HttpWebRequest)WebRequest.Create(this.config.Endpoint);
            webRequest.Method = "POST";
            webRequest.ContentType = "text/xml;charset=UTF-8";
            // Always urn:RequestSecurityToken, as set by both SecurityConfiguration constructors.
            webRequest.Headers.Add("SOAPAction", this.config.SoapAction);
            webRequest.ContentLength = msgBytes.Length;
            if(proxy != null)
            {
                webRequest.Proxy = proxy;
            }

            try
            {
                using (var requestStream = webRequest.GetRequestStream())
                {
                    requestStream.Write(msgBytes, 0, msgBytes.Length);
                    requestStream.Flush();
                }

                var response = webRequest.GetResponse();
                using (var respStream = response.GetResponseStream())
                {
                    MemoryStream memStream = new MemoryStream();
                    CopyStream(respStream, memStream);

                    responseBytes = memStream.ToArray();
                }
            }
            catch (WebException ex)
            {
                log.Error("Unable to get security token.", ex);

                // A fault reply delivered with an HTTP error status is read here so that
                // GetNewToken can report it as a SOAP fault.
                if (ex.Response != null)
                {
                    using (var memStream = new MemoryStream())
                    {
                        CopyStream(ex.Response.GetResponseStream(), memStream);
                        responseBytes = memStream.ToArray();
                    }
                }
            }

            return responseBytes.ToXElement();
        }

        /// <summary>
        /// Same chunked copy as in Client: 4096-byte reads until Read returns 0, then the position
        /// is reset to 0.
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

        private XElement GetSecurityRequest()
        {
            log.Debug("GetSecurityRequest (create xml request)");

            XNamespace soapNS = SecurityHelper.SoapEnvelopeNamespaceUrl;
            XNamespace wsuNS = SecurityHelper.WsuNamespaceUrl;
            XNamespace wstNS = SecurityHelper.WstNamespaceUrl;
            XNamespace allgemeinNS = SecurityHelper.AllgemeinNamespaceUrl;

            var soapMessage = new XElement(soapNS + "Envelope",
               new XAttribute(XNamespace.Xmlns + "soap", SecurityHelper.SoapEnvelopeNamespaceUrl));

            var soapHeader = new XElement(soapNS + "Header");
            soapMessage.Add(soapHeader);

            // The wsu:Id value "body" is what certificate signing references as "#body", so the
            // two must stay equal.
            var soapBody = new XElement(soapNS + "Body",
                                             new XAttribute(wsuNS + "Id", "body"),
                                             new XAttribute(XNamespace.Xmlns + "wsu", SecurityHelper.WsuNamespaceUrl));

            // Asks for issuance (WS-Trust Issue request type) of a WS-SecureConversation security
            // context token, alongside an ElveRoVersion element in the allgemein namespace.
            var requestSecurityToken = new XElement(wstNS + "RequestSecurityToken",
                                                            new XAttribute(XNamespace.Xmlns + "wst", SecurityHelper.WstNamespaceUrl),
                                                            new XElement(wstNS + "RequestType", "http://schemas.xmlsoap.org/ws/2005/02/trust/Issue"),
                                                            new XElement(wstNS + "TokenType", "http://schemas.xmlsoap.org/ws/2005/02/sc/sct"),
                                                            new XElement(allgemeinNS + "ElveRoVersion",
                                                                       new XAttribute(XNamespace.Xmlns + "allgemein", SecurityHelper.AllgemeinNamespaceUrl),
                                                                       "2.2.0.1.0"));
            soapBody.Add(requestSecurityToken);
            soapMessage.Add(soapBody);

            return soapMessage;
        }
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }

    /// <summary>
    /// Thrown by GetNewToken when the token service answers with a SOAP fault.
    /// </summary>
    public class STSSecurityException : Exception
    {
        public STSSecurityException() : base()
        {
        }
    }
}
