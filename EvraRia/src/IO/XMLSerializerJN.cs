/*
 * Writes an object to an XML file and reads it back with XmlSerializer, using the object's runtime
 * type or the given type. Each call logs its start, success or failure, and failures are rethrown
 * after logging.
 */
using EvraRia.Logging.Interfaces;
using EvraRia.Logging;
using System.Xml.Serialization;
using System.Text;
using System;
using System.Xml;
using System.IO;
namespace EvraRia.IO {

	public class XMLSerializerJN {

		private static readonly ILog LOG = LogManager.getLogger (typeof(XMLSerializerJN));

		public static void serialize (Object obj, string fileName) {
			try {
				LOG.info(string.Format("Trying to serialize XML to \"{0}\" for type \"{1}\"", fileName, obj.GetType()));
				XmlSerializer xmlSerializer = new XmlSerializer(obj.GetType());

				// new UTF8Encoding() writes UTF-8 without a byte order mark; an existing file is
				// overwritten.
				using(XmlTextWriter xmlWriter = new XmlTextWriter(fileName, new UTF8Encoding())) {
					xmlWriter.Formatting = Formatting.Indented;
					xmlSerializer.Serialize(xmlWriter, obj);
				}
				LOG.debug(string.Format("Successfully serialized XML to \"{0}\" for type \"{1}\"", fileName, obj.GetType()));
			}catch(Exception e){
				LOG.error(string.Format("Could not serialize XML to \"{0}\" for type \"{1}\"", fileName, obj.GetType()), e);
				// throw; keeps the original exception and stack trace for the caller.
				throw;
			}
		}

		public static object deserialize(Type type, string fileName) {
			try {
				LOG.info(string.Format("Trying to load XML from \"{0}\" for type \"{1}\"", fileName, type));
				object value;
				// FileMode.Open throws if the file does not exist, which is logged and rethrown
				// below.
				using(FileStream fileStream = new FileStream(fileName, FileMode.Open, FileAccess.Read)) {
					using(XmlTextReader xmlReader = new XmlTextReader(fileStream)) {
						// With no resolver, references in the file to external DTDs or entities
						// are not fetched.
						xmlReader.XmlResolver = null;
						XmlSerializer xmlSerializer = new XmlSerializer(type);

						value = xmlSerializer.Deserialize(xmlReader);
					}
				}
				LOG.debug(string.Format("Successfully deserialized XML from \"{0}\" for type \"{1}\"", fileName, type));
				return value;
			} catch(Exception e) {
				LOG.error(string.Format("Could not load XML from \"{0}\" for type \"{1}\"", fileName, type), e);
				throw;
			}
		}
	}
}
