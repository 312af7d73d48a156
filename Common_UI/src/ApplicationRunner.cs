/*
 * Bootstraps the process before ApplicationLoader takes over. It registers a UI-thread exception
 * handler, creates and initialises the application context and configuration, and rewrites three
 * XML settings files. It then initialises the user configuration, runs an optional callback and
 * enables visual styles. Finally it starts the loader, refusing a second instance when asked to
 * check. Any exception escaping this sequence is logged, and run returns without rethrowing.
 */
using System;
using System.Threading;
using System.Xml;
using System.Xml.XPath;
using System.Windows.Forms;

using EvraRia.IO;
using EvraRia.Logging;

using Common_Core.ApplicationContext;

using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;

using Common_Core.UserConfig;
using Common_Core.Util;

using Common_UI.Application;
using Common_UI.Updatemanager;
using Common_Base.Application.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_UI.Util;

namespace Common_UI
{
    public class ApplicationRunner
    {
        #region Member
        private readonly EvraRia.Logging.Interfaces.ILog log;
        public ApplicationRunner(Type type)
        {
            this.log = LogManager.getLogger(type);
        }

        public delegate void ContextAndConfigInitialized();
        #endregion

        #region run-Methoden
        public void run()
        {
            run(true, null);
        }

        public void run(bool checkForRunningInstance, string[] args = null)
        {
            run(checkForRunningInstance, null, args);
        }

        public void run(bool checkForRunningInstance, ContextAndConfigInitialized initialized, string[] args = null)
        {
            // Registered first so that exceptions on the UI thread during the whole run are logged
            // by handleThreadException instead of reaching the default Windows Forms error dialog.
            System.Windows.Forms.Application.ThreadException += handleThreadException;

            try
            {
                // The context is set before configuration is loaded and initialised only after
                // ConfigManager.init.
                AppContextProvider.setApplicationContext(new Common_Core.ApplicationContext.AppContext());

                // Configuration is read from the conf folder one level above the current working
                // directory.
                ConfigManager.init(@"..\conf", false);
                AppContextProvider.getApplicationContext().init();

                // The three XML files are rewritten in place before UserConfigManager.init runs; a
                // missing file is skipped.
                convertData(ConfigManager.getInstance().getApplicationSettings().getCommonPathBerater() + "Beraterdaten.xml");
                convertData(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "CustomSettings.xml");
                convertData(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "VoreinstellungenNeuKunde.xml");

                UserConfigManager.init();

                SystemSettingsHelper.setSystemToEUR();

                // Optional hook called once context and configuration are ready, before visual
                // styles are enabled and any window is created.
                if (initialized != null)
                {
                    initialized();
                }

                // Both calls must come before the first window is created;
                // SetCompatibleTextRenderingDefault throws otherwise.
                System.Windows.Forms.Application.EnableVisualStyles();
                System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(false);

                ApplicationLoader loader = new ApplicationLoader();
                

                // With the check on, a second instance only logs and shows a notice and then
                // returns; without it the loader always starts, and args decide between the plain
                // start and the /TOOL-aware one.
                if (checkForRunningInstance)
                {
                    if (!InstanzChecker.InstanzIsRunning())
                    {
                        if (args == null)
                        {
                            loader.startApplication();
                        }
                        else
                        {
                            loader.startApplication(args);
                        }
                    }
                    else
                    {
                        string msg = "Eine Instanz des " + ConfigManager.getInstance().getApplicationSettings().getApplicationName() + " wurde bereits gestartet.";
                        log.debug(msg);
                        MessageBox.Show(msg, "Hinweis", MessageBoxButtons.OK);
                    }
                }
                else
                {
                    if (args == null)
                    {
                        loader.startApplication();
                    }
                    else
                    {
                        loader.startApplication(args);
                    }
                }
            }
            catch (Exception e)
            {
                // Exceptions escaping startup end here: they are written to the console and the
                // log, and run returns normally.
                Console.WriteLine("Fehler: " + e);
                Console.WriteLine("Fehler: InnerExecption" + e.InnerException);
                log.error("===== Exception in Main() =====");
                log.error("Exception: ", e);
                log.error("InnerException: ", e.InnerException);
            }
        }

        /// <summary>
        /// Logs an unhandled UI-thread exception; because a handler is registered, the application
        /// keeps running after it.
        /// </summary>
        void handleThreadException(object sender, ThreadExceptionEventArgs e)
        {
            Console.WriteLine("Fehler: " + e.Exception);
            Console.WriteLine("Fehler: InnerExecption" + e.Exception.InnerException);
            log.error("===== Exception in Main() =====");
            log.error("Exception: ", e.Exception);
            log.error("InnerException: ", e.Exception.InnerException);
        }
        #endregion

        #region convertData()
        /// <summary>
        /// Flattens each Value element into its parent: the Value text replaces the parent's
        /// content, which removes the Value element, and the search restarts until none is left.
        /// Example: &lt;Name&gt;&lt;Value&gt;abc&lt;/Value&gt;&lt;/Name&gt; becomes
        /// &lt;Name&gt;abc&lt;/Name&gt;.
        /// </summary>
        private void convertData(string fileName)
        {
            
            if (FileUtilJN.existsFile(fileName))
            {
                XmlDocument doc = new XmlDocument();
                doc.Load(fileName);
                XPathNavigator nav = doc.CreateNavigator();
                XPathNavigator entry = nav.SelectSingleNode("//Value");
                while (entry != null)
                {

                    string val = entry.Value;
                    if (entry.MoveToParent())
                    {
                        entry.SetValue(val);
                    }
                    entry = nav.SelectSingleNode("//Value");
                }
                doc.Save(fileName);
            }

        }
        #endregion
    }
}
