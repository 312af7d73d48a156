/*
 * Migrates one customer's XML data to the data state of 17 July 2012, rewriting files in place
 * under the common customer data path. Convert first runs ConvertKundenStruktur, which finds the
 * customer in the KundenInfo.xml index and renames the spouse's LohnSteuerklasse element in the
 * customer file through CopyPersonenDaten. It then runs UpdateToDatenstand. That method walks the
 * index's program entries and strips every Text element from the customer file and from each of
 * the customer's scenario files. It also sets or adds DatumDatenStand in each scenario, using the
 * date stored by the constructor.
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
	public class ConvertToDatenstand20120717_XML : ConvertToDatenstandYYYYMMDD
	{

        public ConvertToDatenstand20120717_XML()
            : base()
        {
            // The date stored here is what UpdateToDatenstand later writes into each scenario's
            // DatumDatenStand.
            setDatenStandToConvert(new DateTimeJN(2012, 7, 17));
        }

        public override void Convert(string kundeKlassenName, string strKundenGuid)
        {
            // An exception from either step is logged at debug level and not rethrown, so callers
            // see no failure; if ConvertKundenStruktur throws, UpdateToDatenstand is skipped for
            // this customer.
            try
            {
                ConvertKundenStruktur(kundeKlassenName, strKundenGuid);
                UpdateToDatenstand(strKundenGuid);
            }
            catch (Exception e)
            {
                AppContextProvider.getApplicationContext().getLogger().debug("Fehler bei Datenkonvertierung ConvertToDatenstand20120717_XML -> Exception: ", e);
            }
        }

		private void ConvertKundenStruktur(string kundeKlassenName, string strKundenGuid)
        {
            // Kundeninfo files auslesen
            XPathDocument xPathKundenData = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() +
            "KundenInfo.xml");

            XPathNavigator xPathKunden = xPathKundenData.CreateNavigator();

            // Every KundenInformationen entry is checked and those with another GUID are ignored;
            // a GUID listed twice makes the customer file be loaded, converted and saved twice,
            // the second pass finding nothing left to rename.
            XPathNodeIterator xPathIterKundenData = xPathKunden.Select("Kunden/KundenInfo/KundenInformationen");
            string strGuid;

            while (xPathIterKundenData.MoveNext())
            {
                strGuid = xPathIterKundenData.Current.SelectSingleNode("KundenGuid").Value;

				if (strGuid.Equals(strKundenGuid))
				{
	
					XmlDocument xmlDocKunde = new System.Xml.XmlDocument();
					// The customer file lives at <path><guid><SEPARATOR><guid>.xml and is
					// overwritten with the converted document at the same path.
					xmlDocKunde.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid +  
						FileUtilJN.SEPARATOR + strKundenGuid + ".xml");

					CopyPersonenDaten(xmlDocKunde, kundeKlassenName);

					xmlDocKunde.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid +  
						FileUtilJN.SEPARATOR + strKundenGuid + ".xml");

                }
            }
        }

        private void CopyPersonenDaten(XmlDocument docKunde, string kundeKlassenName)
        {
            XPathNavigator xPathKundeNavigator = docKunde.CreateNavigator();
            // Only the first Ehegatte under the root element named by kundeKlassenName is looked
            // at; without one, or without a LohnSteuerklasse child, the document stays unchanged.
            XPathNavigator xPathEhegatteNavigator = xPathKundeNavigator.SelectSingleNode(kundeKlassenName + "/Ehegatte");

            if (xPathEhegatteNavigator != null)
            {
                XPathNavigator xPathEhegatteValueNavigator = xPathEhegatteNavigator.SelectSingleNode("LohnSteuerklasse");

                if (xPathEhegatteValueNavigator != null)
                {
                    // Renames LohnSteuerklasse to Lohnsteuerklasse by appending a new last child
                    // of Ehegatte that carries only the old Value text, then deleting the old
                    // node; the append must come first because it reads from the node about to be
                    // deleted, and other children of the old element are dropped.
                    xPathEhegatteNavigator.AppendChild("<Lohnsteuerklasse><Value>" + xPathEhegatteValueNavigator.SelectSingleNode("Value").Value + "</Value></Lohnsteuerklasse>");
                    xPathEhegatteValueNavigator.DeleteSelf();
                }
            }
        }

		public override void UpdateToDatenstand(string strKundenGuid)
        {
            // Kundeninfo files auslesen
            XPathDocument xPathKundenData = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() +
            "KundenInfo.xml");

            XPathNavigator xPathKunden = xPathKundenData.CreateNavigator();

            foreach (ProgrammModul aktProgramm in ConfigManager.getInstance().getApplicationDefinition().getProgramme())
            {
                // Only KundenProgramme entries whose AktuellesProgrammIdentifier equals the
                // current module's identifier are visited, so scenario files of programs missing
                // from the application definition are never touched.
                XPathNodeIterator xPathIterKundenData = xPathKunden.Select("Kunden/KundenInfo/KundenInformationen/KPListe/KundenProgramme[AktuellesProgrammIdentifier='" + aktProgramm.getProgrammIdentifier() + "']");
                while (xPathIterKundenData.MoveNext())
                {
                    // ../../ climbs from KundenProgramme through KPListe to the owning
                    // KundenInformationen entry to read its GUID.
                    string kundeGuid = xPathIterKundenData.Current.SelectSingleNode("../../KundenGuid").Value;

                    if (kundeGuid.Equals(strKundenGuid))
                    {
                        XmlDocument xmlDocKunde = new System.Xml.XmlDocument();
                        string strFilename = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + kundeGuid +
                            FileUtilJN.SEPARATOR + kundeGuid + ".xml";

                        xmlDocKunde.Load(strFilename);
                        XPathNavigator xPathKundeNavigator = xmlDocKunde.CreateNavigator();

                        #region Text Elemente entfernen

                        // The search restarts from the document root after each deletion, so the
                        // loop ends only when no Text element at any depth remains; each deletion
                        // takes the element's subtree with it.
                        XPathNavigator xPathTextNavigator = xPathKundeNavigator.SelectSingleNode("//Text");
                        while (xPathTextNavigator != null)
                        {
                            xPathTextNavigator.DeleteSelf();
                            xPathTextNavigator = xPathKundeNavigator.SelectSingleNode("//Text");
                        }
                        // The customer file is saved right after stripping, before any scenario is
                        // touched; with several matching program entries it is reloaded and
                        // stripped again, which then finds nothing.
                        xmlDocKunde.Save(strFilename);
                        #endregion

                        #region Szenario Datum Datenstand setzen

                        // Scenarios are taken from this program entry in the KundenInfo.xml index,
                        // not from the customer file.
                        XPathNodeIterator xPathIterSzenarien = xPathIterKundenData.Current.Select("SListe/SzenarioInformationen");

                        while (xPathIterSzenarien.MoveNext())
                        {
                            string szenarioGuid = xPathIterSzenarien.Current.SelectSingleNode("SzenarioGUID").Value;
                            string szenarioIdentifier = xPathIterSzenarien.Current.SelectSingleNode("SzenarioRef/KlassenName").Value;

                            // The scenario's root element name is the part after the last dot of
                            // the class name, e.g. "Ns.Sub.Xyz" gives "Xyz"; without a dot, or
                            // when the last dot is at position 0, the name is used unchanged.
                            int indexOfApp = szenarioIdentifier.LastIndexOf(".");
                            if (indexOfApp > 0) szenarioIdentifier = szenarioIdentifier.Substring(indexOfApp + 1);

                            XmlDocument xmlDocSzenario = new XmlDocument();
                            // Scenario files sit at <path><customer guid><SEPARATOR><program
                            // identifier><SEPARATOR><scenario guid><SEPARATOR><scenario
                            // guid>_s.xml.
                            string strSzenarioFilename = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + kundeGuid +
                            FileUtilJN.SEPARATOR + aktProgramm.getProgrammIdentifier() + FileUtilJN.SEPARATOR + szenarioGuid + FileUtilJN.SEPARATOR + szenarioGuid + "_s.xml";
                            xmlDocSzenario.Load(strSzenarioFilename);
                            XPathNavigator xPathSzenarioNavigator = xmlDocSzenario.CreateNavigator();

                            #region Text Elemente entfernen

                            xPathTextNavigator = xPathSzenarioNavigator.SelectSingleNode("//Text");
                            while (xPathTextNavigator != null)
                            {
                                xPathTextNavigator.DeleteSelf();
                                xPathTextNavigator = xPathSzenarioNavigator.SelectSingleNode("//Text");
                            }

                            #endregion

                            // kundenabgleich performance

                            XPathNavigator xPathDateNavigator = xPathSzenarioNavigator.SelectSingleNode(szenarioIdentifier + "/DatumDatenStand");

                            // An existing DatumDatenStand gets the date as a typed value;
                            // otherwise a new one is appended as the last child of the scenario
                            // root with the date's "s" string form.
                            if (xPathDateNavigator != null)
                            {
                                xPathDateNavigator.SetTypedValue(this.getDatenStandToConvert().getDateTime());
                            }
                            else
                            {
                                xPathDateNavigator = xPathSzenarioNavigator.SelectSingleNode(szenarioIdentifier);
                                xPathDateNavigator.AppendChild("<DatumDatenStand>" + this.getDatenStandToConvert().toString("s") + "</DatumDatenStand>");
                            }

                            // Each scenario file is saved on its own, so a failure on a later
                            // scenario leaves earlier ones already converted.
                            xmlDocSzenario.Save(strSzenarioFilename);
                        }

                        #endregion
                    }
                }
            }
        }

	}
}
