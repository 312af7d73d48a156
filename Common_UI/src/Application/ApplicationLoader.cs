/*
 * Drives the start of the desktop application. It shows optional startup and splash forms and runs
 * the configured startup tasks. It then checks that the data drive is reachable and that the
 * licence is valid, and only after that builds controller, view and module navigation from class
 * references in the application definition. It wires these three to each other and runs the view
 * as the main form. Every pluggable part is created through erzeugeInstanz, which yields null when
 * no class is configured, and the created forms are kept in fields so the matching close methods
 * can find them later.
 */
using System;
using System.IO;
using System.Diagnostics;
using System.Text;
using System.Threading;
using System.Windows.Forms;

using System.Runtime.InteropServices;

using EvraRia.Collection;
using EvraRia.IO;

using Common_Base.Application;
using Common_Base.Application.Interfaces;
using Common_Base.Config;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Config.Entities.Types;

using Common_UI.Application.Interfaces;
using Common_UI.LizenzCheck.Interface;
using Common_UI.LizenzCheck;
using Common_UI.Updatemanager;

using Common_Base_Calc.Types.Enums;

using Common_Core.UserConfig;
using Common_Core.UserConfig.Util;

using Common_Core.ApplicationContext;

using Common_UI.Util;

namespace Common_UI.Application
{
    public class ApplicationLoader
    {
        /// <summary>
        /// Controller, view and module navigation built in basicApplicationStart; they are assigned
        /// only on the valid-licence path and stay null otherwise.
        /// </summary>
        private IController controllerInstance;
        private IView viewInstance;
        private IModulNavigation navigationInstance;
        private ILizenzCheck lizenzCheck;

        /// <summary>
        /// Forms created from the application definition; each stays null when no class is
        /// configured, and the matching close method then does nothing.
        /// </summary>
        private Form splashScreen;
        private Form startupScreen;
        private Form lizenzInfoScreen;
        private Form lizenzExpiredScreen;

        public ApplicationLoader() { }

        /// <summary>
        /// Startet die Applikation
        /// </summary>
        /// <param name="commandLineArgs">Kommandozeilenparameter.</param>
        public void startApplication(string[] commandLineArgs)
        {
            // Stays null unless a /TOOL argument names a module; null later means the normal start
            // without a preselected module.
            ProgrammModul programmModul = null;
            foreach (string commandLineArg in commandLineArgs)
            {
                // The test is case-insensitive and matches the text anywhere in the argument; if
                // several arguments match, the last one wins.
                if (commandLineArg.ToUpper().Contains("/TOOL")) // enthält Programmmodul und wird als zu öffnendes Modul gelesen
                {
                    // The module key is the upper-cased text after the first '=', e.g. "/tool=abc"
                    // looks up "ABC"; without '=' IndexOf gives -1, so Substring(0) passes the
                    // whole upper-cased argument.
                    programmModul = ConfigManager.getInstance().getApplicationDefinition().
                                     getProgrammModul(commandLineArg.ToUpper().Substring(commandLineArg.IndexOf("=") + 1));
                }
            }

            basicApplicationStart(programmModul);
        }

        /// <summary>
        /// Startet die Applikation
        /// </summary>
        public void startApplication()
        {
            // Same start path as the overload with arguments, only without a preselected module.
            basicApplicationStart(null);
        }

