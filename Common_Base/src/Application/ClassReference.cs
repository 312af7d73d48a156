/*
 * Names a type by class name and assembly name, both starting as empty strings, and creates an
 * instance of it on demand. Each name can be reached through a property, which XmlSerializer
 * writes under the element names KlassenName and AssemblieName. It can also be reached through a
 * get/set method pair over the same field.
 */
using System;
using System.Xml.Serialization;
using EvraRia.Util;
using Common_Base.Config;

namespace Common_Base.Application
{
    [Serializable]
    public class ClassReference
    {
        private String className = String.Empty;
        private String assemblyName = String.Empty;

        /// <summary>
        /// Returns null for a null reference without touching ConfigManager. Otherwise the
        /// application settings must already be loaded, because the startup path read from them is
        /// passed with both names to ObjectUtilsJN.createInstance.
        /// </summary>
        public static Object instantiate(ClassReference classReference) {
            if (classReference == null) {
                return null;                
            }
            String applicationStartPath = ConfigManager.getInstance().getApplicationSettings().getApplicationStartupPath();            
            return ObjectUtilsJN.createInstance(classReference.getClassName(), classReference.getAssemblyName(), applicationStartPath);
        }

        [XmlElement(ElementName = "KlassenName")]
        public String ClassName
        {
            get { return className; }
            set { className = value; }
        }

        public void setClassName(String value)
        {
            className = value;
        }

        public String getClassName()
        {
            return className;
        }

        [XmlElement(ElementName = "AssemblieName")]
        public String AssemblyName
        {
            get { return assemblyName; }
            set { assemblyName = value; }
        }

        public void setAssemblyName(String value)
        {
            assemblyName = value;
        }

        public String getAssemblyName()
        {
            return assemblyName;
        }
    }
}
