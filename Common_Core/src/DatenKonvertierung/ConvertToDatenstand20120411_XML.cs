/*
 * Migrates one client's stored XML data to the target data state that the constructor sets.
 * Convert runs the steps in a fixed order. First it merges income fields in the client's main
 * file. Then it adds Versorgungssituation and Grunddaten blocks to that file, partly copied from
 * the newest scenario file of a program. Next it strips a Rentenbedarf type marker from scenario
 * files. Last, it removes the now-duplicated nodes from scenario files and stamps them with the
 * new data-state date. Every step reads KundenInfo.xml to find the client's program entries and
 * scenarios, and two instance lists make sure Versorgungssituation and Grunddaten are handled at
 * most once per client.
 */
using System.IO;
using System.Xml;
using System.Xml.XPath;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Data.Interfaces;
using EvraRia.IO;
using EvraRia.Util;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;

namespace Common_Core.DatenKonvertierung
{
    /// <summary>
    /// The base class holds the target data state, which UpdateToDatenstand reads back through
    /// getDatenStandToConvert.
    /// </summary>
    public class ConvertToDatenstand20120411_XML : ConvertToDatenstandYYYYMMDD
    {
        /// <summary>
        /// Client GUIDs whose Versorgungssituation step has already run in ConvertPerTool. A GUID
        /// is added before the main file is inspected, so a client whose file already held the node
        /// also counts as handled. The list lives as long as the instance, so a repeated Convert
        /// call for the same GUID skips this step.
        /// </summary>
        private readonly IListJN<string> listUsedKundenGuidVerssorgung = new ListJN<string>();
        /// <summary>
        /// Client GUIDs whose Grunddaten were taken from a program entry in ConvertGrunddaten, so
        /// entries of later programs for that client are ignored. The fallback branch for clients
        /// without any program entry does not add to this list.
        /// </summary>
        private readonly IListJN<string> listUsedKundenGuidGrunddaten = new ListJN<string>();
        public ConvertToDatenstand20120411_XML()
        {
            // UpdateToDatenstand writes this value into the DatumDatenStand node of each scenario
            // file.
            setDatenStandToConvert(new DateTimeJN(2012, 4, 11));
        }

        /// <summary>
        /// kundeKlassenName is the root element name of the client's main file and is the first
        /// step of every XPath into that file.
        /// </summary>
        public override void Convert(string kundeKlassenName, string strKundenGuid)
        {
            // Any exception ends the conversion and is only logged at debug level. Files saved by
            // earlier steps keep their changes, and later steps, including the data-state update,
            // do not run.
            try
            {
                ConvertEinkommen(kundeKlassenName, strKundenGuid);
                ConvertVersorgungssituation(kundeKlassenName, strKundenGuid);
                // Grunddaten is tried for every configured program, but
                // listUsedKundenGuidGrunddaten lets only one of them supply the data.
                foreach (ProgrammModul p in ConfigManager.getInstance().getApplicationDefinition().getProgramme())
                {
                    ConvertGrunddaten(kundeKlassenName, p.getProgrammIdentifier(), strKundenGuid);
                }
                ConvertRentenbedarfDRAMEVAN(strKundenGuid);
                // This must run last because it deletes GrunddatenInteressent,
                // GrunddatenEhepartner and Versorgungssituation from the scenario files, which the
                // earlier steps read and copy into the main file.
                UpdateToDatenstand(strKundenGuid);
            }
            catch (System.Exception e)
            {
                AppContextProvider.getApplicationContext().getLogger().debug(
                    "Fehler bei Datenkonvertierung ConvertToDatenstand20120411_XML" + " -> " + "Exception: ", e);
            }
        }

