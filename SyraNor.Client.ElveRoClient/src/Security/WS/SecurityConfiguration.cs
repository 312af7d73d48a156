/*
 * Adds WS-Security headers to a token request envelope. ApplyWSSecurity picks certificate mode
 * when a certificate is set, otherwise username mode when both username and password are set, and
 * throws if neither is available. Both modes declare the wsse, wsu and wsa prefixes on soap:Header
 * and append a wsse:Security block plus WS-Addressing To, ReplyTo, MessageID and Action elements.
 * Certificate mode also adds a 12-hour timestamp and the certificate as a binary token. It then
 * adds an exclusive-C14N XML signature over the token, the timestamp and the body.
 */
using System;
using System.Security.Cryptography.Xml;
using System.Security.Cryptography.X509Certificates;
using System.Xml;
using System.Xml.Linq;
using SyraNor.Client.ElveRoClient.Security.Cryptography.Xml;
using log4net;
using System.Reflection;
using System.Linq;

namespace SyraNor.Client.ElveRoClient.Security.WS
{
    public class SecurityConfiguration
    {
        public const string SoapEnvelopeNamespaceUrl = "http://schemas.xmlsoap.org/soap/envelope/";
        public const string WsseNamespaceUrl = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd";
        public const string WssX509TokenProfileNamespaceUrl = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-x509-token-profile-1.0#X509v3";
        public const string WssUsernameTokenProfileNamespaceUrl = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-username-token-profile-1.0#PasswordText";
        public const string WsuNamespaceUrl = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd";
        public const string WstIssueNamespaceUrl = @"http://schemas.xmlsoap.org/ws/2005/02/trust/RST/Issue";
        public const string AddressingNamespaceUrl = @"http://www.w3.org/2005/08/adressing";
        public const string WsAddressingAnonymousNamespaceUrl = @"http://schemas.xmlsoap.org/ws/2004/08/addressing/role/anonymous";
        public const string XmlDSigNamespaceUrl = @"http://www.w3.org/2000/09/xmldsig#";

        public string Endpoint { get; set; }

        public string SoapAction { get; set; }

        /// <summary>
        /// The constructor used decides which fields are set: the certificate constructor leaves
        /// username and password null, and the username constructor leaves certificate null.
        /// </summary>
        private X509Certificate2 certificate;
        private string username;
        private string password;
        /// <summary>
        /// A custom format with a literal T and Z; for example, 08:15:30 UTC yields a time part of
        /// T08:15:30Z, with seconds precision.
        /// </summary>
        public const string UTCTimeFormat = "yyyy-MM-ddTHH:mm:ssZ";
        public const string RequestSecurityTokenSoapAction = "urn:RequestSecurityToken";

        public SecurityConfiguration(string endpoint, string username, string password)
        {
            log.Debug("New SecurityConfiguration(username/password)");

            this.Endpoint = endpoint;
            this.SoapAction = RequestSecurityTokenSoapAction;
            this.username = username;
            this.password = password;
        }

        public SecurityConfiguration(string endpoint, X509Certificate2 certificate)
        {
            log.Debug("New SecurityConfiguration(certificate)");

            this.Endpoint = endpoint;
            this.SoapAction = RequestSecurityTokenSoapAction;
            this.certificate = certificate;
        }

        /// <summary>
        /// This will apply WS-I Security to the soap message before it is invoked.
        /// </summary>
        public void ApplyWSSecurity(XElement soapMessage)
        {
            log.Debug("ApplyWSSecurity (applying WS-I security)");

            // Certificate mode wins when a certificate is set. Username mode needs both username
            // and password to be non-null, so an empty string still counts, but a null password
            // falls through to the exception.
            if (certificate != null)
            {
                log.Debug("using certificate based security");
                ApplyCertificateWSS(soapMessage);
            }
            else if (username != null && password != null)
            {
                log.Debug("using username/password security");
                ApplyUsernameWSS(soapMessage);
            }
            else
            {
                throw new Exception("No security mechanism set.");
            }
        }