        private void basicApplicationStart(ProgrammModul programmModul)
        {
            // The startup screen appears first and stays visible while first-start and regular
            // startup tasks run; the splash screen, drive check and licence check follow only
            // afterwards.
            showStartupScreen();
            doTasksAtFirstStartup();
            doTasksAtStartup();
            checkPreviousInstance();

            if (ConfigManager.getInstance().getApplicationDefinition().isShowSplashScreen())
            {
                showSplashScreen();
            }
            
            // If the data drive cannot be reached, checkDrive has already shown a message and the
            // method returns here, so no main objects are created and Application.Run is never
            // called.
            if (!checkDrive())
            {
                return;
            }

            // checkLizenz is true when licence checking is switched off, otherwise only if the
            // licence is not expired and the info screen was confirmed with OK.
            if (checkLizenz())
            {
                closeSplashScreen();
                closeStartupScreen();
                // May show a warning box and a modal update dialog; both block here before the
                // controller, view and navigation exist.
                checkOnlineUpdate();

                

                // All three classes come from the application definition; the view must also be a
                // Form and implement IApplicationNavigation, because it is cast to both further
                // down.
                controllerInstance = (IController)erzeugeInstanz(ConfigManager.getInstance().getApplicationDefinition().getController());
                viewInstance = (IView)erzeugeInstanz(ConfigManager.getInstance().getApplicationDefinition().getView());
                navigationInstance = (IModulNavigation)erzeugeInstanz(ConfigManager.getInstance().getApplicationDefinition().getModulNavigation());

                // Wiring is two-way: view, controller and navigation each receive references to
                // the others, and the controller also gets the application definition, all before
                // applicationStarted is called.
                viewInstance.registerController(controllerInstance);
                viewInstance.addModulNavigation(navigationInstance);

                controllerInstance.registerApplicationDefinition(ConfigManager.getInstance().getApplicationDefinition());
                controllerInstance.registerModulNavigation(navigationInstance);
                controllerInstance.registerApplicationNavigation((IApplicationNavigation)viewInstance);
                controllerInstance.registerView(viewInstance);

                navigationInstance.registerController(controllerInstance);

                // A module from the command line switches off the start page in the UI settings
                // and is handed to the controller so it is opened directly.
                if (programmModul != null)
                {
                    ConfigManager.getInstance().getApplicationSettings().getUiSettings().setShowStartseite(false);
                    controllerInstance.applicationStarted(viewInstance.getIsUnternehmen(), programmModul);
                }
                else
                {
                    controllerInstance.applicationStarted(viewInstance.getIsUnternehmen());
                }
            }
            else
            {
                closeLizenzInfoScreen();
                closeSplashScreen();
                closeStartupScreen();

                showLizenzExpiredScreen();
                // Returns before Application.Run, so the process exits after the expired screen.
                return;
            }

            // Blocks in the message loop until the view form is closed; reached only on the
            // valid-licence path.
            System.Windows.Forms.Application.Run((Form)viewInstance);
        }

        /// <summary>
        /// Win32 call used by checkPreviousInstance to bring another process's main window to the
        /// foreground.
        /// </summary>
        [DllImport("User32.dll")]
        private static extern Boolean SetForegroundWindow(IntPtr hWnd);

        /// <summary>
        /// Creates an object from a configured class reference; a missing reference or an empty
        /// class name yields null, which the show methods treat as "no such screen".
        /// </summary>
        private object erzeugeInstanz(ClassReference eintrag)
        {
            if (eintrag != null)
            {
                if (eintrag.getClassName().Length > 0)
                {
                    return ClassReference.instantiate(eintrag);
                }
            }
            return null;
        }

        private void showSplashScreen()
        {
            // A splash screen without a configured class is simply skipped.
            splashScreen = (Form)erzeugeInstanz(ConfigManager.getInstance().getApplicationDefinition().getSplashScreen());
            if (splashScreen == null)
            {
                return;
            }
            splashScreen.Show();
            splashScreen.Visible = true;
            // DoEvents processes pending messages so the new form is painted before the startup
            // work continues on this thread.
            System.Windows.Forms.Application.DoEvents();
        }

        private void closeSplashScreen()
        {
            if (splashScreen == null)
            {
                return;
            }
            // Waits five seconds before closing, so the splash stays up at least that long; the UI
            // thread is blocked during the wait.
            Thread.Sleep(5000);
            splashScreen.Close();
        }

        private void showStartupScreen()
        {
            startupScreen = (Form)erzeugeInstanz(ConfigManager.getInstance().getApplicationDefinition().getStartupScreen());
            if (startupScreen == null)
            {
                return;
            }
            startupScreen.Show();
            startupScreen.Visible = true;
            System.Windows.Forms.Application.DoEvents();
        }

        private void closeStartupScreen()
        {
            if (startupScreen == null)
            {
                return;
            }
            startupScreen.Close();
        }

        /// <summary>
        /// Returns OK when no info screen is configured, so a valid licence then passes without a
        /// dialog.
        /// </summary>
        private DialogResult showLizenzInfoScreen()
        {
            lizenzInfoScreen = (Form)erzeugeInstanz(ConfigManager.getInstance().getApplicationDefinition().getLizenzInfoScreen());
            if (lizenzInfoScreen == null)
            {
                return DialogResult.OK;
            }
            // ShowDialog blocks until the user closes the form; checkLizenz treats any result
            // other than OK as a refused start.
            DialogResult result = lizenzInfoScreen.ShowDialog();
            System.Windows.Forms.Application.DoEvents();
            return result;
        }

        private void closeLizenzInfoScreen()
        {
            if (lizenzInfoScreen == null)
            {
                return;
            }
            // Same five-second wait as closeSplashScreen; the field is only set when the info
            // screen was shown, i.e. the licence was valid but the dialog was not confirmed with
            // OK.
            Thread.Sleep(5000);
            lizenzInfoScreen.Close();
        }