        /* 
         * Aktualisierung des DatenStandes
         * 
         * Führt das Löschen der alten Knoten (GrunddatenInteressent, GrunddatenEhepartner, Versorgungssituation,
         * SteuerEntlastung, VLUmwandlung) in den Szenarien durch und setzt das Datum des Datenstandes.
         * 
         * Parameter: strKundenGuid Kunden-Guid des konvertiereten Kunden
         */
        public override void UpdateToDatenstand(string strKundenGuid)
        {
            // The client index is opened as a read-only XPathDocument; only the scenario files
            // loaded below are changed and saved.
            XPathDocument doc = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");
            XPathNavigator nav = doc.CreateNavigator();
            foreach (ProgrammModul p in ConfigManager.getInstance().getApplicationDefinition().getProgramme())
            {
                XPathNodeIterator i1 =
                nav.Select("Kunden/KundenInfo/KundenInformationen/KPListe/KundenProgramme[AktuellesProgrammIdentifier='" + p.getProgrammIdentifier() + "']");
                while (i1.MoveNext())
                {
                    // ../../KundenGuid climbs from KundenProgramme through KPListe to
                    // KundenInformationen, and this GUID is also the client's folder name in the
                    // scenario path built below.
                    string strpath = i1.Current.SelectSingleNode("../../KundenGuid").Value;
                    if (strpath.Equals(strKundenGuid))
                    {
                        XPathNodeIterator iter2 = i1.Current.Select("SListe/SzenarioInformationen");
                        while (iter2.MoveNext())
                        {
                            string szGuid = iter2.Current.SelectSingleNode("SzenarioGUID").Value;
                            string SzKlassenName = iter2.Current.SelectSingleNode("SzenarioRef/KlassenName").Value;
                            // Keeps only the part after the last dot, which is the root element
                            // name of the scenario file. For example, a.b.SzenarioX becomes
                            // SzenarioX, while a name without a dot (index -1) or starting with
                            // one (index 0) is used unchanged.
                            int indxKl = SzKlassenName.LastIndexOf(".");
                            if (indxKl > 0)
                            {
                                SzKlassenName = SzKlassenName.Substring(indxKl + 1);
                            }

                            var doc1 = new XmlDocument();
                            string p2 = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                                + strpath + FileUtilJN.SEPARATOR + p.getProgrammIdentifier() + FileUtilJN.SEPARATOR +
                                szGuid +
                                FileUtilJN.SEPARATOR + szGuid + "_s.xml";
                            doc1.Load(p2);
                            XPathNavigator nvg = doc1.CreateNavigator();
                            // Each node is removed only when present, so running this again on an
                            // already converted scenario removes nothing more.
                            XPathNavigator nvg2 = nvg.SelectSingleNode(SzKlassenName + "/GrunddatenInteressent");
                            if (nvg2 != null)
                            {
                                nvg2.DeleteSelf();
                            }
                            nvg2 = nvg.SelectSingleNode(SzKlassenName + "/GrunddatenEhepartner");
                            if (nvg2 != null)
                            {
                                nvg2.DeleteSelf();
                            }
                            nvg2 = nvg.SelectSingleNode(SzKlassenName + "/Versorgungssituation");
                            if (nvg2 != null)
                            {
                                nvg2.DeleteSelf();
                            }
                            nvg2 = nvg.SelectSingleNode(SzKlassenName + "/SteuerEntlastung");
                            if (nvg2 != null)
                            {
                                nvg2.DeleteSelf();
                            }
                            nvg2 = nvg.SelectSingleNode(SzKlassenName + "/VLUmwandlung");
                            if (nvg2 != null)
                            {
                                nvg2.DeleteSelf();
                            }
                            // An existing DatumDatenStand gets the typed date value. Otherwise a
                            // new element holding the date formatted with the "s" pattern is
                            // appended as the last child of the scenario's root element.
                            XPathNavigator nvg3 = nvg.SelectSingleNode(SzKlassenName + "/DatumDatenStand");
                            if (nvg3 != null)
                            {
                                nvg3.SetTypedValue(getDatenStandToConvert().getDateTime());
                            }
                            else
                            {
                                nvg3 = nvg.SelectSingleNode(SzKlassenName);
                                nvg3.AppendChild("<DatumDatenStand>" + getDatenStandToConvert().toString("s")
                                    + "</DatumDatenStand>");
                            }


                            // Every scenario file of the client is saved, whether or not a node
                            // was removed.
                            doc1.Save(p2);
                        }

                    }
                }
            }
        }

