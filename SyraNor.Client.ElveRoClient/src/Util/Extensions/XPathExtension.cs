/*
 * Runs XPath queries on LINQ to XML elements using a fixed table of SOAP, WS-Trust and ElveRo
 * namespace prefixes, so callers can use prefixed paths without registering namespaces themselves.
 * Each query builds a new namespace manager for the target element and passes it to the
 * System.Xml.XPath extensions. The typed readers sit on top of XPathSelectElement and return a
 * fallback value when a match is missing or can't be parsed, instead of throwing.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Xml;
using System.Xml.Linq;
using System.Xml.XPath;
using log4net;

namespace SyraNor.Client.ElveRoClient.Util.Extensions
{
    /// <summary>
    /// XPath helpers that resolve a fixed set of namespace prefixes for SOAP and ElveRo messages.
    /// </summary>
    public static class XPathExtension
    {
        #region Methods

        /// <summary>
        /// Two pairs of prefixes map to the same namespace (provider-leben and provider, soapenv
        /// and soap), so either spelling works in a query. A query that uses a prefix not
        /// registered here makes the XPath call throw.
        /// </summary>
        private static XmlNamespaceManager GetXmlNamespaceManager(XElement xElement)
        {
            XmlReader reader = xElement.CreateReader();
            XmlNamespaceManager xmlNsManager = new XmlNamespaceManager(reader.NameTable);
            xmlNsManager.AddNamespace("allgemein", "http://www.elvero.net/namespace/allgemein");
            xmlNsManager.AddNamespace("leben", "http://www.elvero.net/namespace/leben");
            xmlNsManager.AddNamespace("partner", "http://www.elvero.net/namespace/partner");
            xmlNsManager.AddNamespace("provider-leben", "http://www.provider.de/namespace");
            xmlNsManager.AddNamespace("provider", "http://www.provider.de/namespace");

            xmlNsManager.AddNamespace("taa", "http://www.elvero.net/namespace/tarifierung");
            xmlNsManager.AddNamespace("elvero", "http://www.elvero.net/namespace");
            xmlNsManager.AddNamespace("typen", "http://www.elvero.net/namespace/datentypen");
            xmlNsManager.AddNamespace("xsi", "http://www.w3.org/2001/XMLSchema-instance");
            xmlNsManager.AddNamespace("soapenv", "http://schemas.xmlsoap.org/soap/envelope/");
            xmlNsManager.AddNamespace("soap", "http://schemas.xmlsoap.org/soap/envelope/");
            xmlNsManager.AddNamespace("wsc", "http://schemas.xmlsoap.org/ws/2005/02/sc");
            xmlNsManager.AddNamespace("wst", "http://schemas.xmlsoap.org/ws/2005/02/trust");
            xmlNsManager.AddNamespace("wsu", "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd");
            return xmlNsManager;
        }

        /// <summary>
        /// Returns the first matching element, or null when nothing matches.
        /// </summary>
        public static XElement XPathSelectElement(this XElement xElement, string xPath)
        {
            XmlNamespaceManager xmlNsManager = GetXmlNamespaceManager(xElement);
            return System.Xml.XPath.Extensions.XPathSelectElement(xElement, xPath, xmlNsManager);
        }

        public static IEnumerable<XElement> XPathSelectElements(this XElement xElement, string xPath)
        {
            XmlNamespaceManager xmlNsManager = GetXmlNamespaceManager(xElement);
            return System.Xml.XPath.Extensions.XPathSelectElements(xElement, xPath, xmlNsManager);
        }

        /// <summary>
        /// True when nothing matches, when the match's text is empty, or when it has an attribute
        /// named nil, in any namespace, whose value is "true". Example: &lt;a xsi:nil="true"/&gt;
        /// already returns true at the empty-text check, so the nil check only matters for elements
        /// that have text and are also marked nil.
        /// </summary>
        public static bool IsNullOrNilOrEmpty(this XElement xElement, string xPath)
        {
            XElement selectedElement = xElement.XPathSelectElement(xPath);
            if (selectedElement == null)
                return true;

            if (string.Empty.Equals(selectedElement.Value))
                return true;

            return selectedElement.Attributes().Any(x => x.Name.LocalName == "nil" && x.Value == "true");
        }

        /// <summary>
        /// The expression must produce a number, as count(...) does; a node-set or string result
        /// makes the cast throw InvalidCastException.
        /// </summary>
        public static double Count(this XElement xElement, string xPath)
        {
            XmlNamespaceManager xmlNsManager = GetXmlNamespaceManager(xElement);
            return (double)System.Xml.XPath.Extensions.XPathEvaluate(xElement, xPath, xmlNsManager);
        }

        /// <summary>
        /// Parses the first match using the current culture's number format, and returns -1 when no
        /// element matches or its text doesn't parse.
        /// </summary>
        public static double GetDoubleValue(this XElement xElement, string xPath)
        {
            XElement selectedElement = xElement.XPathSelectElement(xPath);
            if (selectedElement != null)
            {
                double retVal;
                bool success = double.TryParse(selectedElement.Value, out retVal);
                if (success)
                    return retVal;
            }
            return -1;
        }

        /// <summary>
        /// Same fallback as GetDoubleValue: for example, "12.5" or a value outside the Int32 range
        /// gives -1.
        /// </summary>
        public static int GetIntValue(this XElement xElement, string xPath)
        {
            XElement selectedElement = xElement.XPathSelectElement(xPath);
            if (selectedElement != null)
            {
                int retVal;
                bool success = int.TryParse(selectedElement.Value, out retVal);
                if (success)
                    return retVal;
            }
            return -1;
        }

        /// <summary>
        /// Never returns null: a missing element and an empty one both give string.Empty.
        /// </summary>
        public static string GetStringValue(this XElement xElement, string xPath)
        {
            XElement selectedElement = xElement.XPathSelectElement(xPath);
            if (selectedElement != null && !string.IsNullOrEmpty(selectedElement.Value))
                return selectedElement.Value;

            return string.Empty;
        }



        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        #endregion
    }
}