        private void ApplyCertificateWSS(XElement soapMessage)
        {
            log.Debug("ApplyCertificateWSS (apply certificate details to soap header)");

            // These two ids become the wsu:Id values referenced by the signature below; binaryName
            // must also match the "#binaryToken" hard-coded in GetKeyInfo.
            var binaryName = "binaryToken";
            var timestamp = "timestamp";
            var now = DateTime.UtcNow;
            var certificateBase64 = Convert.ToBase64String(certificate.RawData);

            XNamespace wsse = SecurityConfiguration.WsseNamespaceUrl;
            XNamespace wsu = SecurityConfiguration.WsuNamespaceUrl;
            XNamespace wsa = SecurityConfiguration.AddressingNamespaceUrl;
            XNamespace soap = SecurityConfiguration.SoapEnvelopeNamespaceUrl;


            // Single throws unless exactly one soap:Header exists; SecurityHelper's envelope
            // always has one.
            var header = soapMessage.Descendants(soap + "Header").Single();

            if (header == null)
            {
                header = new XElement(soap + "header");
                soapMessage.Add(header);
            }

            header.Add(new XAttribute(XNamespace.Xmlns + "wsse", SecurityConfiguration.WsseNamespaceUrl),
                new XAttribute(XNamespace.Xmlns + "wsu", SecurityConfiguration.WsuNamespaceUrl),
                new XAttribute(XNamespace.Xmlns + "wsa", SecurityConfiguration.AddressingNamespaceUrl));

            var security = new XElement(wsse + "Security");
            // Created is the current UTC time and Expires is 12 hours later; for example, Created
            // 08:15:30Z gives Expires 20:15:30Z.
            security.Add(new XElement(wsu + "Timestamp",
                                      new XAttribute(wsu + "Id", timestamp),
                                      new XElement(wsu + "Created", ToUniversalDateTimeFomat(now)),
                                      new XElement(wsu + "Expires", ToUniversalDateTimeFomat(now.AddHours(12)))
                                      ));

            // Carries the certificate's raw DER bytes in Base64, tagged with the X.509 v3 value
            // type.
            security.Add(new XElement(wsse + "BinarySecurityToken",
                                        new XAttribute(wsu + "Id", binaryName),
                                        new XAttribute("ValueType", SecurityConfiguration.WssX509TokenProfileNamespaceUrl), certificateBase64));

            header.Add(security);
            header.Add(new XElement(wsa + "To"));
            header.Add(new XElement(wsa + "ReplyTo", new XElement(wsa + "Address", SecurityConfiguration.WsAddressingAnonymousNamespaceUrl)));
            header.Add(new XElement(wsa + "MessageID", GetMessageId()));
            header.Add(new XElement(wsa + "Action", SecurityConfiguration.WstIssueNamespaceUrl));

            // Signing must come after every header and body change, because the digests cover the
            // current content of the referenced elements.
            var signedXml = new SignedXmlWithId(soapMessage);
            // The certificate must include a private key; the signature method is rsa-sha1
            // appended to the XML-DSig namespace.
            signedXml.SigningKey = this.certificate.PrivateKey;
            signedXml.SignedInfo.CanonicalizationMethod = SignedXml.XmlDsigExcC14NTransformUrl;
            signedXml.SignedInfo.SignatureMethod = SecurityConfiguration.XmlDSigNamespaceUrl + "rsa-sha1";

            // Three references, each with an exclusive C14N transform: "#binaryToken",
            // "#timestamp" and "#body"; SignedXmlWithId resolves them through their wsu:Id
            // attributes.
            signedXml.AddReference(CreateReferenceElement("#" + binaryName));
            signedXml.AddReference(CreateReferenceElement("#" + timestamp));
            signedXml.AddReference(CreateReferenceElement("#body"));
            // KeyInfo points at the binary token through a SecurityTokenReference instead of
            // embedding the certificate a second time.
            signedXml.KeyInfo = GetKeyInfo();

            signedXml.ComputeSignature();

            // The computed Signature element is serialised and parsed back into the LINQ to XML
            // tree as the last child of wsse:Security; adding it there leaves the three referenced
            // elements unchanged.
            security.Add(XElement.Parse(signedXml.GetXml().OuterXml));
        }