        private void showLizenzExpiredScreen()
        {
            lizenzExpiredScreen = (Form)erzeugeInstanz(ConfigManager.getInstance().getApplicationDefinition().getLizenzExpiredScreen());
            if (lizenzExpiredScreen == null)
            {
                return;
            }
            // Modal, so the expired notice blocks until the user closes it; afterwards
            // basicApplicationStart returns.
            lizenzExpiredScreen.ShowDialog();
            System.Windows.Forms.Application.DoEvents();
        }

        private void checkPreviousInstance()
        {
            Process[] processList = Process.GetProcessesByName(Process.GetCurrentProcess().ToString());
            // If any process matches, the first match is taken and its main window activated.
            if (processList.Length > 0)
            {
                // Brings the window to the top whose handle is v
                Process previousInstanceProcess = processList[0];
                SetForegroundWindow(previousInstanceProcess.MainWindowHandle);
            }
        }

        private void doTasksAtFirstStartup()
        {
            // First-start tasks run only when the startup settings report a first application
            // start.
            if (!ConfigManager.getInstance().getStartupSettings().isFirstApplicationStartup())
            {
                return;
            }
            
            ITasksAtFirstStartup tasksAtFirstStartup = (ITasksAtFirstStartup)erzeugeInstanz(ConfigManager.getInstance().getApplicationDefinition().getTasksAtFirstStartup());
            tasksAtFirstStartup.doTasksAtFirstStartup();
        }

        private void doTasksAtStartup()
        {
            // Regular startup tasks run on every start, after the first-start tasks.
            ITasksAtStartup tasksAtStartup = (ITasksAtStartup)erzeugeInstanz(ConfigManager.getInstance().getApplicationDefinition().getTasksAtStartup());
            tasksAtStartup.doTasksAtStartup();
        }

        private bool checkLizenz()
        {
            if (ConfigManager.getInstance().getApplicationDefinition().isCheckLizenz())
            {
                bool lizenzOk = false;

                // A file upd.dat in the common config path selects LizenzCheckFixesLaufzeitEnde
                // instead of the checker class named in the application definition.
                if (FileUtilJN.existsFile(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "upd.dat"))
                {
                    lizenzCheck = new LizenzCheckFixesLaufzeitEnde();
                }
                else
                {
                    lizenzCheck = (ILizenzCheck)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getLizenzChecker());
                }

                // Without a checker instance lizenzOk stays false and the start is refused.
                if (lizenzCheck != null)
                {
                    lizenzOk = !lizenzCheck.isLicenseExpired();
                }

                // Even a valid licence fails when the info screen returns anything other than OK,
                // e.g. when the user cancels it.
                if (lizenzOk)
                {
                    DialogResult result = showLizenzInfoScreen();
                    if (result != DialogResult.OK)
                    {
                        lizenzOk = false;
                    }
                }
                return lizenzOk;
            }
            
            // With licence checking disabled in the application definition the start always
            // proceeds.
            return true;
        }

        private bool checkDrive()
        {
            #region Prüfung des Laufwerks
            
            bool driveOk;
            string messageBoxText, messageBoxCaption;

            driveOk = true;

            // The message text is built before the check; GetDirectoryRoot only parses the path,
            // e.g. "X:\Daten\App" gives "X:\".
            messageBoxCaption = ConfigManager.getInstance().getApplicationSettings().getApplicationName() + " kann nicht gestartet werden!";
            messageBoxText = "Leider kann " +
                                ConfigManager.getInstance().getApplicationSettings().getApplicationName() +
                                " nicht gestartet werden, da eine Verbindung zu Ihrem Laufwerk " +
                                Directory.GetDirectoryRoot(ConfigManager.getInstance().getApplicationSettings().getCommonPathApplicationData()) +
                                " nicht hergestellt werden konnte. Wenden Sie sich ggf. an Ihren technischen Support.";

            // The drive counts as reachable exactly when the common application data directory
            // exists.
            if (!Directory.Exists(ConfigManager.getInstance().getApplicationSettings().getCommonPathApplicationData()))
            {
                MessageBox.Show(messageBoxText, messageBoxCaption);
                driveOk = false;
            }
            #endregion

            return driveOk;
        }

