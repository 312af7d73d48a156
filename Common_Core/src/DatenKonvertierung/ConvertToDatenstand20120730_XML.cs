/*
 * Brings one customer's scenario files up to the data date 30.07.2012. Convert first runs
 * ConvertBAVWege, which uses KundenInfo.xml to find the customer's DRAMEVAN program entries, loads
 * each listed scenario's _s.xml file, changes the three pension path flags and saves the file.
 * UpdateToDatenstand then goes through every configured program, finds the customer's entries in
 * the same index and writes DatumDatenStand under each scenario's root element. Both methods find
 * a scenario the same way: the KlassenName is cut to its short name, and the file path is built
 * from the customer GUID, the program identifier and the scenario GUID. KundenInfo.xml is only
 * read, never written.
 */
using System;
using System.Xml;
using System.Xml.XPath;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using EvraRia.Util;
using EvraRia.IO;

namespace Common_Core.DatenKonvertierung
{
    /// <summary>
    /// Datenausfälle bei Konvertierung der Kundendaten vom 30.07.12
    /// </summary>
	public class ConvertToDatenstand20120730_XML : ConvertToDatenstandYYYYMMDD
	{
        /// <summary>
        /// Migration step for 30.07.2012. In DRAMEVAN scenarios it clears the IstSelektiert flag on
        /// occupational pension paths that are not chosen. Then it stamps the data date on all
        /// scenarios.
        /// </summary>
        public ConvertToDatenstand20120730_XML()
            : base()
        {
            setDatenStandToConvert(new DateTimeJN(2012, 7, 30));
        }

        /// <summary>
        /// ConvertBAVWege runs before UpdateToDatenstand, so the flag fixes are saved before the
        /// date stamp loads each file again.
        /// </summary>
        public override void Convert(string kundeKlassenName, string strKundenGuid)
        {
            try
            {
                ConvertBAVWege(strKundenGuid);
                UpdateToDatenstand(strKundenGuid);
            }
            catch (Exception e)
            {
                // Errors are swallowed after debug logging. A failure in ConvertBAVWege also skips
                // the date stamp.
                AppContextProvider.getApplicationContext().getLogger().debug("Fehler bei Datenkonvertierung ConvertToDatenstand20120730_XML -> Exception: ", e);
            }
        }

		/// <summary>
		/// Unlike the 17.07.2012 step, this only sets DatumDatenStand and leaves Text elements in
		/// place.
		/// </summary>
		public override void UpdateToDatenstand(string strKundenGuid)
        {
            // Kundeninfo files auslesen
            XPathDocument xPathKundenData = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() +
            "KundenInfo.xml");

            // The navigator reads a read-only XPathDocument, so KundenInfo.xml only steers the
            // loops and is never changed or saved here.
            XPathNavigator xPathKunden = xPathKundenData.CreateNavigator();

