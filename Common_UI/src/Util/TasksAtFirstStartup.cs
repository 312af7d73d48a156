/*
 * Runs one-time setup when the startup settings report the first start of the application. First
 * it converts customer data, backing up the data folder into a zip before the main conversion.
 * Then it copies the shipped configuration into the common config folder while keeping the user's
 * CustomSettings.xml, and reloads the settings objects. Finally it resets the online-update
 * reminder values and saves them. A failure in any step is logged at debug level and skips every
 * later step.
 */
using System;
using ICSharpCode.SharpZipLib.Zip;
using Common_Base.Config;
using Common_Base.Application;
using EvraRia.IO;
using Common_Core.DatenKonvertierung;
using Common_Base.Application.Interfaces;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig.Util;

namespace Common_UI.Util
{
	/// <summary>
	/// Tasks bei einem einem First Startup durchführen
	/// </summary>
	public class TasksAtFirstStartup : ITasksAtFirstStartup
	{
		public TasksAtFirstStartup()
		{
		}

		/// <summary>
		/// Virtual, so a subclass can replace the whole sequence. The order matters: backup before
		/// Converter, and the config copy before the update settings are changed and saved.
		/// </summary>
		public virtual void doTasksAtFirstStartup()
		{
			try
			{
				// When the flag is false, nothing at all is done.
				if (ConfigManager.getInstance().getStartupSettings().isFirstApplicationStartup())
				{
					// Konvertierung durchführen
					ConvertKundendaten converter = (ConvertKundendaten)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getConvertKundendaten());
					// If KundenInfo.xml is missing, the scenario conversion and a full re-read of
					// all customers run first. The check is repeated after the backup, so
					// Converter runs only if the file exists at that point.
					bool existsFile = FileUtilJN.existsFile(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");
		            if (!existsFile)
					{
						converter.ConverterSzenarioInfo();
						Kundenverwaltung.getInstance();
						Kundenverwaltung.alleKundenNeuEinlesen(true, true);
					}
					// The zip is taken before Converter runs, so it holds the data as it was
					// before that conversion.
					saveKundendaten();
					existsFile = FileUtilJN.existsFile(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");
					if (existsFile)
					{
						converter.Converter();
					}
					
					// Daten aus CommonApplicationData in CommonApplicationData im Datenbereich kopieren
					copyCommonApplicationData();
					
					//Datum des Erstaufrufes wird als letzes Update-Check-Datum gespeichert
					UserConfigManager.getInstance().getCustomSettings().setOnlineUpdateErinnerungsZeitraum(OnlineUpdateErinnerungsZeitraum.GESTOPPT);
					// Both the last successful update check and the last update warning are set to
					// the calculation date from the application context, and the reminder period
					// is set to GESTOPPT.
					UserConfigManager.getInstance().getCustomSettings().setLetzerErfolgreicherUpdateCheck(AppContextProvider.getApplicationContext().getBerechnungsdatum());
					UserConfigManager.getInstance().getCustomSettings().setLetzerOnlineUpdateWarnhinweis(AppContextProvider.getApplicationContext().getBerechnungsdatum());
					UserConfigManager.getInstance().getCustomSettings().setLetztesUpdateErfolgreich(true);
					
					CustomSettingsUtil.save(UserConfigManager.getInstance().getCustomSettings());
				}
			}
			catch (Exception ex)
			{
				AppContextProvider.getApplicationContext().getLogger().debug("doTasksAtFirstStartup -> Exception: " + ex);
			}
		}

		/// <summary>
		/// Runs only if the customer data folder exists. It zips the "Data" folder under the common
		/// application data path, including subfolders, into kundendaten.zip in the customer data
		/// folder. The "-kundendaten.zip" filter excludes matching names, so an existing zip is not
		/// packed again. Errors are logged at debug level and not rethrown, so startup continues
		/// without a backup.
		/// </summary>
		private void saveKundendaten()
		{
			if (FileUtilJN.existsFolder(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()))
			{
				try
				{
					string zipFileName = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
						+ "kundendaten.zip";
					FastZip fastZip = new FastZip();
					fastZip.CreateZip(zipFileName, ConfigManager.getInstance().getApplicationSettings().getCommonPathApplicationData() + "Data", true, "-kundendaten.zip", string.Empty);
				}
				catch (Exception ex)
				{
					AppContextProvider.getApplicationContext().getLogger().debug("doTasksAtFirstStartup -> saveKundendaten: " + ex);
				}
			}
		}
		
		/// <summary>
		/// Protected, so subclasses can call it on its own. CustomSettings.xml is copied to
		/// CustomSettings.old, the shipped config folder is copied over the common config folder,
		/// and then the .old file is copied back and deleted. This way the user's custom settings
		/// survive the copy.
		/// </summary>
		protected void copyCommonApplicationData()
		{
			if (FileUtilJN.existsFile(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "CustomSettings.xml"))
	        {
	            FileUtilJN.copyFile(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "CustomSettings.xml", ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "CustomSettings.old", true, false);
	        }
			
			// Built by appending to the application path, so that path must end with a separator.
			string pathToCommonApplicationData = ConfigManager.getInstance().getApplicationSettings().getApplicationPath() + "CommonApplicationData\\Config\\";
			string pathToApplicationData = ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig();
			
			// This copy can replace CustomSettings.xml, which is why that file is saved beforehand
			// and restored afterwards.
			FileUtilJN.copyFolders(pathToCommonApplicationData, pathToApplicationData, true, true, false);
			
			if (FileUtilJN.existsFile(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "CustomSettings.old"))
	        {
				FileUtilJN.copyFile(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "CustomSettings.old", ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "CustomSettings.xml", true, false);
				FileUtilJN.deleteFile(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "CustomSettings.old");
	        }
			
			// CustomSettings, VoreinstellungenNeuKunden, AllgemeingueltigeEinstellungen
			UserConfigManager.getInstance().setCustomSettings(CustomSettingsUtil.getInstance());
			// The three settings objects are replaced by fresh instances from their Util classes
			// after the config files have changed on disk.
			UserConfigManager.getInstance().setVoreinstellungenNeuKunden(VoreinstellungenNeuKundenUtil.getInstance());
			UserConfigManager.getInstance().setAllgemeingueltigeEinstellungen(AllgemeingueltigeEinstellungenUtil.getInstance());
		}
	}
}
