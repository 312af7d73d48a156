using EvraRia.Logging.Interfaces;
using EvraRia.Util;

namespace Common_Base.Application.Interfaces {
    /// <summary>
    /// Anwendungsspezifischer Kontext
    /// </summary>
    public interface IAppContext {
        /// <summary>
        /// Initialisiert alles, was vor dem Startup einmalig zu erledigen ist
        /// </summary>
        void init();

        /// <summary>
        /// Gibt den anwendungsspezifischen Logger zurueck (z.B. ein Log4Net-Objekt)
        /// </summary>
        /// <returns>Anwendungsspezifischer Logger</returns>
        ILog getLogger();

        /// <summary>
        /// Setzt den anwendungsspezifischen Logger (z.B. ein Log4Net-Objekt)
        /// </summary>
        /// <param name="value">Anwendungsspezifischer Logger</param>
        void setLogger(ILog value);

        /// <summary>
        /// Print settings shared by the application, such as colour mode and cover page variant.
        /// </summary>
        IPrintSettings getPrintSettings();

        void setPrintSettings(IPrintSettings value);

        /// <summary>
        /// Calculation date used as the reference date for computations.
        /// </summary>
        DateTimeJN getBerechnungsdatum();

        void setBerechnungsdatum(DateTimeJN value);

        /// <summary>
        /// When true, edits to the data are meant to be blocked.
        /// </summary>
        bool isDisableDataChange();

        void setDisableDataChange(bool value);

        /// <summary>
        /// Free key-value store for parameters that have no dedicated accessor.
        /// </summary>
        void setGenericParameter(string key, object value);

        object getGenericParameter(string key);

    }
}
