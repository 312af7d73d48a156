using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using Common_Core.UserConfig;
using SyraNor.Client.ClientLink.Configuration;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Interfaces;
using SyraNor.Quotes.QuariNia.Settings;

namespace BriroBex.Common
{
    /// <summary>
    /// The settings the quote engines run with, and the transfer of a calculated quote to the
    /// online proposal (ClientLink), as the quotes program does both.
    /// </summary>
    public class TorleTo
    {
        /// <summary>
        /// Business rules on; the Rates database from the appSetting RatesDatabaseFile, taken
        /// relative to the program's folder unless it is a full path.
        /// </summary>
        public static ConfigSettings getConfigSettings()
        {
            ConfigSettings settings = new ConfigSettings();
            settings.ApplyBusinessRules = true;
            settings.IsRecalculating = true;
            settings.RatesDatabaseFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings["RatesDatabaseFile"]);
            return settings;
        }

        /// <summary>
        /// Sends the quote with broker and optional sections to the ClientLink service (endpoints
        /// and login from the appSettings, proxy from the user's proxy settings) and returns the
        /// retrieval code.
        /// </summary>
        public static string generateClientLink(IQuote quote, Broker broker, IDictionary<string, IDictionary<string, object>> optionalData)
        {
            ClientConfiguration configuration = new ClientConfiguration();
            var proxy = UserConfigManager.getInstance() == null ? null : UserConfigManager.getInstance().getProxySettings();
            if (proxy != null && proxy.isUseProxy())
            {
                string address = proxy.getProxyIP() + ":" + proxy.getProxyPort();
                configuration = string.IsNullOrEmpty(proxy.getProxyUser())
                    ? configuration.WithProxy(address)
                    : configuration.WithProxy(address, proxy.getProxyUser(), proxy.getProxyPassword());
            }
            return configuration.Build().GetClientLink("Berechnungssoftware", quote, broker, optionalData).RetrievalCode;
        }
    }
}
