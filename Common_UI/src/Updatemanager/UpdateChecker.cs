using System;
using System.IO;
using System.Net;
using System.Xml;

using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;

using Common_Core.UserConfig;
using Common_Core.UserConfig.Entities;
using Common_Core.UserConfig.Util;

using EvraRia.Logging;
using EvraRia.Logging.Interfaces;

namespace Common_UI.Updatemanager
{
	/// <summary>
	/// The automatic check at program start: reads the version file from the update server and
	/// tells whether it offers a newer version. The outcome is stored in the user's settings, from
	/// which the start shows its warning after failed checks.
	/// </summary>
	public static class UpdateChecker
	{
		private static readonly ILog log = LogManager.getLogger(typeof(UpdateChecker));

		/// <summary>
		/// Name of the version file below the download URL.
		/// </summary>
		public static string getVersionFile()
		{
			return ConfigManager.getInstance().getApplicationSettings().getUpdateSettings().getVersionFile();
		}

		public static bool checkForUpdate()
		{
			UpdateSettings settings = ConfigManager.getInstance().getApplicationSettings().getUpdateSettings();
			ProxySettings proxy = UserConfigManager.getInstance().getProxySettings();
			settings.setUseProxy(proxy.isUseProxy());
			settings.setProxyIP(proxy.getProxyIP());
			settings.setProxyPort(proxy.getProxyPort());
			settings.setProxyUser(proxy.getProxyUser());
			settings.setProxyPassword(proxy.getProxyPassword());

			CustomSettings custom = UserConfigManager.getInstance().getCustomSettings();
			bool updateAvailable = false;
			try
			{
				XmlDocument xDoc = new XmlDocument();
				using (WebResponse response = DownloadHelper.createRequest(settings, getVersionFile()).GetResponse())
				using (Stream stream = response.GetResponseStream())
				{
					xDoc.Load(stream);
				}

				DownloadVersionUtil versionUtil = new DownloadVersionUtil();
				versionUtil.setUpdateFile(xDoc.SelectSingleNode("DownloadVersionUtil/UpdateFile").InnerText);
				versionUtil.setVersion(xDoc.SelectSingleNode("DownloadVersionUtil/Version").InnerText);
				updateAvailable = versionUtil.isUpdateAvailable();

				custom.setLetzerErfolgreicherUpdateCheck(AppContextProvider.getApplicationContext().getBerechnungsdatum());
				custom.setLetztesUpdateErfolgreich(true);
			}
			catch (Exception e)
			{
				log.error("Prüfung auf ein Online-Update gescheitert", e);
				custom.setLetztesUpdateErfolgreich(false);
			}

			CustomSettingsUtil.save(custom);
			return updateAvailable;
		}
	}
}
