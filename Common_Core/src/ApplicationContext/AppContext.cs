/*
 * Holds the shared state of one application session: the current customer, logger, print settings,
 * calculation date, current user, a flag that suppresses data-change events, a string-keyed bag of
 * arbitrary parameters and per-key maximum string lengths. The logger field starts null, so
 * getLogger returns null until init or setLogger has run. init also moves log4net rolling-file
 * output into the configured logging directory. Every other member stores and returns values as
 * given, with no validation.
 */
using Common_Base.Application;
using Common_Base.Application.Interfaces;
using Common_Base.Config;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.IO;
using EvraRia.Logging;
using EvraRia.Logging.Interfaces;
using EvraRia.Util;
using log4net.Appender;
using System;
using System.IO;
using System.Security.Principal;

namespace Common_Core.ApplicationContext
{
    public class AppContext : IAppContextData, IAppContext
    {
        private Kunde kunde = null;
        private ILog log = null;
        private IPrintSettings printSettings = null;
        private readonly IMapJN<String, Object> genericParameters = new MapJN<String, Object>();

        /// <summary>
        /// Captured once, when the context is constructed, and not re-read on each get. A different
        /// calculation date needs setBerechnungsdatum.
        /// </summary>
        private DateTimeJN berechnungsdatum = DateTimeJN.now();
        /// <summary>
        /// When true, AbstractBaseObject.doDataChangedEvent returns without notifying anyone,
        /// provided this is the context that AppContextProvider hands out.
        /// </summary>
        private bool disableDataChange = false;

        private IPrincipal user = null;
        private IMapJN<String, Int32> maxLengthForString = new MapJN<String, Int32>();
        public void init()
        {

            log = LogManager.getLogger(typeof(AppContext));

            //Pfad zum Log-File ueberschreiben
            ILoggerRepository repository = LogManager.getRepository();
            log4net.Appender.IAppender[] appenders = repository.getAppenders();
            foreach (IAppender appender in appenders)
            {
                // Only rolling-file appenders are changed. RollingFileAppender derives from
                // FileAppender, so the cast below yields a usable FileAppender.
                if (appender is RollingFileAppender)
                {
                    FileAppender fileAppender = appender as FileAppender;
                    // Keeps the configured file name and swaps only its directory; a configured
                    // "...\x.log" becomes "<logging path>\x.log".
                    fileAppender.File = Path.Combine(ConfigManager.getInstance().getApplicationSettings().getCommonPathLogging(), Path.GetFileName(fileAppender.File));
                    // log4net applies a changed File only after ActivateOptions, which reopens the
                    // appender on the new path; without this call output keeps going to the old
                    // file.
                    fileAppender.ActivateOptions();
                }
            }
        }
        
        #region Getter und Setter
        public IPrintSettings getPrintSettings()
        {
            return printSettings;
        }

        public void setPrintSettings(IPrintSettings value)
        {
            printSettings = value;
        }

        public Kunde getKunde()
        {
            return kunde;
        }

        public void setKunde(Kunde value)
        {
            kunde = value;
        }

        public ILog getLogger()
        {
            return log;
        }

        public void setLogger(ILog value)
        {
            log = value;
        }

        public bool isDisableDataChange()
        {
            return disableDataChange;
        }

        public void setDisableDataChange(bool value)
        {
            disableDataChange = value;
        }

        public DateTimeJN getBerechnungsdatum()
        {
            return berechnungsdatum;
        }

        public void setBerechnungsdatum(DateTimeJN value)
        {
            berechnungsdatum = value;
        }

        public void setGenericParameter(string key, Object value)
        {
            genericParameters.put(key, value);
        }

        public Object getGenericParameter(string key)
        {
            // Returns null both for an unknown key and for a key stored with a null value, so
            // callers cannot tell the two apart.
            if (genericParameters.containsKey(key))
            {
                return genericParameters.get(key);
            }
            else
            {
                return null;
            }
        }

        public IPrincipal getUser()
        {
            return user;
        }

        public void setUser(IPrincipal value)
        {
            user = value;
        }


        public void setMaxLengthForString(string key, int length)
        {
            // First write wins: once a key has a length, later calls for that key are ignored, so
            // an existing limit cannot be changed.
            if (!maxLengthForString.containsKey(key))
            {
                maxLengthForString.put(key, length);
            }
        }
        public int getMaxLengthForString(string key)
        {
            // Keys that were never set fall back to 255.
            int length = 255;
            if (maxLengthForString.containsKey(key))
            {
                length = maxLengthForString.get(key);
            }
            return length;
        }
        #endregion Getter und Setter

    }

}
