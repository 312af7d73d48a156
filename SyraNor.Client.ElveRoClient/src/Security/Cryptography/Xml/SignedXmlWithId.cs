/*
 * Extends the framework's SignedXml so that signature references can also find elements marked
 * with a WS-Security wsu:Id attribute. The constructors accept either LINQ to XML or
 * XmlDocument/XmlElement input, converting the former through extension methods.
 * SecurityConfiguration uses this class to sign the binary token, the timestamp and the body by
 * their wsu:Id values.
 */
using System.Xml;
using System.Xml.Linq;
using System.Security.Cryptography.Xml;
using SyraNor.Client.ElveRoClient.Util.Extensions;
using log4net;
using System.Reflection;

namespace SyraNor.Client.ElveRoClient.Security.Cryptography.Xml
{
    public class SignedXmlWithId : SignedXml
    {
        public const string WsseNamespaceUrl = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd";
        public const string WsuNamespaceUrl = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd";

        public SignedXmlWithId(XDocument xDocument)
            : base(xDocument.ToXmlDocument())
        {
        }

        public SignedXmlWithId(XElement xElement)
            : base(xElement.ToXmlElement())
        {
        }

        public SignedXmlWithId(XmlDocument xml) : base(xml)
        {
        }

        public SignedXmlWithId(XmlElement xmlElement) : base(xmlElement)
        {
        }

        /// <summary>
        /// Hack to search for ElveRo id elements.
        /// </summary>
        public override XmlElement GetIdElement(XmlDocument doc, string id)
        {
            log.Debug(string.Format("getIdElement {0}", id));

            var idElem = base.GetIdElement(doc, id);
            // Only when the standard lookup returns nothing is the document searched with XPath
            // for the first element of any name whose wsu:Id equals id; for the reference "#body"
            // the id passed here is "body".
            if (idElem == null)
            {
                XmlNamespaceManager nsManager = new XmlNamespaceManager(doc.NameTable);
                nsManager.AddNamespace("wsu", SignedXmlWithId.WsuNamespaceUrl);
                nsManager.AddNamespace("wsse", SignedXmlWithId.WsseNamespaceUrl);

                string path = string.Format("//*[@wsu:Id=\"{0}\"]", id);
                idElem = doc.SelectSingleNode(path, nsManager) as XmlElement;

            }
            return idElem;
        }
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