        /// <summary>
        /// Username mode adds a UsernameToken with wsu:Id "UsernameToken" whose Password has the
        /// PasswordText type, so the password is placed in the header as given; no timestamp or
        /// signature is added.
        /// </summary>
        private void ApplyUsernameWSS(XElement soapMessage)
        {
            log.Debug("apply username/password details to soap header");

            XNamespace wsse = SecurityConfiguration.WsseNamespaceUrl;
            XNamespace wsu = SecurityConfiguration.WsuNamespaceUrl;
            XNamespace wsa = SecurityConfiguration.AddressingNamespaceUrl;
            XNamespace soap = SecurityConfiguration.SoapEnvelopeNamespaceUrl;

            var header = soapMessage.Descendants(soap + "Header").Single(); 

            if (header == null)
            {
                header = new XElement(soap + "header");
                soapMessage.Add(header);
            }

            header.Add(new XAttribute(XNamespace.Xmlns + "wsse", SecurityConfiguration.WsseNamespaceUrl),
                new XAttribute(XNamespace.Xmlns + "wsu", SecurityConfiguration.WsuNamespaceUrl),
                new XAttribute(XNamespace.Xmlns + "wsa", SecurityConfiguration.AddressingNamespaceUrl));

            var security = new XElement(wsse + "Security");
            security.Add(new XElement(wsse + "UsernameToken", new XAttribute(wsu + "Id", "UsernameToken"),
                                       new XElement(wsse + "Username", username),
                                       new XElement(wsse + "Password",
                                                      new XAttribute("Type", SecurityConfiguration.WssUsernameTokenProfileNamespaceUrl), password)));

            header.Add(security);
            header.Add(new XElement(wsa + "To"));
            header.Add(new XElement(wsa + "ReplyTo", new XElement(wsa + "Address", SecurityConfiguration.WsAddressingAnonymousNamespaceUrl)));
            header.Add(new XElement(wsa + "MessageID", GetMessageId()));
            header.Add(new XElement(wsa + "Action", SecurityConfiguration.WstIssueNamespaceUrl));
        }

        /// <summary>
        /// Builds ds:KeyInfo &gt; wsse:SecurityTokenReference &gt; wsse:Reference
        /// URI="#binaryToken" as LINQ to XML and loads it into the returned KeyInfo.
        /// </summary>
        private static KeyInfo GetKeyInfo()
        {
            KeyInfo keyInfo = new KeyInfo();

            XNamespace xmlDSigNS = SecurityConfiguration.XmlDSigNamespaceUrl;
            XNamespace wsseNS = SecurityConfiguration.WsseNamespaceUrl;

            var keyInfoElement = new XElement(xmlDSigNS + "KeyInfo");
            keyInfoElement.Add(new XElement(wsseNS + "SecurityTokenReference",
                                       new XElement(wsseNS + "Reference",
                                                     new XAttribute("URI", "#binaryToken"))));

            //KeyInfo: Get KeyInfo element to signature requires an XmlDocument.
            //Need to explicitly create PreserveWhitespace = true; for signature
            //to be successful.
            var keyDoc = new XmlDocument();
            keyDoc.PreserveWhitespace = true;
            keyDoc.Load(keyInfoElement.CreateReader());
            keyInfo.LoadXml(keyDoc.DocumentElement);

            return keyInfo;
        }

        /// <summary>
        /// Each reference gets only an exclusive C14N transform; its digest method is left at the
        /// Reference default.
        /// </summary>
        private static Reference CreateReferenceElement(string uri)
        {
            var r = new Reference(uri);
            r.AddTransform(new XmlDsigExcC14NTransform());
            return r;
        }

        /// <summary>
        /// Values from DateTime.UtcNow are already UTC, so ToUniversalTime leaves them unchanged
        /// before they are formatted with UTCTimeFormat.
        /// </summary>
        private static string ToUniversalDateTimeFomat(DateTime dt)
        {
            return dt.ToUniversalTime().ToString(SecurityConfiguration.UTCTimeFormat);
        }

        /// <summary>
        /// Gives a fresh value on every call: "urn:uuid:" followed by a hyphenated GUID in the
        /// default format, so each request gets its own MessageID.
        /// </summary>
        private static string GetMessageId()
        {
            return string.Format("urn:uuid:{0}", Guid.NewGuid());
        }
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
