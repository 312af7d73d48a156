/*
 * Brings stored customer data forward to the current data version. Converter walks the customers
 * listed in KundenInfo.xml and reads each customer file's DatumDatenStand under the customer class
 * element. It then runs every registered converter whose target version is later than that, in
 * list order, and stamps the file with each converter's version after it runs.
 * ConverterSzenarioInfo separately rewrites every scenario-list file, adding a SzenarioRef whose
 * class and assembly names are translated through the klassen and assemblies maps. Converter
 * catches its exceptions and logs them at debug level.
 */
using Common_Base.Application;
using Common_Base.Config;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.IO;
using EvraRia.Util;
using System;
using System.IO;
using System.Xml;
using System.Xml.XPath;

namespace Common_Core.DatenKonvertierung
{
    public class ConvertKundendaten
    {
        /// <summary>
        /// Maps an old first namespace segment to its new namespace prefix. convertSzType looks
        /// keys up by the text before the first dot.
        /// </summary>
        private readonly IMapJN<String, String> klassen = new MapJN<String, String>();
        /// <summary>
        /// Maps an old assembly file name to the new one; convertSzAssembly needs a match on the
        /// whole name.
        /// </summary>
        private readonly IMapJN<String, String> assemblies = new MapJN<String, String>();
        /// <summary>
        /// Liste der Converter aufbauen.
        /// ACHTUNG: 
        /// bei Neuaufnahme eines Converters muss immer am Ende der Converterliste
        /// </summary>

        private readonly IListJN<ConvertToDatenstandYYYYMMDD> converters = new ListJN<ConvertToDatenstandYYYYMMDD>();

        #region Konstuktors
        public ConvertKundendaten()
        {
            klassen.put("AStRechner_Core", "Tool_Core.ASt");
            klassen.put("BRINONO_Core", "Tool_Core.BRINONO");
            klassen.put("DRAMEVAN_Core", "Tool_Core.DRAMEVAN");
            klassen.put("BAVArbG_Core", "Tool_Core.BAVArbG");
            klassen.put("BAVCheck_Core", "Tool_Core.BAVCheck");
            klassen.put("BAVGR_Core", "Tool_Core.BAVGR");
            klassen.put("ELLEREL_Core", "Tool_Core.ELLEREL");
            klassen.put("PVR_Core", "Tool_Core.PVR");
            klassen.put("Riester_Core", "Tool_Core.Riester");
            klassen.put("RisikoAnalyse_Core", "Tool_Core.RisikoAnalyse");
            klassen.put("Ruerup_Core", "Tool_Core.Ruerup");
            klassen.put("FenleBex_Core", "Tool_Core.FenleBex");
            klassen.put("VER_Core", "Tool_Core.VER");
            klassen.put("WRR_Core", "Tool_Core.WRR");
            klassen.put("EBT_Core", "EvnoTo.EBT");
            klassen.put("BIO_Core", "EvnoTo.BIO");

            assemblies.put("AStRechner_Core.dll", "Tool_Core.dll");
            assemblies.put("BRINONO_Core.dll", "Tool_Core.dll");
            assemblies.put("DRAMEVAN_Core.dll", "Tool_Core.dll");
            assemblies.put("BAVArbG_Core.dll", "Tool_Core.dll");
            assemblies.put("BAVGR_Core.dll", "Tool_Core.dll");
            assemblies.put("BAVCheck_Core.dll", "Tool_Core.dll");
            assemblies.put("ELLEREL_Core.dll", "Tool_Core.dll");
            assemblies.put("PVR_Core.dll", "Tool_Core.dll");
            assemblies.put("Riester_Core.dll", "Tool_Core.dll");
            assemblies.put("RisikoAnalyse_Core.dll", "Tool_Core.dll");
            assemblies.put("Ruerup_Core.dll", "Tool_Core.dll");
            assemblies.put("FenleBex_Core.dll", "Tool_Core.dll");
            assemblies.put("VER_Core.dll", "Tool_Core.dll");
            assemblies.put("WRR_Core.dll", "Tool_Core.dll");
            assemblies.put("EBT_Core.dll", "EvnoTo.dll");
            assemblies.put("BIO_Core.dll", "EvnoTo.dll");

            // Replaces the empty list from the field initializer. fillConverterList is virtual, so
            // a subclass override runs here, before the subclass constructor body.
            converters = fillConverterList();
        }
        #endregion Konstuktors