            // Each configured program is matched on its own. A customer with scenarios under
            // several programs gets all of them stamped, each from the folder named after its
            // program identifier.
            foreach (ProgrammModul aktProgramm in ConfigManager.getInstance().getApplicationDefinition().getProgramme())
            {
                // This selects the KundenProgramme entries of every customer for this program.
                // Only the KundenGuid comparison below narrows the result to one customer.
                XPathNodeIterator xPathIterKundenData = xPathKunden.Select("Kunden/KundenInfo/KundenInformationen/KPListe/KundenProgramme[AktuellesProgrammIdentifier='" + aktProgramm.getProgrammIdentifier() + "']");
                while (xPathIterKundenData.MoveNext())
                {
                    // "../../KundenGuid" climbs from KundenProgramme through KPListe to
                    // KundenInformationen, whose KundenGuid child names the owning customer.
                    string kundeGuid = xPathIterKundenData.Current.SelectSingleNode("../../KundenGuid").Value;

                    // string.Equals compares ordinally and is case-sensitive, so GUIDs that differ
                    // only in letter case do not match and that customer is skipped.
                    if (kundeGuid.Equals(strKundenGuid))
                    {
                        #region Szenario Datum Datenstand setzen

                        // The path is relative to the matched KundenProgramme entry, so only the
                        // scenarios listed under this program are visited.
                        XPathNodeIterator xPathIterSzenarien = xPathIterKundenData.Current.Select("SListe/SzenarioInformationen");

                        while (xPathIterSzenarien.MoveNext())
                        {
                            string szenarioGuid = xPathIterSzenarien.Current.SelectSingleNode("SzenarioGUID").Value;
                            string szenarioIdentifier = xPathIterSzenarien.Current.SelectSingleNode("SzenarioRef/KlassenName").Value;

                            int indexOfApp = szenarioIdentifier.LastIndexOf(".");
                            // Example: "Pkg.Mod.RenteSzenario" has its last dot at index 7, and
                            // Substring(8) gives "RenteSzenario". With no dot, LastIndexOf returns
                            // -1 and the name stays whole. A dot at index 0 also leaves the name
                            // unchanged.
                            if (indexOfApp > 0) szenarioIdentifier = szenarioIdentifier.Substring(indexOfApp + 1);

                            XmlDocument xmlDocSzenario = new XmlDocument();
                            // The path is data folder + customer GUID, then program identifier,
                            // then scenario GUID as a folder, then the file name scenario GUID +
                            // "_s.xml".
                            string strSzenarioFilename = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + kundeGuid +
                            FileUtilJN.SEPARATOR + aktProgramm.getProgrammIdentifier() + FileUtilJN.SEPARATOR + szenarioGuid + FileUtilJN.SEPARATOR + szenarioGuid + "_s.xml";
                            // A missing or malformed file throws here and ends the whole step
                            // through Convert's catch. Scenarios saved before that point keep
                            // their new date.
                            xmlDocSzenario.Load(strSzenarioFilename);
                            XPathNavigator xPathSzenarioNavigator = xmlDocSzenario.CreateNavigator();

                            // kundenabgleich performance

                            XPathNavigator xPathDateNavigator = xPathSzenarioNavigator.SelectSingleNode(szenarioIdentifier + "/DatumDatenStand");

                            // The path is evaluated from the document root, so only a
                            // DatumDatenStand that is a direct child of the root element with the
                            // short class name counts.
                            if (xPathDateNavigator != null)
                            {
                                // SetTypedValue writes the DateTime as text in XML Schema form and
                                // replaces the element's previous content.
                                xPathDateNavigator.SetTypedValue(this.getDatenStandToConvert().getDateTime());
                            }
                            else
                            {
                                xPathDateNavigator = xPathSzenarioNavigator.SelectSingleNode(szenarioIdentifier);
                                // AppendChild parses the string as XML and adds DatumDatenStand as
                                // the last child of the root element.
                                xPathDateNavigator.AppendChild("<DatumDatenStand>" + this.getDatenStandToConvert().toString("s") + "</DatumDatenStand>");
                            }

                            // Each scenario is saved before the next one is loaded, so an error
                            // later in the loop does not undo earlier files.
                            xmlDocSzenario.Save(strSzenarioFilename);
                        }

                        #endregion
                    }
                }
            }
        }

        /// <summary>
        /// Only scenarios under program DRAMEVAN are touched. Each of the three paths must exist with
        /// both IstAusgewaehlt and IstSelektiert, otherwise a null reference is thrown.
        /// </summary>
        private void ConvertBAVWege(string strKundenGuid)
        {
            // Kundeninfo files auslesen
            XPathDocument xPathKundenData = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() +
            "KundenInfo.xml");

            XPathNavigator xPathKunden = xPathKundenData.CreateNavigator();

            // Only this program identifier is processed. Adding an identifier would apply the same
            // flag change to that program's scenario folders.
            string[] applicationIds = { "DRAMEVAN" };

