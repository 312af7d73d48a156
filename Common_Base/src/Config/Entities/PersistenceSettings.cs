/*
 * Holds the persistence configuration: a ClassReference to the provider type, a persistence target
 * and a file name. Each value can be reached through a get/set method pair and through a property
 * over the same field. Clone copies all three into a new instance.
 */
using System;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;

namespace Common_Base.Config.Entities
{
    public class PersistenceSettings : IPersistenceSettings, ICloneable
    {
        private ClassReference persistenceProvider;        
        private PersistenceTarget persistenceTarget;
        private String fileName;

        /// <summary>
        /// A new instance always names the XML provider in Common_Base.dll, so a provider is set
        /// before any configuration is applied. The target keeps its enum default and the file name
        /// stays null.
        /// </summary>
        public PersistenceSettings()
        {
            persistenceProvider = new ClassReference();
            persistenceProvider.setClassName("Common_Base.Persistence.XMLPersistenceProvider");
            persistenceProvider.setAssemblyName("Common_Base.dll");
        }

        /// <summary>
        /// The copy receives the same ClassReference object as this instance, not a new one, so
        /// changing its class or assembly name through either instance shows in both.
        /// </summary>
        public object Clone()
        {
            PersistenceSettings persistenceSettings = new PersistenceSettings();
            persistenceSettings.setPersistenceProvider(getPersistenceProvider());
            persistenceSettings.setFileName(getFileName());
            persistenceSettings.setPersistenceTarget(getPersistenceTarget());
            return persistenceSettings;
        }

        public void setPersistenceProvider(ClassReference value)
        {
            persistenceProvider = value;
        }

        public ClassReference getPersistenceProvider()
        {
            return persistenceProvider;
        }

        public void setPersistenceTarget(PersistenceTarget value)
        {
            persistenceTarget = value;
        }

        public PersistenceTarget getPersistenceTarget()
        {
            return persistenceTarget;
        }

        public void setFileName(String value)
        {
            fileName = value;
        }

        public String getFileName()
        {
            return fileName;
        }

        public ClassReference PersistenceProvider
        {
            get { return persistenceProvider; }
            set { persistenceProvider = value; }
        }

        public PersistenceTarget PersistenceTarget
        {
            get { return persistenceTarget; }
            set { persistenceTarget = value; }
        }

        public String FileName
        {
            get { return fileName; }
            set { fileName = value; }
        }
    }
}
