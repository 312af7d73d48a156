/*
 * Stores and loads the workforce-protection settings as an XML file in the adviser's common path,
 * using XmlSerializer. Saving swallows every exception, so the caller never learns whether the
 * file was written. Loading returns fresh default settings when the file is missing or cannot be
 * deserialised, so callers always get an object.
 */
using Common_Base.Config;
using EvraRia.IO;
using EvnoTo.Model.Einstellungen;
using System.IO;
using System;
using System.Xml;
using System.Xml.Serialization;
using Common_Base;

namespace EvnoTo.Provider
{
    public class ArbeitskraftabsicherungEinstellungenProvider
    {
        /// <summary>
        /// File name appended directly to the configured common adviser path.
        /// </summary>
        private const string FILE_ARBEITSKRAFTABSICHERUNG = "EinstellungenArbeitskraftabsicherung.xml";

        #region Public methods

        public static void SaveEinstellungenArbeitskraftabsicherung(ArbeitskraftabsicherungEinstellungen arbEinstellungen) 
        {
            // Plain string concatenation inserts no separator, so the configured path must already
            // end with one.
            String filepath = ConfigManager.getInstance().getApplicationSettings().getCommonPathBerater() + FILE_ARBEITSKRAFTABSICHERUNG;
            try
            {
                // The append flag false makes the writer overwrite any earlier file instead of
                // appending to it.
                using (StreamWriter sw = new StreamWriter(filepath, false))
                {
                    XmlSerializer serializer = new XmlSerializer(typeof(ArbeitskraftabsicherungEinstellungen));
                    serializer.Serialize(sw, arbEinstellungen);
                }
            }
            catch (Exception)
            {
              // Egal, dann gibt's keinen gemeinsamen Pfad
            }
        }
        /// <summary>
        /// Liest die Einstellungen zur Arbeitskraftabsicherung ein, es werden immer Einstellungen zurückgegeben (nie NULL)
        /// </summary>
        /// <returns>Die gespeicherten Einstellungen oder neue Standard-Einstellungen</returns>
        public static ArbeitskraftabsicherungEinstellungen GetEinstellungenArbeitskraftabsicherung()
        {
            ArbeitskraftabsicherungEinstellungen arbEinstellungen = null;

            // Built the same way as in SaveEinstellungenArbeitskraftabsicherung, so both methods
            // address the same file.
            String filepath = ConfigManager.getInstance().getApplicationSettings().getCommonPathBerater() + FILE_ARBEITSKRAFTABSICHERUNG;

            // A missing file is not an error; the defaults of a new settings object are used.
            if (!FileUtilJN.existsFile(filepath))
            {
                arbEinstellungen = new ArbeitskraftabsicherungEinstellungen();
            }
            else
            { 
                try
                {
                    XmlSerializer serializer = new XmlSerializer(typeof(ArbeitskraftabsicherungEinstellungen));

                    using (XmlReader reader = XmlReader.Create(filepath))
                    {
                        arbEinstellungen = (ArbeitskraftabsicherungEinstellungen)serializer.Deserialize(reader);
                    }
                }
                catch (Exception)
                {
                    // Any read or XML error also falls back to defaults, so a damaged file is
                    // silently replaced the next time settings are saved.
                    arbEinstellungen = new ArbeitskraftabsicherungEinstellungen();
                }
            }
            return arbEinstellungen;
        }

        #endregion
    }
}
