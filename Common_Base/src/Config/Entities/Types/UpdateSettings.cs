/*
 * Stores update settings as plain values: a version file, a download file and a target file, a
 * download URL, optional login data and optional proxy data. Each value sits in a private field
 * with a get/set method pair. Five of them (version file, download URL, authentication flag,
 * username, password) are also exposed as public properties that read and write the very same
 * field, so a change made through either route is seen by the other. Nothing here validates or
 * connects the values; the [Serializable] class only holds them.
 */
using System;

namespace Common_Base.Config.Entities.Types
{
    /* UpdateSettings, Öffentliche Klasse */
    [Serializable]
    public class UpdateSettings
    {
        /* Attribute */
        private string downloadFile = string.Empty;
        private string targetFile = string.Empty;
        private string versionFile = string.Empty;
        private string downloadUrl = string.Empty;
        /// <summary>
        /// authenticationRequired and useProxy default to false, and this class neither clears nor
        /// requires the credential and proxy fields because of them.
        /// </summary>
        private bool authenticationRequired;
        private string username = string.Empty;
        private string password = string.Empty;
        private bool useProxy;
        private string proxyIP = string.Empty;
        /// <summary>
        /// proxyPort has no initialiser and is kept as text, so getProxyPort returns null rather
        /// than an empty string until setProxyPort is called. No port-number check is done.
        /// </summary>
        private string proxyPort;
        private string proxyUser = string.Empty;
        /// <summary>
        /// proxyPassword likewise starts null, while proxyUser starts empty.
        /// </summary>
        private string proxyPassword;


        /* Konstruktoren */

        public UpdateSettings()
        {
        }

        /* Methoden */

        public void setVersionFile(string value)
        {
            versionFile = value;
        }

        public String getVersionFile()
        {
            return versionFile;
        }

        public void setDownloadUrl(string value)
        {
            downloadUrl = value;
        }

        public String getDownloadUrl()
        {
            return downloadUrl;
        }

        public void setDownloadFile(string value)
        {
            downloadFile = value;
        }

        public String getDownloadFile()
        {
            return downloadFile;
        }

        public void setTargetFile(string value)
        {
            targetFile = value;
        }

        public String getTargetFile()
        {
            return targetFile;
        }

        public void setAuthenticationRequired(bool value)
        {
            authenticationRequired = value;
        }

        public bool isAuthenticationRequired()
        {
            return authenticationRequired;
        }

        public void setUsername(string value)
        {
            username = value;
        }

        public String getUsername()
        {
            return username;
        }

        public void setPassword(string value)
        {
            password = value;
        }

        public String getPassword()
        {
            return password;
        }

        public void setUseProxy(bool value)
        {
            useProxy = value;
        }

        public bool isUseProxy()
        {
            return useProxy;
        }

        public void setProxyIP(string value)
        {
            proxyIP = value;
        }

        public String getProxyIP()
        {
            return proxyIP;
        }

        public void setProxyPort(string value)
        {
            proxyPort = value;
        }

        public String getProxyPort()
        {
            return proxyPort;
        }

        public void setProxyUser(string value)
        {
            proxyUser = value;
        }

        public String getProxyUser()
        {
            return proxyUser;
        }

        public void setProxyPassword(string value)
        {
            proxyPassword = value;
        }

        public String getProxyPassword()
        {
            return proxyPassword;
        }

        /// <summary>
        /// Only the five properties below exist, so code that works with public properties sees
        /// neither the download and target file nor any proxy value.
        /// </summary>
        public String VersionFile
        {
            get { return versionFile; }
            set { versionFile = value; }
        }

        public String DownloadUrl
        {
            get { return downloadUrl; }
            set { downloadUrl = value; }
        }

        public bool AuthenticationRequired
        {
            get { return authenticationRequired; }
            set { authenticationRequired = value; }
        }

        public String Username
        {
            get { return username; }
            set { username = value; }
        }

        public String Password
        {
            get { return password; }
            set { password = value; }
        }
    }
}
