/*
 * Offers the same Java-style get, put and remove as MapJN on top of a Dictionary, and the same XML
 * layout: one item element per entry with key and value children, each written by an XmlSerializer
 * for its type.
 */
using System;
using System.Xml.Serialization;
using System.Xml;
using System.Xml.Schema;
using EvraRia.Collection.Interfaces;
using System.Collections.Generic;

namespace EvraRia.Collection
{
    public class SerializableDictionary<TK, TV> : Dictionary<TK, TV>, IMapJN<TK, TV>, IXmlSerializable
    {
        /// <summary>
        /// A missing key gives default(TV) rather than a KeyNotFoundException.
        /// </summary>
        new public TV get(TK key)
        {
            if (ContainsKey(key)) 
            {
                return this[key];
            }
            return default(TV);
        }

        /// <summary>
        /// Captures the value before removal so it can be returned; a missing key yields
        /// default(TV) and leaves the map unchanged.
        /// </summary>
        new public TV remove(TK key)
        {
            TV value = default(TV);
            if (ContainsKey(key))
            {
                value = this[key];
            }
            Remove(key);
            return value;
        }

        /// <summary>
        /// Example: put("a", 1) on an empty map of int values returns 0, then put("a", 2) returns 1
        /// and stores 2.
        /// </summary>
        new public TV put(TK key, TV value)
        {
            TV result = default(TV);

            if (ContainsKey(key))
            {
                result = this[key];
            }

            this[key] = value;

            return result;
        }

        new public bool isEmpty()
        {
            return Count == 0;
        }

        new public void clear()
        {
            Clear();
        }

        new public Boolean containsValue(TV value)
        {
            return base.ContainsValue(value);
        }

        new public Boolean containsKey(TK key)
        {
            return base.ContainsKey(key);
        }

        /// <summary>
        /// Copies the keys into a fresh array, so later changes to the map do not affect the
        /// result; order is the dictionary's enumeration order.
        /// </summary>
        new public TK[] getKeys()
        {
            TK[] keysArray = new TK[Keys.Count];
            Keys.CopyTo(keysArray, 0);
            return keysArray;
        }

        new public TV[] getValues()
        {
            TV[] valuesArray = new TV[Values.Count];
            Values.CopyTo(valuesArray, 0);
            return valuesArray;

        }

        #region IXmlSerializable Members

        new public XmlSchema GetSchema()
        {
            return null;
        }

        new public void ReadXml(XmlReader reader)
        {
            XmlSerializer keyserializer = new XmlSerializer(typeof(TK));
            XmlSerializer valueserializer = new XmlSerializer(typeof(TV));

            bool wasEmpty = reader.IsEmptyElement;
            reader.Read();

            if (wasEmpty)
                return;
                                                       
            // Loops until the wrapper's end tag; MoveToContent at the end of each pass skips
            // whitespace and comments so NodeType shows the next item or the end tag.
            while (reader.NodeType != XmlNodeType.EndElement)
            {
                reader.ReadStartElement("item");

                reader.ReadStartElement("key");
                TK key = (TK)keyserializer.Deserialize(reader);
                reader.ReadEndElement();

                reader.ReadStartElement("value");
                TV value = (TV)valueserializer.Deserialize(reader);
                reader.ReadEndElement();

                this.Add(key, value);

                reader.ReadEndElement();
                reader.MoveToContent();
            };
            // Consumes the map's own end tag so the reader stands after the element, as the
            // caller's serializer expects.
            reader.ReadEndElement();
        }

        new public void WriteXml(XmlWriter writer)
        {
            XmlSerializer keyserializer = new XmlSerializer(typeof(TK));
            XmlSerializer valueserializer = new XmlSerializer(typeof(TV));
            
            // Writes only the items; the enclosing element is written by whoever serializes the
            // map.
            foreach (TK key in Keys)
            {
                writer.WriteStartElement("item");

                writer.WriteStartElement("key");
                keyserializer.Serialize(writer, key);
                writer.WriteEndElement();

                writer.WriteStartElement("value");
                TV value = this[key];
                valueserializer.Serialize(writer, value);
                writer.WriteEndElement();

                writer.WriteEndElement();
            }
        }

        #endregion
    }
}