        private void ConvertGrunddaten(string kundeKlassenName, string toolKennung, string strKundenGuid)
        {
            var doc = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");
            XPathNavigator nav = doc.CreateNavigator();

            // This selects the entries of this program for all clients; the filter on the client
            // follows inside the loop.
            XPathNodeIterator i1 =
                  nav.Select("Kunden/KundenInfo/KundenInformationen/KPListe/KundenProgramme[AktuellesProgrammIdentifier='" + toolKennung + "']");
            // When no KundenProgramme entry exists for this program and no program has scenarios
            // for this client, the code falls back to the client record and gives it a default
            // Interessent VIPA marker, because no scenario exists to copy from.
            if (i1.Count == 0)
            {
                i1 = nav.Select("Kunden/KundenInfo/KundenInformationen[KundenGuid='" + strKundenGuid + "']");
                // If no record with this GUID exists, strKunden stays empty, the check below fails
                // and nothing is written.
                string strKunden = i1.MoveNext() ? i1.Current.SelectSingleNode("KundenGuid").Value : string.Empty;
                // Short-circuit evaluation passes i1.Current to HasGrunddatenSzenarien only after
                // MoveNext has found the client.
                if (strKunden.Equals(strKundenGuid) && !HasGrunddatenSzenarien(i1.Current))
                {
                    ConvertGrunddatenVIPA(kundeKlassenName, strKundenGuid, toolKennung, null, "GrunddatenInteressent", string.Empty);
                    ConvertGrunddatenVIPA(kundeKlassenName, strKundenGuid, toolKennung, null, "GrunddatenEhepartner", string.Empty);
                }
                // Returns whether or not defaults were written, since the loop below would find no
                // entries anyway.
                return;
            }
            while (i1.MoveNext())
            {
                string strpath = i1.Current.SelectSingleNode("../../KundenGuid").Value;
                // After one program has supplied Grunddaten for this client, entries of every
                // other program are skipped.
                if (strpath.Equals(strKundenGuid) && !listUsedKundenGuidGrunddaten.contains(strKundenGuid))
                {
                    XPathNodeIterator iter2 = i1.Current.Select("SListe/SzenarioInformationen");
                    // An entry without scenarios is skipped while another program of this client
                    // has scenarios, so that program can supply the data. If no program has any,
                    // processing goes on with an empty list, neuestesSzGuid becomes null and
                    // ConvertGrunddatenVIPA writes the default VIPA marker.
                    if (iter2.Count == 0 && HasGrunddatenSzenarien(i1.Current.SelectSingleNode("../..")))
                    {
                        continue;
                    }
                    listUsedKundenGuidGrunddaten.add(strKundenGuid);
                    IListJN<SzenarioInfo> lstSz = new ListJN<SzenarioInfo>();
                    string kTyp = string.Empty;
                    while (iter2.MoveNext())
                    {
                        string szGuid = iter2.Current.SelectSingleNode("SzenarioGUID").Value;
                        // The root element name is read from the first listed scenario only and
                        // then used to read the newest scenario's file.
                        if (StringUtilJN.isNullOrEmpty(kTyp))
                        {
                            kTyp = iter2.Current.SelectSingleNode("SzenarioRef/KlassenName").Value;
                            int indxKl = kTyp.LastIndexOf(".");
                            if (indxKl > 0)
                            {
                                kTyp = kTyp.Substring(indxKl + 1);
                            }
                        }
                        var fi = new FileInfo(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                            + strKundenGuid + FileUtilJN.SEPARATOR + toolKennung + FileUtilJN.SEPARATOR +
                            szGuid +
                            FileUtilJN.SEPARATOR + szGuid + "_s.xml");
                        // A scenario's age is the last write time of its _s.xml file, not a value
                        // stored in the XML.
                        lstSz.add(new SzenarioInfo(new DateTimeJN(fi.LastWriteTime.Ticks), szGuid));
                    }

                    // SzComparer sorts newest first, so index 0 is the most recently written
                    // scenario.
                    lstSz.sort(new SzComparer());
                    string neuestesSzGuid = lstSz.size() > 0 ? lstSz.get(0).getSzGuid() : null;
                    // Both calls insert directly after the same anchor node, so
                    // GrunddatenEhepartner, written second, ends up before GrunddatenInteressent
                    // in the saved file.
                    ConvertGrunddatenVIPA(kundeKlassenName, strKundenGuid, toolKennung, neuestesSzGuid, "GrunddatenInteressent", kTyp);
                    ConvertGrunddatenVIPA(kundeKlassenName, strKundenGuid, toolKennung, neuestesSzGuid, "GrunddatenEhepartner", kTyp);
                }
            }
        }

