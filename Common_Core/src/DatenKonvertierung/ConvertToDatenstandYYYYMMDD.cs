/*
 * Base class for one data-version step. Each subclass carries its target version in
 * datenStandToConvert and implements Convert. ReadKundendaten is the shared walk over one
 * customer's files: it calls the UpdateKunde hook on the customer file and UpdateSzenario on every
 * scenario file of that customer, saving each file after its hook returns. The default UpdateKunde
 * does nothing and the default UpdateSzenario only stamps the scenario's DatumDatenStand, so a
 * subclass overrides them to make its actual changes.
 */
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using EvraRia.IO;
using EvraRia.Util;
using System;
using System.IO;
using System.Xml;
using System.Xml.XPath;

namespace Common_Core.DatenKonvertierung
{
    public abstract class ConvertToDatenstandYYYYMMDD
    {
        #region properties
        /// <summary>
        /// ConvertKundendaten.Converter compares this with each customer's stored version and
        /// writes it as the new version. It stays at the default DateTimeJN unless
        /// setDatenStandToConvert is called.
        /// </summary>
        private DateTimeJN datenStandToConvert = new DateTimeJN();
        public void setDatenStandToConvert(DateTimeJN value)
        {
            datenStandToConvert = value;
        }
        public DateTimeJN getDatenStandToConvert()
        {
            return datenStandToConvert;
        }
        #endregion properties

        public abstract void Convert(string kundeKlassenName, string strKundenGuid);
        public abstract void UpdateToDatenstand(string strKundenGuid);

        /// <summary>
        /// Applies UpdateKunde to the given customer's file, then UpdateSzenario to each of that
        /// customer's scenario files for every configured program; errors are logged and rethrown.
        /// </summary>
        protected void ReadKundendaten(string kundeKlassenName, string strKundenGuid)
        {
            try
            {
                // Kundendaten lesen
                XPathDocument xpdoc = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");
                XPathNavigator xpnav = xpdoc.CreateNavigator();
                XPathNodeIterator xpniKi = xpnav.Select("Kunden/KundenInfo/KundenInformationen");
                while (xpniKi.MoveNext())
                {
                    string kdGuid = xpniKi.Current.SelectSingleNode("KundenGuid").Value;

                    // KundenInfo.xml is scanned in full. Only an entry whose KundenGuid equals
                    // strKundenGuid exactly under String.Equals has its customer file loaded,
                    // updated and saved.
                    if (kdGuid.Equals(strKundenGuid))
                    {
                        // Datenstand der Kundenklasse auf Datenstand setzen.
                        XmlDocument docKUnde = new XmlDocument();
                        docKUnde.XmlResolver = null;
                        // The customer file path is <customer-data path><guid>\<guid>.xml.
                        string dirName = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + @"\";
                        string fileName = strKundenGuid + ".xml";
                        docKUnde.Load(Path.Combine(dirName, fileName));
                        UpdateKunde(docKUnde, kundeKlassenName);

                        // Ableitungsobjekt und Kundenklasse wird anschließend dann abgespeichert.
                        docKUnde.Save(Path.Combine(dirName,fileName));
                    }
                }
                // One pass per configured program module; the XPath predicate keeps only
                // KundenProgramme whose AktuellesProgrammIdentifier equals that module's
                // identifier.
                foreach (ProgrammModul pm in ConfigManager.getInstance().getApplicationDefinition().getProgramme())
                {
                    // lese alle Szenarien
                    xpniKi = xpnav.Select("Kunden/KundenInfo/KundenInformationen/KPListe/KundenProgramme[AktuellesProgrammIdentifier='" + pm.getProgrammIdentifier() + "']");
                    while (xpniKi.MoveNext())
                    {
                        // "../../KundenGuid" climbs from KundenProgramme through KPListe to the
                        // owning KundenInformationen, so the GUID filter applies per program
                        // entry.
                        string kdGuid = xpniKi.Current.SelectSingleNode("../../KundenGuid").Value;

                        if (kdGuid.Equals(strKundenGuid))
                        {
                            XPathNodeIterator xpniLinkedList = xpniKi.Current.Select("SListe/SzenarioInformationen");
                            while (xpniLinkedList.MoveNext())
                            {
                                string szenarioGUID = xpniLinkedList.Current.SelectSingleNode("SzenarioGUID").Value;
                                // Reads the SzenarioRef/KlassenName that
                                // ConvertKundendaten.ConverterSzenarioInfo adds. An entry without
                                // it makes SelectSingleNode return null, and the .Value access
                                // throws into the catch below.
                                string szenarioType = xpniLinkedList.Current.SelectSingleNode("SzenarioRef/KlassenName").Value;
                                // Keeps only the text after the last dot as the scenario's root
                                // element name, so "Tool_Core.BAVGR.BAVGR" gives "BAVGR". posType
                                // > 0 leaves names without a dot as they are.
                                int posType = szenarioType.LastIndexOf(".");
                                if(posType > 0)
                                    szenarioType = szenarioType.Substring(posType + 1);

                                XmlDocument docSzenario = new XmlDocument();
                                docSzenario.XmlResolver = null;
                                // Scenario file path: <customer-data path><customer guid>/<program
                                // identifier>/<scenario guid>/<scenario guid>_s.xml, joined with
                                // FileUtilJN.SEPARATOR.
                                string filename = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + pm.getProgrammIdentifier()
                                    + FileUtilJN.SEPARATOR + szenarioGUID + FileUtilJN.SEPARATOR + szenarioGUID + "_s.xml";
                                docSzenario.Load(filename);
                                UpdateSzenario(docSzenario, pm.getProgrammIdentifier(), szenarioType);
                                docSzenario.Save(filename);
                            }
                        }
                    }
                }
            }
            catch (Exception e)
            {
                AppContextProvider.getApplicationContext().getLogger().debug("Fehler bei Datenkonvertierung ConvertToDatenstand20121015_XML -> Exception: ", e);
                // throw; keeps the original stack trace. Files saved before the failure stay
                // changed.
                throw;
            }
        }
        /// <summary>
        /// Hook for the customer file; ReadKundendaten saves any changes made here right after it
        /// returns.
        /// </summary>
        protected virtual void UpdateKunde(XmlDocument docKunde, string kundeKlassenName)
        {

        }
        /// <summary>
        /// Default scenario step: sets DatumDatenStand under the scenario root to this converter's
        /// version, or appends one formatted with "s" when it is absent.
        /// </summary>
        protected virtual void UpdateSzenario(XmlDocument docSzenario, string szenarioIdentifier, string strSzenarioType)
        {
            XPathNavigator xpnav = docSzenario.CreateNavigator();
            XPathNavigator xpDateD = xpnav.SelectSingleNode(strSzenarioType + "/DatumDatenStand");
            if (xpDateD != null)
            {
                xpDateD.SetTypedValue(this.getDatenStandToConvert().getDateTime());
            }
            else
            {
                xpDateD = xpnav.SelectSingleNode(strSzenarioType);
                xpDateD.AppendChild("<DatumDatenStand>" + this.getDatenStandToConvert().toString("s") + "</DatumDatenStand>");
            }
        }
    }
}