        /// <summary>
        /// Liste befüllen mit Daten.
        /// ACHTUNG: 
        /// bei Neuaufnahme eines Converters muss immer am Ende der Converterliste
        /// </summary>
        /// <returns></returns>
        protected virtual IListJN<ConvertToDatenstandYYYYMMDD> fillConverterList()
        {
            // Converter runs the entries by index and stamps each one's version in turn. The list
            // must therefore be in ascending version order for the last stamp to be the newest,
            // which is why new converters go at the end.
            IListJN<ConvertToDatenstandYYYYMMDD> listCV = new ListJN<ConvertToDatenstandYYYYMMDD>();

            listCV.add(new ConvertToDatenstand20120411_XML());
            listCV.add(new ConvertToDatenstand20120601_XML());
            listCV.add(new ConvertToDatenstand20120717_XML());
            listCV.add(new ConvertToDatenstand20120730_XML());
            listCV.add(new ConvertToDatenstand20121015_XML());
            listCV.add(new ConvertToDatenstand20130219_XML());

            return listCV;
        }

        /// <summary>
        /// Runs every converter newer than each customer's stored data version, then stamps that
        /// version; any failure is only logged at debug level, and a failing customer is skipped
        /// while the remaining customers are still converted.
        /// </summary>
        public void Converter()
        {
            try
            {
                // ermitteln des Kundenklassennamen
                int pos = ConfigManager.getInstance().getApplicationDefinition().getKunde().getClassName().LastIndexOf(".");
                string kundeKlassenName = ConfigManager.getInstance().getApplicationDefinition().getKunde().getClassName().Substring(pos + 1);

                // Kundendaten lesen
                XPathDocument xpdoc = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");
                XPathNavigator xpnav = xpdoc.CreateNavigator();
                XPathNodeIterator xpniKi = xpnav.Select("Kunden/KundenInfo/KundenInformationen");

                while (xpniKi.MoveNext())
                {
                    // Per-customer try: an exception for one customer (missing file, bad XML or a
                    // failing converter) is logged, and the loop moves on to the next customer.
                    try
                    {
                    string kdGuid = xpniKi.Current.SelectSingleNode("KundenGuid").Value;

                    // Kundendatenstand testen wenn größer dann konvertieren
                    XmlDocument docKUnde = new XmlDocument();
                    // A null resolver stops Load from fetching DTDs or external entities that the
                    // file refers to.
                    docKUnde.XmlResolver = null;
                    string filename = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + kdGuid + FileUtilJN.SEPARATOR + kdGuid + ".xml";
                    docKUnde.Load(filename);
                    XPathNavigator xpnavKunde = docKUnde.CreateNavigator();
                    XPathNavigator xpDateD = xpnavKunde.SelectSingleNode(kundeKlassenName + "/DatumDatenStand");
                    // Used when the file has no DatumDatenStand; the default DateTimeJN is then
                    // the value every converter's version is compared with.
                    DateTimeJN datumKundenstand = new DateTimeJN();
                    if (xpDateD != null)
                    {
                        datumKundenstand = new DateTimeJN(xpDateD.ValueAsDateTime.Ticks);
                    }
                    // datumKundenstand is not updated inside the loop, so every converter later
                    // than the stored version runs. With six converters and a stored version equal
                    // to the third's, the fourth, fifth and sixth run in that order, and the file
                    // ends up stamped with the sixth's version.
                    for (int i = 0; i < converters.size(); i++)
                    {
                        // wenn Kunde älter als Datenstand der Converter dann ausführen.
                        if (converters.get(i).getDatenStandToConvert().compareTo(datumKundenstand) > 0)
                        {
                            converters.get(i).Convert(kundeKlassenName, kdGuid);
                            // Stamping after each converter, rather than once at the end, means a
                            // customer that fails partway keeps the version of the last converter
                            // that succeeded. The next run resumes from there.
                            UpdateDatenstand(docKUnde, kundeKlassenName, filename, converters.get(i).getDatenStandToConvert());
                        }
                    }
                    // Datenstand wird in allen abgeleiteten Objekten gesetzt.
                    // Und das Ableitungsobjekt und die Kundenklasse werden abgespeichert.
                    }
                    catch (Exception ex)
                    {
                        AppContextProvider.getApplicationContext().getLogger().debug("Fehler bei Datenkonvertierung -> Exception: ", ex);
                    }
                }
            }
            catch (Exception e)
            {
                AppContextProvider.getApplicationContext().getLogger().debug("Fehler bei Datenkonvertierung -> Exception: ", e);
            }
        }
        /// <summary>
        /// Reloads the file from disk instead of reusing the copy loaded in Converter, so any
        /// changes the converter saved to that file are kept and only the version node changes
        /// before saving.
        /// </summary>
        private void UpdateDatenstand(XmlDocument docKunde,string kundeKlassenName, String filename, DateTimeJN datenStandToConvert)
        {
            // Datenstand der Kundenklasse auf Datenstand setzen.
            docKunde.Load(filename);
            XPathNavigator xpnav = docKunde.CreateNavigator();
            XPathNavigator xpDateD = xpnav.SelectSingleNode(kundeKlassenName + "/DatumDatenStand");
            if (xpDateD != null)
            {
                // SetTypedValue writes the DateTime in XML schema form.
                xpDateD.SetTypedValue(datenStandToConvert.getDateTime());
            }
            else
            {
                // When DatumDatenStand is missing, a new node is appended under the class root,
                // formatted with the sortable "s" pattern. If the root itself is missing, xpDateD
                // is null and the exception reaches Converter's per-customer catch.
                xpDateD = xpnav.SelectSingleNode(kundeKlassenName);
                xpDateD.AppendChild("<DatumDatenStand>" + datenStandToConvert.toString("s") + "</DatumDatenStand>");
            }

            // Ableitungsobjekt und Kundenklasse wird anschließend dann abgespeichert.
            docKunde.Save(filename);
        }