        /// <summary>
        /// Expects a navigator on a KundenInformationen node. It returns true as soon as any
        /// configured program of that client lists at least one scenario.
        /// </summary>
        private bool HasGrunddatenSzenarien(XPathNavigator kunde)
        {
            foreach (ProgrammModul p in ConfigManager.getInstance().getApplicationDefinition().getProgramme())
            {
                if (kunde.Select("KPListe/KundenProgramme[AktuellesProgrammIdentifier='" + p.getProgrammIdentifier() + "']/SListe/SzenarioInformationen").Count > 0)
                {
                    return true;
                }
            }
            return false;
        }

        private void ConvertGrunddatenVIPA(string kundeKlassenName, string strKundenGuid,
            string toolKennung, string guid1, string knoten, string strSzenarioType)
        {
            //Hauptfile (neues Format) laden
            var doc1 = new XmlDocument();
            // Each call loads and saves the main file on its own, so the second call from
            // ConvertGrunddaten sees what the first one wrote.
            doc1.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
            XPathNavigator nav1 = doc1.CreateNavigator();
            XPathNavigator nav1Interessent = nav1.SelectSingleNode(kundeKlassenName + "/" + knoten);
            // Nothing happens and nothing is saved when the main file already holds this node,
            // which makes the step repeatable.
            if (nav1Interessent == null)
            {
                // The new node goes directly after Steuerdaten, or after Berechnungsparameter when
                // Steuerdaten is missing.
                XPathNavigator nav1Interessent1 =
                    nav1.SelectSingleNode(kundeKlassenName + "/Steuerdaten");
                if (nav1Interessent1 == null)
                {
                    nav1Interessent1 =
                        nav1.SelectSingleNode(kundeKlassenName + "/Berechnungsparameter");
                }
                nav1.MoveTo(nav1Interessent1);
                // With a scenario GUID, the node is copied from below the scenario root named by
                // strSzenarioType. If the scenario lacks it, nothing is inserted, but the main
                // file is still saved.
                if (!StringUtilJN.isNullOrEmpty(guid1))
                {
                    var doc2 = new XmlDocument();
                    doc2.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                        + strKundenGuid + FileUtilJN.SEPARATOR + toolKennung + FileUtilJN.SEPARATOR +
                        guid1 +
                        FileUtilJN.SEPARATOR + guid1 + "_s.xml");
                    XPathNavigator nav2 = doc2.CreateNavigator();
                    XPathNavigator nav2Interessent =
                        nav2.SelectSingleNode(strSzenarioType + "/" + knoten);
                    if (nav2Interessent != null)
                    {
                        nav1.InsertAfter(nav2Interessent);
                    }
                }
                else
                {
                    // Without a scenario, a default VIPA block with the value INTERESSENT is
                    // written under the requested node name.
                    string value = "<" + knoten + "><VIPA><Value>INTERESSENT</Value><Text>Interessent</Text></VIPA></" + knoten + ">";
                    nav1.InsertAfter(value);
                }
                doc1.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                    + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
            }
        }

