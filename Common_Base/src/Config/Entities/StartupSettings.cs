/*
 * Serializable settings object that records whether this is the first application startup and
 * holds a version string. The get/set/is methods and the properties read and write the same two
 * fields, so either access path gives the same values.
 */
using System;

using Common_Base.Config.Entities.Interfaces;
using EvraRia.Util;

namespace Common_Base.Config.Entities
{
    [global::System.Serializable]
    public class StartupSettings : IStartupSettings, ICloneable
    {
        /// <summary>
        /// Starts as true, so a new instance counts as a first startup until something sets it to
        /// false.
        /// </summary>
        private bool firstApplicationStartup = true;
        private String version;



        public object Clone()
        {
            return ObjectUtilsJN.shallowCopy(this);
        }

        public void setFirstApplicationStartup(bool value)
        {
            firstApplicationStartup = value;
        }

        public void setVersion(String value)
        {
            version = value;
        }

        public String getVersion()
        {
            return version;
        }

        public bool isFirstApplicationStartup()
        {
            return firstApplicationStartup;
        }

        public String Version
        {
            get { return getVersion(); }
            set { setVersion(value); }
        }

        public bool IsFirstApplicationStartup
        {
            get { return firstApplicationStartup; }
            set { firstApplicationStartup = value; }
        }
    }
}