        /// <summary>
        /// Searches every subdirectory of the customer-data path. There is no catch here, so a
        /// failure propagates to the caller, and files handled before it have already been saved.
        /// </summary>
        public void ConverterSzenarioInfo()
        {
            // lese alle XML im Kundenverzeichnis die in der Endung "*_sl.xml"
            DirectoryInfo sourceDirectory = new DirectoryInfo(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten());
            FileInfo[] szenariolistfile = sourceDirectory.GetFiles("*_sl.xml", SearchOption.AllDirectories);

            foreach (FileInfo file in szenariolistfile)
            {
                XmlDocument doc = new XmlDocument();
                doc.XmlResolver = null;
                string filename = file.FullName;
                doc.Load(filename);
                XPathNavigator xpnav = doc.CreateNavigator();

                XPathNodeIterator xpniLinkedList = xpnav.Select("SzenarienVerwaltung/SListe/SzenarioInformationen");
                while (xpniLinkedList.MoveNext())
                {
                    // Entries without SzenarioType are left untouched; for the others
                    // SzenarioTypeAssemblie is read as well.
                    if(xpniLinkedList.Current.SelectSingleNode("SzenarioType") != null)
                    {
                        string strType = xpniLinkedList.Current.SelectSingleNode("SzenarioType").Value;
                        string strAssemblieType = xpniLinkedList.Current.SelectSingleNode("SzenarioTypeAssemblie").Value;
                        
                        // SzenarioRef is appended on every call, with no check for an existing
                        // one. The SelectSingleNode below returns the first SzenarioRef child,
                        // which on a first run is the one just added.
                        xpniLinkedList.Current.AppendChild("<SzenarioRef></SzenarioRef>");
                        XPathNavigator xpnavRef = xpniLinkedList.Current.SelectSingleNode("SzenarioRef");
                        // The class name gets the namespace translation and the assembly name gets
                        // the file-name translation; names that are not in the maps are copied
                        // through unchanged.
                        xpnavRef.AppendChild("<KlassenName>" + convertSzType(strType) + "</KlassenName>");
                        xpnavRef.AppendChild("<AssemblieName>" + convertSzAssembly(strAssemblieType) + "</AssemblieName>");
                    }
                }
                // Saved once per file, after all its entries are updated.
                doc.Save(filename);
            }
        }

        private string convertSzType(string source)
        {
            string sz = source;
            //BAVGR_Core.BAVGR -> Tool_Core.BAVGR.BAVGR
            string[] items = source.Split('.');

            if (klassen.containsKey(items[0]))
            {
                string newitem = klassen.get(items[0]);
                //ersetzen des Programmnamen
                sz = source.Replace(items[0],newitem);
            }
            return sz;
        }

        private string convertSzAssembly(string source)
        {
            string sz = source;

            // Whole-name lookup: "EBT_Core.dll" becomes "EvnoTo.dll", and names not in the map are
            // returned unchanged.
            if (assemblies.containsKey(source))
            {
                string newitem = assemblies.get(source);
                //ersetzen des Programmnamen
                sz = newitem;
            }
            return sz;
        }
    }
}