        private void ConvertEinkommen(string kundeKlassenName, string strKundenGuid)
        {
            var doc = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");
            XPathNavigator nav = doc.CreateNavigator();
            // Walks every client record and acts only on the one whose KundenGuid matches.
            XPathNodeIterator iter = nav.Select("Kunden/KundenInfo/KundenInformationen");
            while (iter.MoveNext())
            {
                string strpath = iter.Current.SelectSingleNode("KundenGuid").Value;
                if (strpath.Equals(strKundenGuid))
                {
                    var doc1 = new XmlDocument();
                    doc1.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                        + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
                    XPathNavigator nav1 = doc1.CreateNavigator();
                    XPathNavigator nav1Interessent =
                        nav1.SelectSingleNode(kundeKlassenName + "/EinkuenfteInteressent/DividendenAktuellesJahr");
                    // A missing DividendenAktuellesJahr means this part is already converted, so a
                    // second run does not add the amount twice.
                    if (nav1Interessent != null)
                    {
                        XPathNavigator nav1Interessent1 =
                            nav1.SelectSingleNode(kundeKlassenName + "/EinkuenfteInteressent/ZinseinnahmenAktuellesJahr");
                        // Dividends are folded into interest income. For example,
                        // DividendenAktuellesJahr 300 and ZinseinnahmenAktuellesJahr 200 leave
                        // ZinseinnahmenAktuellesJahr at 500 and remove the dividend node. The sum
                        // is formed in double and then cast to decimal.
                        var ivalue = (decimal)(nav1Interessent.ValueAsDouble + nav1Interessent1.ValueAsDouble);
                        nav1.SelectSingleNode(kundeKlassenName + "/EinkuenfteInteressent/ZinseinnahmenAktuellesJahr").SetTypedValue(ivalue);
                        nav1Interessent.DeleteSelf();
                    }
                    // The spouse's income is merged only when Verheiratet reads as true.
                    if (nav1.SelectSingleNode(kundeKlassenName + "/Verheiratet").ValueAsBoolean)
                    {
                        nav1Interessent = nav1.SelectSingleNode(kundeKlassenName + "/EinkuenfteEhepartner/DividendenAktuellesJahr");
                        if (nav1Interessent != null)
                        {
                            XPathNavigator nav1Interessent1 =
                                nav1.SelectSingleNode(kundeKlassenName + "/EinkuenfteEhepartner/ZinseinnahmenAktuellesJahr");
                            var ivalue = (decimal)(nav1Interessent.ValueAsDouble + nav1Interessent1.ValueAsDouble);
                            nav1.SelectSingleNode(kundeKlassenName + "/EinkuenfteEhepartner/ZinseinnahmenAktuellesJahr").SetTypedValue(ivalue);
                            nav1Interessent.DeleteSelf();
                        }
                    }
                    // The main file of the matching client is saved even when neither merge
                    // changed it.
                    doc1.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                        + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
                }
            }
        }

