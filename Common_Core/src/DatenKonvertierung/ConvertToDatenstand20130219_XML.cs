/*
 * Brings one customer's main file and all of its scenario files up to the data date 19.02.2013.
 * Convert only calls UpdateToDatenstand, which uses KundenInfo.xml to find the customer's entry
 * under each configured program. For each entry it folds Value elements in the customer file and
 * saves it. It then loads each listed scenario's _s.xml file, folds Value elements, renames
 * dateTime elements, sets or appends DatumDatenStand, and saves the file. Every rewrite loop runs
 * its query again from the root until nothing matches, because each edit removes or replaces the
 * node it found.
 */
using System;
using System.Xml;
using System.Xml.XPath;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using EvraRia.IO;
using EvraRia.Util;

namespace Common_Core.DatenKonvertierung
{
    /// <summary>
    /// Migration step for 19.02.2013. It folds Value child elements into their parent, renames
    /// dateTime to DateTimeJN and stamps the data date.
    /// </summary>
    public class ConvertToDatenstand20130219_XML : ConvertToDatenstandYYYYMMDD
    {
        public ConvertToDatenstand20130219_XML()
            : base()
        {
            setDatenStandToConvert(new DateTimeJN(2013, 2, 19));
        }

        public override void Convert(string kundeKlassenName, string strKundenGuid)
        {
            try
            {
                // This step has no separate structure pass. All changes happen inside
                // UpdateToDatenstand.
                UpdateToDatenstand(strKundenGuid);
            }
            catch (Exception e)
            {
                // The error is only logged at debug level. Files saved before the failure keep
                // their changes, and later ones stay unconverted.
                AppContextProvider.getApplicationContext().getLogger().debug("Fehler bei Datenkonvertierung ConvertToDatenstand20130219_XML -> Exception: ", e);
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
                XPathNodeIterator xPathIterKundenData = xPathKunden.Select("Kunden/KundenInfo/KundenInformationen/KPListe/KundenProgramme[AktuellesProgrammIdentifier='" + aktProgramm.getProgrammIdentifier() + "']");
                while (xPathIterKundenData.MoveNext())
                {
                    string kundeGuid = xPathIterKundenData.Current.SelectSingleNode("../../KundenGuid").Value;

                    if (kundeGuid.Equals(strKundenGuid))
                    {
                        // With several program entries for the customer, the customer file is
                        // loaded and folded again for each one. After the first pass no Value
                        // element is left, so later passes change nothing.
                        XmlDocument xmlDocKunde = new System.Xml.XmlDocument();
                        string strFilename = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + kundeGuid +
                            FileUtilJN.SEPARATOR + kundeGuid + ".xml";

                        xmlDocKunde.Load(strFilename);
                        XPathNavigator xPathKundeNavigator = xmlDocKunde.CreateNavigator();

                        // Korrigiere leere Value Elemente
                        XPathNavigator xPathValueNavigator = xPathKundeNavigator.SelectSingleNode("//Value");
                        // Each Value element is replaced by its text on the parent, so
                        // <X><Value>5</Value></X> becomes <X>5</X>.
                        while (xPathValueNavigator != null)
                        {
                            // A navigator's Value joins the text of all descendants, so a Value
                            // with child elements is flattened to text. An empty Value gives ""
                            // and leaves its parent empty.
                            string strValue = xPathValueNavigator.Value;
                            // SetValue on the parent replaces all of its children, which removes
                            // this Value element. The query is therefore run again from the
                            // document root.
                            if (xPathValueNavigator.MoveToParent()) {
                                // Any sibling elements next to Value are also discarded by
                                // SetValue.
                                xPathValueNavigator.SetValue(strValue);
                            }
                            // Each pass removes one Value element. With nesting, the outer Value
                            // first takes the inner text and is folded itself on a later pass.
                            xPathValueNavigator = xPathKundeNavigator.SelectSingleNode("//Value");
                        }
                        // The customer file is saved before any scenario is touched, so a failing
                        // scenario leaves the customer file already converted.
                        xmlDocKunde.Save(strFilename);
                        
                        #region Szenario Datum Datenstand setzen

                        // The scenario list is read from the KundenInfo.xml entry, not from the
                        // customer file that was just rewritten.
                        XPathNodeIterator xPathIterSzenarien = xPathIterKundenData.Current.Select("SListe/SzenarioInformationen");

                        while (xPathIterSzenarien.MoveNext())
                        {
                            string szenarioGuid = xPathIterSzenarien.Current.SelectSingleNode("SzenarioGUID").Value;
                            string szenarioIdentifier = xPathIterSzenarien.Current.SelectSingleNode("SzenarioRef/KlassenName").Value;

                            int indexOfApp = szenarioIdentifier.LastIndexOf(".");
                            if (indexOfApp > 0) szenarioIdentifier = szenarioIdentifier.Substring(indexOfApp + 1);

                            XmlDocument xmlDocSzenario = new XmlDocument();
                            string strSzenarioFilename = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + kundeGuid +
                            FileUtilJN.SEPARATOR + aktProgramm.getProgrammIdentifier() + FileUtilJN.SEPARATOR + szenarioGuid + FileUtilJN.SEPARATOR + szenarioGuid + "_s.xml";
                            xmlDocSzenario.Load(strSzenarioFilename);
                            XPathNavigator xPathSzenarioNavigator = xmlDocSzenario.CreateNavigator();

                            // Korrigiere leere Value Elemente
                            xPathValueNavigator = xPathSzenarioNavigator.SelectSingleNode("//Value");
                            // Folding runs before the dateTime renaming, so a dateTime whose
                            // content was <Value>x</Value> already holds plain x when it is
                            // renamed.
                            while (xPathValueNavigator != null)
                            {
                                string strValue = xPathValueNavigator.Value;
                                if (xPathValueNavigator.MoveToParent()) {
                                    xPathValueNavigator.SetValue(strValue);
                                }
                                xPathValueNavigator = xPathSzenarioNavigator.SelectSingleNode("//Value");
                            }

                            // Benenung des DateTimeType korrigieren
                            xPathValueNavigator = xPathSzenarioNavigator.SelectSingleNode("//dateTime");
                            // ReplaceSelf parses the new markup, and only the text content moves
                            // over. Any attributes or child elements of dateTime are not carried
                            // over.
                            while (xPathValueNavigator != null)
                            {
                                // The inner text is kept and only the element name changes. The
                                // node is replaced, so the search has to start again.
                                xPathValueNavigator.ReplaceSelf("<DateTimeJN>" + xPathValueNavigator.Value + "</DateTimeJN>");
                                xPathValueNavigator = xPathSzenarioNavigator.SelectSingleNode("//dateTime");
                            }

                            // kundenabgleich performance
                            XPathNavigator xPathDateNavigator = xPathSzenarioNavigator.SelectSingleNode(szenarioIdentifier + "/DatumDatenStand");

                            // DatumDatenStand is looked up only after folding, so if it had a
                            // Value child it now holds plain text that SetTypedValue replaces.
                            if (xPathDateNavigator != null)
                            {
                                xPathDateNavigator.SetTypedValue(this.getDatenStandToConvert().getDateTime());
                            }
                            else
                            {
                                xPathDateNavigator = xPathSzenarioNavigator.SelectSingleNode(szenarioIdentifier);
                                // The appended element becomes the last child of the root element
                                // that has the short class name.
                                xPathDateNavigator.AppendChild("<DatumDatenStand>" + this.getDatenStandToConvert().toString("s") + "</DatumDatenStand>");
                            }

                            // One save per scenario writes the folding, the renaming and the date
                            // together.
                            xmlDocSzenario.Save(strSzenarioFilename);
                        }

                        #endregion
                    }
                }
            }
        }
    }
}
