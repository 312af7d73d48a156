/*
 * Loads a list of string key-value pairs once, from the embedded Links.xml resource, and hands
 * that single shared list to every caller.
 */
using System.IO;
using System.Xml.Serialization;
using Common_Core.Util;
using EvraRia.Collection;

namespace Common_Core.UserConfig.Entities
{
    public class Links : ListJN<KeyValuePairJN<string, string>>
    {
        private static Links links;

        static Links()
        {
            links = new Links(ResourceHelper.getResourceStream("Links.xml"));
        }

        public static Links getInstance()
        {
            return links;
        }

        /// <summary>
        /// Deserialization yields a separate Links object, so its pairs are copied one by one into
        /// this instance, which the static constructor then keeps.
        /// </summary>
        private Links(Stream stream)
        {
            Links sampleDocument = null;
            XmlSerializer serializer = new XmlSerializer(typeof(Links));
            sampleDocument = (Links)serializer.Deserialize(stream);

            foreach (KeyValuePairJN<string, string> kvp in sampleDocument)
            {
                this.add(kvp);
            }
        }

        /// <summary>
        /// XmlSerializer builds Links through this public parameterless constructor; it adds no
        /// entries.
        /// </summary>
        public Links()
        {
        }
    }
}
