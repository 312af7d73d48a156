/*
 * Converts XML between the LINQ to XML types and the XmlDocument DOM, writes DOM nodes out as
 * strings, and turns elements into byte arrays and back. Every conversion streams through a reader
 * or writer, so the result is a separate copy that doesn't share nodes with its source. Byte input
 * is parsed as a whole document and its root is returned; byte output is UTF-8 without an XML
 * declaration.
 */
using log4net;
using System;
using System.IO;
using System.Reflection;
using System.Text;
using System.Xml;
using System.Xml.Linq;

namespace SyraNor.Client.ElveRoClient.Util.Extensions
{
    public static class XmlExentsion
    {
        #region Methods

        public static XmlDocument ToXmlDocument(this XDocument xDocument)
        {
            XmlDocument xmlDocument = new XmlDocument();
            using (XmlReader xmlReader = xDocument.CreateReader())
            {
                xmlDocument.Load(xmlReader);
            }
            return xmlDocument;
        }

        public static XmlDocument ToXmlDocument(this XElement xElement)
        {
            XmlDocument xmlDocument = new XmlDocument();
            using (XmlReader xmlReader = xElement.CreateReader())
            {
                xmlDocument.Load(xmlReader);
            }
            return xmlDocument;
        }

        /// <summary>
        /// The returned element belongs to a newly built XmlDocument, so changes to it don't reach
        /// the source XDocument.
        /// </summary>
        public static XmlElement ToXmlElement(this XDocument xDocument)
        {
            return xDocument.ToXmlDocument().DocumentElement;
        }

        public static XmlElement ToXmlElement(this XElement xElement)
        {
            return xElement.ToXmlDocument().DocumentElement;
        }

        /// <summary>
        /// MoveToContent skips the declaration, comments and processing instructions before the
        /// root, so those leading nodes are not copied into the result.
        /// </summary>
        public static XDocument ToXDocument(this XmlDocument xmlDocument)
        {
            using (XmlNodeReader reader = new XmlNodeReader(xmlDocument))
            {
                reader.MoveToContent();
                return XDocument.Load(reader);
            }
        }

        public static XDocument ToXDocument(this XmlElement xmlElement)
        {
            using (XmlNodeReader reader = new XmlNodeReader(xmlElement))
            {
                reader.MoveToContent();
                return XDocument.Load(reader);
            }
        }

        public static XElement ToXElement(this XmlDocument xmlDocument)
        {
            using (XmlNodeReader reader = new XmlNodeReader(xmlDocument))
            {
                reader.MoveToContent();
                return XElement.Load(reader);
            }
        }

        public static XElement ToXElement(this XmlElement xmlElement)
        {
            using (XmlNodeReader reader = new XmlNodeReader(xmlElement))
            {
                reader.MoveToContent();
                return XElement.Load(reader);
            }
        }

        /// <summary>
        /// Flush is needed because the string is read inside the using block, before disposal would
        /// push buffered output into the StringWriter.
        /// </summary>
        public static string ToXmlString(this XmlDocument xmlDocument)
        {
            using (StringWriter stringWriter = new StringWriter())
            {
                using (XmlWriter xmlWriter = XmlWriter.Create(stringWriter))
                {
                    xmlDocument.WriteTo(xmlWriter);
                    xmlWriter.Flush();
                    return stringWriter.GetStringBuilder().ToString();
                }
            }
        }

        /// <summary>
        /// Writes only this element's subtree, using the same flushing rule as the document
        /// overload.
        /// </summary>
        public static string ToXmlString(this XmlElement xmlElement)
        {
            using (StringWriter stringWriter = new StringWriter())
            {
                using (XmlWriter xmlWriter = XmlWriter.Create(stringWriter))
                {
                    xmlElement.WriteTo(xmlWriter);
                    xmlWriter.Flush();
                    return stringWriter.GetStringBuilder().ToString();
                }
            }
        }

        /// <summary>
        /// Parses the byte array as a document and returns its root; XDocument.Load detects the
        /// encoding from a byte order mark or the declaration. On any failure, including null
        /// input, it logs a warning and then uses throw; so the caller gets the original exception
        /// and stack trace.
        /// </summary>
        public static XElement ToXElement(this byte[] bytes)
        {
            try
            {
                using (MemoryStream memoryStream = new MemoryStream(bytes))
                {
                    return XDocument.Load(memoryStream).Root;
                }
            }
            catch (Exception)
            {
                log.Warn("Unable to parse data: " + bytes);
                throw;
            }
        }

        public static byte[] ToBytes(this XElement xElement)
        {
            // UTF8Encoding(true) makes the writer put a byte order mark at the start of the
            // output, even though the declaration is left out.
            XmlWriterSettings settings = new XmlWriterSettings()
            {
                OmitXmlDeclaration = true,
                Encoding = new UTF8Encoding(true)
            };

            using (MemoryStream memoryStream = new MemoryStream(2048))
            {
                // Disposing the writer flushes it before ToArray reads the stream; CloseOutput
                // defaults to false, so the stream stays usable.
                using (XmlWriter xmlWriter = XmlWriter.Create(memoryStream, settings))
                {
                    xElement.Save(xmlWriter);
                }

                return memoryStream.ToArray();
            }
        }

        /// <summary>
        /// Logger used when the byte-parsing overload fails.
        /// </summary>
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        #endregion
    }
}