        private void ConvertVersorgungssituation(string kundeKlassenName, string strKundenGuid)
        {
            // These three identifiers are tried regardless of the configured programs. A
            // configured program with the same identifier is tried a second time, and the
            // used-list stops a second insert.
            ConvertPerTool(kundeKlassenName, "BRINONO", strKundenGuid);
            ConvertPerTool(kundeKlassenName, "BAVGR", strKundenGuid);
            ConvertPerTool(kundeKlassenName, "BAVCheck", strKundenGuid);
            foreach (ProgrammModul p in ConfigManager.getInstance().getApplicationDefinition().getProgramme())
            {
                ConvertPerTool(kundeKlassenName, p.getProgrammIdentifier(), strKundenGuid);
            }
        }
        private void ConvertPerTool(string kundeKlassenName, string toolKennung, string strKundenGuid)
        {
            var doc = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");
            XPathNavigator nav = doc.CreateNavigator();
            XPathNodeIterator i1 =
                  nav.Select("Kunden/KundenInfo/KundenInformationen/KPListe/KundenProgramme[AktuellesProgrammIdentifier='" + toolKennung + "']");
            // When no client has an entry for this program, only AVE gets a fallback. For any
            // other identifier, the empty iterator leaves the loop below without work.
            if (i1.Count == 0)
            {
                if (toolKennung == "AVE")
                {
                    i1 = nav.Select("Kunden/KundenInfo/KundenInformationen[KundenGuid='" + strKundenGuid + "']");
                    string strKunden = i1.MoveNext() ? i1.Current.SelectSingleNode("KundenGuid").Value : string.Empty;
                    // The fallback can only write an empty Versorgungssituation, since there is no
                    // scenario to copy from.
                    if (strKunden.Equals(strKundenGuid) && !listUsedKundenGuidVerssorgung.contains(strKundenGuid))
                    {
                        // The GUID is recorded before the file is checked, so later tools skip
                        // this client even when its main file already had Versorgungssituation.
                        listUsedKundenGuidVerssorgung.add(strKundenGuid);
                        //Hauptfile (neues Format) laden
                        var doc1 = new XmlDocument();
                        doc1.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                            + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
                        XPathNavigator nav1 = doc1.CreateNavigator();
                        XPathNavigator nav1Interessent = nav1.SelectSingleNode(kundeKlassenName + "/Versorgungssituation");
                        if (nav1Interessent == null)
                        {
                            XPathNavigator nav1Interessent1 =
                                nav1.SelectSingleNode(kundeKlassenName + "/Steuerdaten");
                            if (nav1Interessent1 == null)
                            {
                                nav1Interessent1 =
                                    nav1.SelectSingleNode(kundeKlassenName + "/Berechnungsparameter");
                            }
                            nav1.MoveTo(nav1Interessent1);
                            nav1.InsertAfter("<Versorgungssituation></Versorgungssituation>");
                            doc1.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                                + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
                        }
                    }
                    return;
                }
            }
            while (i1.MoveNext())
            {
                string strpath = i1.Current.SelectSingleNode("../../KundenGuid").Value;
                // The same used-list guard applies here: only the first tool that matches this
                // client adds Versorgungssituation. BRINONO, BAVGR and BAVCheck are tried first, so
                // they take precedence over the configured programs.
                if (strpath.Equals(strKundenGuid) && !listUsedKundenGuidVerssorgung.contains(strKundenGuid))
                {
                    listUsedKundenGuidVerssorgung.add(strKundenGuid);
                    //Hauptfile (neues Format) laden
                    var doc1 = new XmlDocument();
                    doc1.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                        + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
                    XPathNavigator nav1 = doc1.CreateNavigator();
                    // Read before the empty element is inserted, so this tells whether the main
                    // file already had Versorgungssituation. The file is filled and saved only
                    // when it did not; otherwise the insert below is not saved.
                    XPathNavigator nav1Interessent = nav1.SelectSingleNode(kundeKlassenName + "/Versorgungssituation");
                    XPathNavigator nav1Interessent1 =
                          nav1.SelectSingleNode(kundeKlassenName + "/Steuerdaten");
                    if (nav1Interessent1 == null)
                    {
                        nav1Interessent1 =
                            nav1.SelectSingleNode(kundeKlassenName + "/Berechnungsparameter");
                    }
                    nav1.MoveTo(nav1Interessent1);
                    nav1.InsertAfter("<Versorgungssituation></Versorgungssituation>");

                    // Collects this program entry's scenarios with their file times in the same
                    // way as ConvertGrunddaten.
                    XPathNodeIterator iter2 = i1.Current.Select("SListe/SzenarioInformationen");
                    IListJN<SzenarioInfo> lstSz = new ListJN<SzenarioInfo>();
                    string kTyp = string.Empty;
                    while (iter2.MoveNext())
                    {
                        string szGuid = iter2.Current.SelectSingleNode("SzenarioGUID").Value;
                        if (StringUtilJN.isNullOrEmpty(kTyp))
                        {
                            kTyp = iter2.Current.SelectSingleNode("SzenarioRef/KlassenName").Value;
                            int indxKl = kTyp.LastIndexOf(".");
                            if (indxKl > 0)
                            {
                                kTyp = kTyp.Substring(indxKl + 1);
                            }
                        }
                        var fi = new FileInfo(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                            + strKundenGuid + FileUtilJN.SEPARATOR + toolKennung + FileUtilJN.SEPARATOR +
                            szGuid +
                            FileUtilJN.SEPARATOR + szGuid + "_s.xml");
                        lstSz.add(new SzenarioInfo(new DateTimeJN(fi.LastWriteTime.Ticks), szGuid));
                    }

                    lstSz.sort(new SzComparer());
                    if (nav1Interessent == null)
                    {
                        // Without any scenario, the empty Versorgungssituation is saved as it is.
                        if (lstSz.size() > 0)
                        {
                            var doc2 = new XmlDocument();
                            doc2.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                                + strKundenGuid + FileUtilJN.SEPARATOR + toolKennung + FileUtilJN.SEPARATOR +
                                lstSz.get(0).getSzGuid() +
                                FileUtilJN.SEPARATOR + lstSz.get(0).getSzGuid() + "_s.xml");
                            XPathNavigator nav2 = doc2.CreateNavigator();
                            // After InsertAfter the old navigator still sits on the anchor, so a
                            // fresh navigator selects the newly inserted Versorgungssituation to
                            // append into.
                            nav1 = doc1.CreateNavigator();
                            nav1Interessent = nav1.SelectSingleNode(kundeKlassenName + "/Versorgungssituation");
                            nav1.MoveTo(nav1Interessent);
                            XPathNavigator nav2Interessent =
                                nav2.SelectSingleNode(kTyp + "/Versorgungssituation/Kapitalverrentung");
                            if (nav2Interessent != null)
                            {
                                // AppendChild with a navigator copies the scenario node into the
                                // main document. The five fields are copied one by one, and any
                                // that are missing are skipped.
                                nav1.AppendChild(nav2Interessent);
                            }
                            nav2Interessent = nav2.SelectSingleNode(kTyp + "/Versorgungssituation/BerufsgruppeInteressent");
                            if (nav2Interessent != null)
                            {
                                nav1.AppendChild(nav2Interessent);
                            }
                            nav2Interessent = nav2.SelectSingleNode(kTyp + "/Versorgungssituation/BerufsgruppeEhepartner");
                            if (nav2Interessent != null)
                            {
                                nav1.AppendChild(nav2Interessent);
                            }
                            nav2Interessent = nav2.SelectSingleNode(kTyp + "/Versorgungssituation/PflichtversorgungInteressent");
                            if (nav2Interessent != null)
                            {
                                nav1.AppendChild(nav2Interessent);
                            }
                            nav2Interessent = nav2.SelectSingleNode(kTyp + "/Versorgungssituation/PflichtversorgungEhepartner");
                            if (nav2Interessent != null)
                            {
                                nav1.AppendChild(nav2Interessent);
                            }
                            //VW
                            nav1.AppendChild("<VersorgungswegListe></VersorgungswegListe>");
                            // The new VersorgungswegListe is located again for the same reason. It
                            // then receives every VersorgungswegBestand of SchichtEins,
                            // SchichtZwei and SchichtDrei, in that order, as one flat list. For
                            // example, two entries in SchichtEins and one in SchichtDrei give
                            // three entries.
                            nav1 = doc1.CreateNavigator();
                            nav1Interessent = nav1.SelectSingleNode(kundeKlassenName + "/Versorgungssituation/VersorgungswegListe");
                            nav1.MoveTo(nav1Interessent);
                            XPathNodeIterator iterVW =
                                nav2.Select(kTyp + "/Versorgungssituation/SchichtEins/VersorgungswegListe/VersorgungswegBestand");
                            while (iterVW.MoveNext())
                            {
                                nav1.AppendChild(iterVW.Current);
                            }
                            //Schicht 2
                            iterVW = nav2.Select(kTyp + "/Versorgungssituation/SchichtZwei/VersorgungswegListe/VersorgungswegBestand");
                            while (iterVW.MoveNext())
                            {
                                nav1.AppendChild(iterVW.Current);
                            }
                            //Schicht 3
                            iterVW = nav2.Select(kTyp + "/Versorgungssituation/SchichtDrei/VersorgungswegListe/VersorgungswegBestand");
                            while (iterVW.MoveNext())
                            {
                                nav1.AppendChild(iterVW.Current);
                            }
                        }

                        doc1.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                          + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
                    }
                }
            }
        }
        private void ConvertRentenbedarfDRAMEVAN(string strKundenGuid)
        {
            var doc = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");
            XPathNavigator nav = doc.CreateNavigator();
            // Only these three fixed program identifiers are checked, independent of the
            // configured programs.
            string[] strSchichten = { "DRAMEVAN", "AVE", "IVP" };
            foreach (string toolKennung in strSchichten)
            {
                XPathNodeIterator i1 =
                    nav.Select("Kunden/KundenInfo/KundenInformationen/KPListe/KundenProgramme[AktuellesProgrammIdentifier='" + toolKennung + "']");
                while (i1.MoveNext())
                {
                    string strpath = i1.Current.SelectSingleNode("../../KundenGuid").Value;
                    if (strpath.Equals(strKundenGuid))
                    {
                        XPathNodeIterator iter2 = i1.Current.Select("SListe/SzenarioInformationen");
                        while (iter2.MoveNext())
                        {
                            string szGuid = iter2.Current.SelectSingleNode("SzenarioGUID").Value;
                            string SzKlassenName = iter2.Current.SelectSingleNode("SzenarioRef/KlassenName").Value;
                            int indxKl = SzKlassenName.LastIndexOf(".");
                            if (indxKl > 0)
                            {
                                SzKlassenName = SzKlassenName.Substring(indxKl + 1);
                            }

                            var doc1 = new XmlDocument();
                            // strpath equals strKundenGuid here, so this follows the same scenario
                            // path scheme as the other steps.
                            string p2 = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                                + strpath + FileUtilJN.SEPARATOR + toolKennung + FileUtilJN.SEPARATOR +
                                szGuid +
                                FileUtilJN.SEPARATOR + szGuid + "_s.xml";
                            doc1.Load(p2);
                            XmlNode rb = doc1.SelectSingleNode(SzKlassenName + "/Rentenbedarf");
                            // Only the RentenbedarfDRAMEVAN type marker is removed; other xsi:type
                            // values stay. A scenario without Rentenbedarf throws here.
                            var xa = (XmlAttribute)rb.Attributes.GetNamedItem("xsi:type");
                            if (xa != null && xa.Value == "RentenbedarfDRAMEVAN")
                            {
                                rb.Attributes.RemoveNamedItem("xsi:type");
                            }
                            // The scenario file is saved even when no attribute was removed.
                            doc1.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                                + strpath + FileUtilJN.SEPARATOR + toolKennung + FileUtilJN.SEPARATOR +
                                szGuid +
                                FileUtilJN.SEPARATOR + szGuid + "_s.xml");
                        }

                    }
                }
            }
        }

        /// <summary>
        /// Pairs a scenario GUID with the last write time of its file so the scenarios can be
        /// sorted.
        /// </summary>
        private class SzenarioInfo
        {
            private string guid;
            private DateTimeJN date = new DateTimeJN();
            public SzenarioInfo(DateTimeJN dt, string guid1)
            {
                setDatum(dt);
                setSzGuid(guid1);
            }
            private void setDatum(DateTimeJN value)
            {
                date = value;
            }
            public DateTimeJN getDatum()
            {
                return date;
            }
            private void setSzGuid(string value)
            {
                guid = value;
            }
            public string getSzGuid()
            {
                return guid;
            }
        }

        /// <summary>
        /// Orders by date descending by comparing Y to X, so a scenario written later than another
        /// sorts before it. Null entries sort last, and two nulls count as equal.
        /// </summary>
        private class SzComparer : IComparerJN<SzenarioInfo>
        {
            public int compare(SzenarioInfo dataX, SzenarioInfo dataY)
            {
                if (dataX == null && dataY == null)
                {
                    return 0;
                }
                if (dataX == null && dataY != null)
                {
                    return 1;
                }
                if (dataX != null && dataY == null)
                {
                    return -1;
                }
                return dataY.getDatum().compareTo(dataX.getDatum());
            }
        }
    }
}