        private void checkOnlineUpdate()
        {
            // Both the user's setting and the UI setting for the online update menu item must be
            // on; otherwise neither the warning nor the update check runs.
            if (UserConfigManager.getInstance().getCustomSettings().isCheckOnlineUpdate() &&
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_OnlineUpdate())
            {
                // The warning is shown only when the last update failed and the configured
                // reminder span has elapsed.
                if (isOnlineUpdateWarningTimeSpanElapsed())
                {
                    showOnlineUpdateWarning();

                    // Storing the current calculation date as the last warning date and saving the
                    // settings restarts the reminder span, so the warning does not reappear on the
                    // next start.
                    UserConfigManager.getInstance().getCustomSettings().setLetzerOnlineUpdateWarnhinweis(
                        AppContextProvider.getApplicationContext().getBerechnungsdatum());
                    CustomSettingsUtil.save(UserConfigManager.getInstance().getCustomSettings());
                }

                // Independent of the warning: whenever UpdateChecker reports an update, the
                // configured update manager is shown modally.
                if (UpdateChecker.checkForUpdate())
                {
                    IUpdatemanager updateManager = (IUpdatemanager)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getUpdatemanager());
                    updateManager.ShowDialog();
                }
            }
        }

        /// <summary>
        /// Zeigt dem Nutzer einen Warnhinweis an, dass die automatische Prüfung auf ein Online-Update nicht durchgeführt werden konnte.
        /// </summary>
        private void showOnlineUpdateWarning()
        {
            StringBuilder warnungshinweistext = new StringBuilder();
            warnungshinweistext.Append("Die automatische Prüfung auf ein Online-Update kann leider nicht durchgeführt werden.\n");
            warnungshinweistext.Append("Bitte überprüfen Sie demnächst Ihre Online-Verbindung, damit die Prüfung wieder vollzogen werden kann.\n\n");
            warnungshinweistext.Append("Haben Sie auf Ihren PC/Notebook generell keine Online-Verbindung, können Sie auch telefonisch nachfragen, ob ein neues Update bereit liegt.\n");
            warnungshinweistext.Append("(Hotline: 0900/ 00 00 00; 24 Cent/ min aus dem deutschen Festnetz - abweichende Mobilfunkpreise sind möglich)");

            MessageBox.Show(warnungshinweistext.ToString(), 
                ConfigManager.getInstance().getApplicationSettings().getApplicationName(), 
                MessageBoxButtons.OK, 
                MessageBoxIcon.Information);
        }

        /// <summary>
        /// Diese Methode ermittelt, ob der im Nutzer Einstellungen hinterlegte Prüfungszeitraum für Warnungen, dass bei der letzten Prüfung der Online-Update-Funktion keine Serververbindung existiert hat, abgestochen.
        /// </summary>
        private bool isOnlineUpdateWarningTimeSpanElapsed()
        {
            // After a successful last update no warning is due, whatever the reminder setting.
            if(UserConfigManager.getInstance().getCustomSettings().isLetztesUpdateErfolgreich())
            {
                return false;
            }

            // Starts false, so NIE and any unlisted reminder value yield no warning. Example:
            // ZWEI_WOCHEN with 10 days gives false and with 14 days true; EIN_MONAT needs 30 days.
            bool warningTimeSpanElapsed = false;
            OnlineUpdateErinnerungsZeitraum reminderTimespan = UserConfigManager.getInstance().getCustomSettings().getOnlineUpdateErinnerungsZeitraum();
            // Day value taken via getDay() from the difference between the calculation date and
            // the date of the last warning.
            int differenceInDaysBetweenLastWarningAndToday = AppContextProvider.getApplicationContext().getBerechnungsdatum().subtract(UserConfigManager.getInstance().getCustomSettings().getLetzerOnlineUpdateWarnhinweis()).getDay();

            // überprüfung, ob der für die Warnungen bei fehlenden OnlineUpdate-Server-Verbindung abgelaufen ist
            if (reminderTimespan.Equals(OnlineUpdateErinnerungsZeitraum.EINE_WOCHE) && differenceInDaysBetweenLastWarningAndToday >= 7)
            {
                warningTimeSpanElapsed = true;                
            }
            else if (reminderTimespan.Equals(OnlineUpdateErinnerungsZeitraum.ZWEI_WOCHEN) && differenceInDaysBetweenLastWarningAndToday >= 14)
            {
                warningTimeSpanElapsed = true;                
            }
            else if (reminderTimespan.Equals(OnlineUpdateErinnerungsZeitraum.EIN_MONAT) && differenceInDaysBetweenLastWarningAndToday >= 30)
            {
                warningTimeSpanElapsed = true;
            }
            else if (reminderTimespan.Equals(OnlineUpdateErinnerungsZeitraum.NIE))
            {
                warningTimeSpanElapsed = false;
            }

            return warningTimeSpanElapsed;
        }

        /// <summary>
        /// Appends a new, default-constructed module to the program list of the shared application
        /// definition.
        /// </summary>
        public void addEmptyProgrammModul()
        {
            ConfigManager.getInstance().getApplicationDefinition().getProgramme().add(new ProgrammModul());
        }
    }
}