            foreach (string applicationId in applicationIds)
            {
                XPathNodeIterator xPathIterKundenData = xPathKunden.Select("Kunden/KundenInfo/KundenInformationen/KPListe/KundenProgramme[AktuellesProgrammIdentifier='" + applicationId + "']");
                while (xPathIterKundenData.MoveNext())
                {
                    string kundeGuid = xPathIterKundenData.Current.SelectSingleNode("../../KundenGuid").Value;
                    // Past this check kundeGuid equals strKundenGuid, which is why the load and
                    // save paths below can use strKundenGuid.
                    if (kundeGuid.Equals(strKundenGuid))
                    {
                        #region Szenario setzen Versorgungswege

                        XPathNodeIterator xPathIterSzenarien = xPathIterKundenData.Current.Select("SListe/SzenarioInformationen");

                        while (xPathIterSzenarien.MoveNext())
                        {
                            string szenarioGuid = xPathIterSzenarien.Current.SelectSingleNode("SzenarioGUID").Value;
                            string szenarioIdentifier = xPathIterSzenarien.Current.SelectSingleNode("SzenarioRef/KlassenName").Value;

                            int indexOfApp = szenarioIdentifier.LastIndexOf(".");
                            if (indexOfApp > 0) szenarioIdentifier = szenarioIdentifier.Substring(indexOfApp + 1);

                            XmlDocument xmlDocSzenario = new XmlDocument();
                            // The load and save paths are built the same way, so each scenario
                            // file is overwritten in place.
                            xmlDocSzenario.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid +
                                FileUtilJN.SEPARATOR + applicationId + FileUtilJN.SEPARATOR + szenarioGuid + FileUtilJN.SEPARATOR + szenarioGuid + "_s.xml");
                            XPathNavigator xPathSzenarioNavigator = xmlDocSzenario.CreateNavigator();

                            // The navigator is reused for all three pension path elements in turn.
                            // ValueAsBoolean reads the xs:boolean text, so "true" or "1" count as
                            // chosen, and text it cannot parse throws.
                            XPathNavigator xPathDateNavigator = xPathSzenarioNavigator.SelectSingleNode(szenarioIdentifier + "/EmpfehlungRentenProdukte/VersorgungsWegBetrieblicheAltersVorsorge");
                            // A path that is not chosen must not stay selected. A path that is
                            // chosen keeps its IstSelektiert value as it is.
                            if (!xPathDateNavigator.SelectSingleNode("IstAusgewaehlt").ValueAsBoolean)
                                xPathDateNavigator.SelectSingleNode("IstSelektiert").SetTypedValue(false);

                            // Each of the three paths is checked on its own. Clearing one path's
                            // flag does not depend on the others.
                            xPathDateNavigator = xPathSzenarioNavigator.SelectSingleNode(szenarioIdentifier + "/EmpfehlungRentenProdukte/VersorgungsWegBAVUnterstuetzungskasse"); 
                            if (!xPathDateNavigator.SelectSingleNode("IstAusgewaehlt").ValueAsBoolean)
                                xPathDateNavigator.SelectSingleNode("IstSelektiert").SetTypedValue(false);

                            xPathDateNavigator = xPathSzenarioNavigator.SelectSingleNode(szenarioIdentifier + "/EmpfehlungRentenProdukte/VersorgungsWegBAVDirektzusage");
                            if (!xPathDateNavigator.SelectSingleNode("IstAusgewaehlt").ValueAsBoolean)
                                xPathDateNavigator.SelectSingleNode("IstSelektiert").SetTypedValue(false);

                            // The file is saved even when none of the three flags changed.
                            xmlDocSzenario.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid +
                            FileUtilJN.SEPARATOR + applicationId + FileUtilJN.SEPARATOR + szenarioGuid + FileUtilJN.SEPARATOR + szenarioGuid + "_s.xml");
                        }

                        #endregion
                    }
                }
            }
        }
	}
}
