using System;
using System.IO;
using System.Xml;

using Common_Base.Config;
using Common_Core.DatenKonvertierung;
using EvraRia.Util;

namespace EvnoTo.Converter
{
    /// <summary>
    /// Zusätzliche Konvertierung: Beim Update werden die alten Module entfernt
    /// </summary>
    public class ConvertToDatenstand20170101_VALBEREL_XML : ConvertToDatenstandYYYYMMDD
    {
        public ConvertToDatenstand20170101_VALBEREL_XML()
        {
            // The date passed here is 2016-11-03, not the 2017-01-01 in the class name, so this
            // converter's stand is 2016-11-03.
            setDatenStandToConvert(new DateTimeJN(2016, 11, 3));
        }

        /// <summary>
        /// Deletes every folder, at any depth, whose name exactly matches one of the listed module
        /// names.
        /// </summary>
        public override void Convert(String kundeKlassenName, String strKundenGuid)
        {
            // Es muss für einen Kunden gelten
            DirectoryInfo kundeDir = new DirectoryInfo(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() +
                strKundenGuid);
            // Takes a snapshot of the full directory tree before anything is deleted. Deleting a
            // listed folder also removes any listed folders nested inside it, and those later
            // entries then refer to folders that no longer exist.
            DirectoryInfo[] dirs = kundeDir.GetDirectories("*", SearchOption.AllDirectories);

            foreach (DirectoryInfo item in dirs)
            {
                // This list also includes BRASANOR, BIO, INVEST, VALNENO and BAVGR2, beyond those removed
                // by the 2013-07-02 converter. BAVGR is not in this list.
                if (item.Name == "RRP" ||
                    item.Name == "FenleBex" ||
                    item.Name == "BRASANOR" ||
                    item.Name == "ASt" ||
                    item.Name == "DRAMEVAN" ||
                    item.Name == "BAVGR2" ||
                    item.Name == "BAVCheck" ||
                    item.Name == "VALNENO" ||
                    item.Name == "BIO" ||
                    item.Name == "INVEST" ||
                    item.Name == "EBT")
                {
                    if (Directory.Exists(item.FullName))
                        item.Delete(true);
                }
            }
        }

        /// <summary>
        /// Kundendaten umwandeln.
        /// </summary>
        /// <param name="docKunde">Kundendokument</param>
        /// <param name="kundeKlassenName">Kundenklassenname</param>
        protected override void UpdateKunde(XmlDocument docKunde, String kundeKlassenName)
        {
            // Adds no conversion of its own on top of the base class.
            base.UpdateKunde(docKunde, kundeKlassenName);
        }

        /// <summary>
        /// Szenario umwandeln.
        /// </summary>
        /// <param name="docSzenario">Szenario</param>
        /// <param name="szenarioIdentifier">Szenariodateiname ohne Endung</param>
        /// <param name="strSzenarioType">Szeanrio CalcType</param>
        protected override void UpdateSzenario(XmlDocument docSzenario, String szenarioIdentifier, String strSzenarioType)
        {
            // Adds no conversion of its own on top of the base class.
            base.UpdateSzenario(docSzenario, szenarioIdentifier, strSzenarioType);
        }

        /// <summary>
        /// Die Methode UpdateToDatenstand ist eine gute Möglichkeit Daten zu konvertieren, die jedesmal durchgeführt werden muß.
        /// Die Daten müssen nur idempotent sein damit gleiche Aktionen keine unterschiedlichen Ergebnisse erhalten.
        /// </summary>
        public override void UpdateToDatenstand(String strKundenGuid)
        {
        }
    }
}
