/*
 * Holds proxy host, port, user, password and an on/off flag for serialization, and keeps one
 * static change-notification delegate that all instances share. Each property forwards to a
 * get/set method pair. Setters store values as given, while getters trim them. Save helpers call
 * doDataChangedEvent after writing, which runs whatever handler was last registered, whichever
 * instance changed.
 */
using System;
using Common_Base.Delegates;
using EvraRia.Util;

namespace Common_Core.UserConfig.Entities
{
    [Serializable]
    public class ProxySettings : ICloneable
    {
        /// <summary>
        /// Fields start as String.Empty, so getters return "" rather than null until a setter
        /// stores null.
        /// </summary>
        private string proxyIP = String.Empty;
        private string proxyPort = String.Empty;
        private string proxyUser = String.Empty;
        private string proxyPassword = String.Empty;
        private Boolean useProxy;
        /// <summary>
        /// Static, so one handler serves every ProxySettings instance and survives replacing the
        /// instance held by UserConfig.
        /// </summary>
        private static DataChanged dataChanged;

        public ProxySettings()
        {
        }

        public Boolean UseProxy
        {
            get { return this.isUseProxy(); }
            set { this.setUseProxy(value); }
        }

        public String ProxyIP
        {
            get { return this.getProxyIP(); }
            set { this.setProxyIP(value); }
        }

        public String ProxyPort
        {
            get { return this.getProxyPort(); }
            set { this.setProxyPort(value); }
        }

        public String ProxyUser
        {
            get { return this.getProxyUser(); }
            set { this.setProxyUser(value); }
        }

        public String ProxyPassword
        {
            get { return this.getProxyPassword(); }
            set { this.setProxyPassword(value); }
        }

        public static event DataChanged DataChangedEvent
        {
            add { dataChanged += value; }
            remove { dataChanged -= value; }
        }

        public object Clone()
        {
            return ObjectUtilsJN.shallowCopy(this);
        }

        public void setUseProxy(Boolean value)
        {
            this.useProxy = value;
        }

        public Boolean isUseProxy()
        {
            return this.useProxy;
        }

        public void setProxyIP(String value)
        {
            this.proxyIP = value;
        }

        public String getProxyIP()
        {
            if (!StringUtilJN.isNullOrEmpty(this.proxyIP))
            {
                return this.proxyIP.Trim();
            }
            return this.proxyIP;
        }

        public void setProxyPort(String value)
        {
            this.proxyPort = value;
        }

        public String getProxyPort()
        {
            if (!StringUtilJN.isNullOrEmpty(this.proxyPort))
            {
                return this.proxyPort.Trim();
            }
            return this.proxyPort;
        }

        public void setProxyUser(String value)
        {
            this.proxyUser = value;
        }

        public String getProxyUser()
        {
            if (!StringUtilJN.isNullOrEmpty(this.proxyUser))
            {
                return this.proxyUser.Trim();
            }
            return this.proxyUser;
        }

        public void setProxyPassword(String value)
        {
            this.proxyPassword = value;
        }

        public String getProxyPassword()
        {
            if (!StringUtilJN.isNullOrEmpty(this.proxyPassword))
            {
                return this.proxyPassword.Trim();
            }
            return this.proxyPassword;
        }

        #region --Magic--

        /// <summary>
        /// Instance method, but it reads the static delegate, so the answer is the same for every
        /// instance.
        /// </summary>
        public Boolean isDataChangedEventNULL()
        {
            if (dataChanged == null)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// The shared delegate is cleared first, so the check below always passes. Registering
        /// therefore replaces any earlier handler and leaves exactly the given one. The field is
        /// qualified because the parameter has the same name.
        /// </summary>
        public void registerDataChangedEvent(DataChanged dataChanged)
        {
            ProxySettings.dataChanged = null;
            if (this.isDataChangedEventNULL())
            {
                DataChangedEvent += dataChanged;
            }
        }

        /// <summary>
        /// A single -= removes only one occurrence of the handler, so removal repeats until the
        /// delegate reference stops changing. This removes every copy, and it ends after one pass
        /// when the handler was not registered.
        /// </summary>
        public void deregisterDataChangedEvent(DataChanged dataChanged)
        {
            DataChanged before;
            do
            {
                before = ProxySettings.dataChanged;
                DataChangedEvent -= dataChanged;
            }
            while (!Object.ReferenceEquals(before, ProxySettings.dataChanged));
        }

        /// <summary>
        /// Does nothing while no handler is registered.
        /// </summary>
        public void doDataChangedEvent()
        {
            if (dataChanged != null)
            {
                dataChanged();
            }
        }

        #endregion
    }
}
