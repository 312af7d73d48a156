using System;
using System.Xml;
using System.Xml.Serialization;
using System.Reflection;
using System.Xml.Schema;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten.Serializer
{
	// uses XmlSerializer for actual serialization... but allows for derived classes.
    public class DerivedClassSerializer<T> : IXmlSerializable where T : class
    {
        /// <summary>
        /// Null after the parameterless constructor until ReadXml fills it; WriteXml dereferences
        /// it with no check.
        /// </summary>
        private T anlagewuensche;

        /// <summary>
        /// The parameterless constructor exists because IXmlSerializable types are created empty
        /// before ReadXml runs.
        /// </summary>
        public DerivedClassSerializer()
        {
        }

        public DerivedClassSerializer(T anlagewuensche)
        {
            this.anlagewuensche = anlagewuensche;
        }

        /// <summary> Wraps the object in a serializer. </summary>
        /// <param name="ziele"></param>
        /// <returns> null if ziele == null</returns>
        public static implicit operator DerivedClassSerializer<T>(T ziele)
        {
            // Keeps null as null, so a missing object stays an absent element and no empty wrapper
            // is written.
            if (ziele == null)
            {
                return null;
            }
            else
            {
                return new DerivedClassSerializer<T>(ziele);
            }
        }

        /// <summary> Returns the wrapped object. </summary>
        /// <param name="ziele"></param>
        /// <returns> null if ziele == null</returns>
        public static implicit operator T(DerivedClassSerializer<T> ziele)
        {
            // Lets callers assign the wrapper straight back to T; a null wrapper gives null, not
            // an exception.
            if (ziele == null)
            {
                return null;
            }
            else
            {
                return ziele.Anlagewuensche;
            }
        }

        public T Anlagewuensche
        {
            get
            {
                return anlagewuensche;
            }
        }

        public XmlSchema GetSchema()
        {
            // IXmlSerializable expects null from GetSchema; the real shape is set by WriteXml.
            return null;
        }

        public void ReadXml(XmlReader reader)
        {
            // Both attributes have to be read before ReadStartElement moves the reader past this
            // element.
            String assembly = reader.GetAttribute("assembly");
            String type = reader.GetAttribute("type");
            Assembly assemblyInstance;
            Type typeInstance;

            // Überprüfen, ob die Assembly angegeben wurde.
            // Falls ja wird zunächst auf dieser die LoadMethode ausgeführt, die den
            // Typ der Klasse bestimmt und somit auch die Serialisierung vornehmen kann.
            bool hasTypeAssemblyInfo = false;

            // Only a complete pair of attributes chooses the runtime type; if either is missing or
            // empty, T is used and no wrapper element is consumed.
            if (!StringUtilJN.isNullOrEmpty(assembly) && !StringUtilJN.isNullOrEmpty(type))
            {
                // Throws if the named assembly cannot be loaded.
                assemblyInstance = System.Reflection.Assembly.Load(assembly);
                typeInstance = assemblyInstance.GetType(type);
                // Rejects types that cannot be found or that do not derive from T, so the cast
                // below cannot fail.
                if (typeInstance == null || !typeof(T).IsAssignableFrom(typeInstance))
                {
                    throw new XmlException("Type '" + type + "' is not assignable to " + typeof(T).FullName + ".");
                }
                // Steps into the wrapper element so the inner XmlSerializer sees the payload's own
                // root element.
                reader.ReadStartElement();
                hasTypeAssemblyInfo = true;
            }
            else
            {
                typeInstance = typeof(T);
            }

            // XmlSerializer needs the concrete type; with the declared base type, members that
            // only the derived class has would be lost.
            anlagewuensche = (T)new XmlSerializer(typeInstance).Deserialize(reader);

            // Closes the wrapper only if it was opened above, which keeps the reader in step in
            // both cases.
            if (hasTypeAssemblyInfo)
            {
                reader.ReadEndElement(); // closes ds element
            }
        }

        public void WriteXml(XmlWriter writer)
        {
            // The full type name and assembly name are what ReadXml needs to load the same type
            // again.
            writer.WriteAttributeString("type", anlagewuensche.GetType().ToString());
            writer.WriteAttributeString("assembly", anlagewuensche.GetType().Assembly.ToString());
            // Serializing with the runtime type rather than T means members that only derived
            // classes have are written too.
            new XmlSerializer(anlagewuensche.GetType()).Serialize(writer, anlagewuensche);
        }
    }
}
