/*
 * Kundenverwaltung is a lazily created singleton that reads, saves and deletes customer data and
 * the scenario data hanging off each customer. leseKundenEin walks every subfolder of dataPath and
 * loads the XML file named after that folder. It copies name, first name, GUID, birth date and
 * company flag into a KundenInformationen, optionally attaches per-program scenario lists through
 * ladeSzenarienVerwaltung, and registers the result with Kunden. The static alleKundenNeuEinlesen
 * overloads change dataPath and deletefolder on the existing instance before rereading, so they
 * have no effect until getInstance has been called once. Kunde, SzenarienVerwaltung and Szenario
 * objects are stored and loaded through repositories from RepositoryFactory, while deletions
 * remove folders directly.
 */
using System;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Config.Entities.Types;
using Common_Base_Calc.Types.Enums;
using Common_Core.Repository;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.SzenarioDaten.Interfaces;
using EvraRia;
using EvraRia.IO;
using EvraRia.Util;

namespace Common_Core.Model.Kundendaten
{
    /// <summary>
    /// Singleton Klasse welche die Methoden für Kundenverwaltung liefert.
    /// Sie verwaltet die Datenhaltung und Konvertierung für das <see cref="Kunde"/>.
    /// 
    /// </summary>
    public class Kundenverwaltung
    {
        /// <summary>
        /// Kundenverwaltunginstanz.
        /// </summary>
        private static Kundenverwaltung kundenverwaltung;

        /// <summary>
        /// Dateipfad.
        /// </summary>
        private string dataPath = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten();

        /// <summary>
        /// Gibt an ob der Kundenordner gelöscht werden soll wenn dieser nicht geparsed werden konnte.
        /// </summary>
        private bool deletefolder = true;

        /// <summary>
        /// Konstruktor.
        /// </summary>
        private Kundenverwaltung() {}

        /// <summary>
        /// Gibt die Singleton-Instanz zurück.
        /// </summary>
        /// <returns>Singleton-Instanz.</returns>
        public static Kundenverwaltung getInstance()
        {
            // The instance is created on the first call and the same object is returned on every
            // later call.
            if (kundenverwaltung == null)
            {
                kundenverwaltung = new Kundenverwaltung();
            }

            return kundenverwaltung;
        }

        /// <summary>
        /// Liest alle Kunden neu ein.
        /// </summary>
        public static void alleKundenNeuEinlesen(bool deletefolder, bool mitSzenario)
        {
            // Without an existing instance the call returns silently and no customers are read.
            if (kundenverwaltung == null)
            {
                return;
            }

            // Nur den allgemeinen Datenpfad verwenden
            kundenverwaltung.setDataPath(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten());
            // The flag stays set on the singleton after this call, so it also governs later reads
            // that do not pass a new value.
            kundenverwaltung.setDeletefolder(deletefolder);
            kundenverwaltung.leseKundenNeuEin(mitSzenario);
        }

        /// <summary>
        /// Liest alle Kunden neu ein.
        /// </summary>
        public static void alleKundenNeuEinlesen(string datapath, bool deletefolder, bool mitSzenario)
        {
            if (kundenverwaltung == null)
            {
                return;
            }

            // The given path replaces dataPath for this read and for every later read, until
            // another call sets it again.
            kundenverwaltung.setDataPath(datapath);
            kundenverwaltung.setDeletefolder(deletefolder);
            kundenverwaltung.leseKundenNeuEin(mitSzenario);
        }

        /// <summary>
        /// Liest alle Kunden neu ein.
        /// </summary>
        private void leseKundenNeuEin(bool mitSzenario)
        {
            // KundenInfo.xml is always taken from the configured common customer path, not from
            // dataPath. It is deleted before Kunden.getInstance(true) runs and before the folders
            // are read again.
            FileUtilJN.deleteFile(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");
            Kunden.getInstance(true);
            leseKundenEin(mitSzenario);
        }

        /// <summary>
        /// Setzt <see cref="dataPath"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setDataPath(string value)
        {
            this.dataPath = value;
        }

        /// <summary>
        /// Gibt <see cref="dataPath"/> zurück.
        /// </summary>
        /// <returns><see cref="dataPath"/></returns>
        public string getDataPath()
        {
            return this.dataPath;
        }

        /// <summary>
        /// Setzt <see cref="deletefolder"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setDeletefolder(bool value)
        {
            this.deletefolder = value;
        }

        /// <summary>
        /// Gibt <see cref="deletefolder"/> zurück.
        /// </summary>
        /// <returns><see cref="deletefolder"/></returns>
        public bool isDeletefolder()
        {
            return this.deletefolder;
        }

        /// <summary>
        /// Erzeugt ein neues Kundenobjekt.
        /// Es wird ein Kundenobjekt mit dem Typen <see cref="ApplicationDefinition.kunde"/>
        /// erzeugt.
        /// </summary>
        /// <returns>Neues <see cref="Kunde"/></returns>
        public Kunde erzeugeNeuenKunden()
        {
            // The configured customer class is instantiated through ClassReference. The cast
            // throws InvalidCastException if the configured type is not a Kunde.
            return (Kunde)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getKunde());
        }

        /// <summary>
        /// Speichert den Kunden im aktuellen Session-Datenpfad.
        /// </summary>
        /// <param name="kunde">Kunde.</param>
        public void speichereKunde(Kunde kunde)
        {
            // Erzeuge neues Kundeninformationsobjekt
            KundenInformationen info = new KundenInformationen();

            // Persistiere Kundenobjekt
            IKundeRepository repository = RepositoryFactory.getRepository<IKundeRepository>(typeof(IKundeRepository));
            // The customer is persisted before the summary is built. If persist throws, Kunden is
            // not updated.
            repository.persist(kunde);

            // Übergaben in das Kundeninformationsobjekt
            info.setName(kunde.getInteressent().getName());
            info.setVorname(kunde.getInteressent().getVorname());
            info.setKundenGuid(kunde.getGuid());
            info.setGeburtsdatum(kunde.getInteressent().getGeburtsdatum());
            info.setIsUnternehmen(kunde.getIsUnternehmen());
            // The summary carries only name, first name, GUID, birth date and company flag, so its
            // program list stays empty here.
            Kunden.getInstance(false).addKunde(info);

        }

        /// <summary>
        /// Löscht den Kunden im aktuellen Session-Datenpfad.
        /// </summary>
        /// <param name="kundeninfo">Kunde.</param>
        public void loescheKunde(KundenInformationen kundeninfo)
        {
            // getKundendatenPath creates the folder when AppContextProvider.CreateFolders is set,
            // so the folder may be created and then deleted in the same step. The Kunden entry is
            // removed only after the folder delete returns.
            FileUtilJN.deleteFolder(kundeninfo.getKundendatenPath());
            Kunden.getInstance(false).removeKunde(kundeninfo);
        }

        #region KundenInformations-Datenmethoden

        /// <summary>
        /// Liest alle Kunden ein und versucht die Daten in das Kundenobjekt zu parsen.
        /// </summary>
        private void leseKundenEin(bool mitSzenario)
        {
            Kunde kunde;
            KundenInformationen kundenInfo;
            KundenProgramme kundenProgramm;
            // Each subfolder of dataPath is expected to hold one XML file named like the folder
            // itself.
            string[] folderNames = FileUtilJN.getSubDirectories(getDataPath());
            SzenarienVerwaltung szenarienListe;
            // A clone is used so that the setFileName calls below change only this copy and not
            // the shared persistence settings.
            IPersistenceSettings ps = (IPersistenceSettings)ConfigManager.getInstance().getPersistenceSettings().Clone();

            // The outer catch only handles failures outside the inner try, such as building
            // xmlFilePath or the deleteFolder call inside the inner catch. Such a failure ends the
            // whole loop instead of skipping one folder.
            try
            {
                for (int folder = 0; folder < folderNames.Length; folder++)
                {
                    // Example: for folder "D:/daten/abc" the path becomes "D:/daten/abc" +
                    // SEPARATOR + "abc.xml".
                    string xmlFilePath = folderNames[folder] + FileUtilJN.SEPARATOR + FileUtilJN.getFolderName(folderNames[folder]) + ".xml";

                    try
                    {
                        // -->
                        // Die folgende Abfrage immer auf der 0 lassen.
                        // Bei einem explizitem Aufruf des Einlesev von alleKundenNeuEinlesen wird der Dateipfad gesetzt.
                        if (ps.getPersistenceTarget() == PersistenceTarget.LOCAL)
                        {
                            // The file name is switched per folder only for the LOCAL target.
                            // Other targets keep the configured file name for every folder.
                            ps.setFileName(xmlFilePath);
                        }

                        // For LOCAL the folder is read only if its XML file exists. For every
                        // other target the branch is always entered.
                        if ((FileUtilJN.existsFile(ps.getFileName()) && ps.getPersistenceTarget() == PersistenceTarget.LOCAL)
                                || (ps.getPersistenceTarget() != PersistenceTarget.LOCAL))
                        {
                            // The XML root node is named after the last segment of the configured
                            // class name. Example: "A.B.Kunde" gives LastIndexOf 3, and
                            // Substring(4) yields "Kunde". A name without a dot gives -1, so
                            // Substring(0) returns the whole name.
                            int nameStartPosition = ConfigManager.getInstance().getApplicationDefinition().getKunde().getClassName().LastIndexOf(".");
                            string nodeName = ConfigManager.getInstance().getApplicationDefinition().getKunde().getClassName().Substring(nameStartPosition + 1);

                            // This Kunde only carries the GUID and the current program into the
                            // scenario loading below. It is not registered anywhere.
                            kunde = (Kunde)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getKunde());

                            kundenInfo = new KundenInformationen();

                            // <--

                            System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
                            // With no resolver, external DTDs and entities referenced by the file
                            // are not fetched while loading.
                            doc.XmlResolver = null;
                            // For non-LOCAL targets this is the same configured file name for
                            // every folder.
                            doc.Load(ps.getFileName());

                            System.Xml.XPath.XPathNavigator xNav = doc.CreateNavigator();

                            // Both the top-level and the Interessent variant are checked. When
                            // both nodes exist, the Interessent value is set last and wins.
                            if (xNav.SelectSingleNode(nodeName + "/Name") != null)
                            {
                                kundenInfo.setName(xNav.SelectSingleNode(nodeName + "/Name").Value);
                            }

                            if (xNav.SelectSingleNode(nodeName + "/Interessent/Name") != null)
                            {
                                kundenInfo.setName(xNav.SelectSingleNode(nodeName + "/Interessent/Name").Value);
                            }

                            if (xNav.SelectSingleNode(nodeName + "/Vorname") != null)
                            {
                                kundenInfo.setVorname(xNav.SelectSingleNode(nodeName + "/Vorname").Value);
                            }

                            if (xNav.SelectSingleNode(nodeName + "/Interessent/Vorname") != null)
                            {
                                kundenInfo.setVorname(xNav.SelectSingleNode(nodeName + "/Interessent/Vorname").Value);
                            }

                            // GUID is the only node read without a null check. If it is missing, a
                            // NullReferenceException reaches the inner catch, which deletes the
                            // folder when deletefolder is set.
                            kundenInfo.setKundenGuid(xNav.SelectSingleNode(nodeName + "/GUID").Value);
                            kunde.setGuid(kundenInfo.getKundenGuid());

                            if (xNav.SelectSingleNode(nodeName + "/Geburtsdatum") != null)
                            {
                                // ValueAsDateTime throws on text that is not a valid XML date,
                                // which leads into the same catch path as a missing GUID.
                                kundenInfo.setGeburtsdatum(new DateTimeJN(xNav.SelectSingleNode(nodeName + "/Geburtsdatum").ValueAsDateTime.Ticks));
                            }

                            if (xNav.SelectSingleNode(nodeName + "/Interessent/Geburtsdatum") != null)
                            {
                                kundenInfo.setGeburtsdatum(new DateTimeJN(xNav.SelectSingleNode(nodeName + "/Interessent/Geburtsdatum").ValueAsDateTime.Ticks));
                            }

                            if (xNav.SelectSingleNode(nodeName + "/IsUnternehmen") != null)
                            {
                                // ValueAsBoolean accepts only XML boolean text such as "true",
                                // "false", "1" or "0". Anything else throws into the catch path.
                                kundenInfo.setIsUnternehmen(xNav.SelectSingleNode(nodeName + "/IsUnternehmen").ValueAsBoolean);
                            }

                            if (mitSzenario)
                            {
                                // Each configured program is set as the current program on the
                                // temporary kunde before that kunde is passed to
                                // ladeSzenarienVerwaltung.
                                foreach (ProgrammModul programm in ConfigManager.getInstance().getApplicationDefinition().getProgramme())
                                {
                                    kundenProgramm = new KundenProgramme();
                                    kunde.setAktuellesProgramm(programm);
                                    szenarienListe = ladeSzenarienVerwaltung(kunde);
                                    kundenProgramm.setAktuellesProgrammIdentifier(programm.getProgrammIdentifier());
                                    kundenProgramm.setSListe(szenarienListe.getSListe());

                                    // Programs without any scenario are skipped, so KPListe only
                                    // holds programs with at least one scenario.
                                    if (kundenProgramm.getSListe().size() > 0)
                                    {
                                        kundenInfo.getKPListe().add(kundenProgramm);
                                    }
                                }
                            }

                            // A customer is registered only if every step above completed without
                            // an exception.
                            Kunden.getInstance(false).addKunde(kundenInfo);
                        }
                        else
                        {
                            // A missing local XML file leads to deletion only when deletefolder is
                            // set.
                            if (isDeletefolder())
                            {
                                FileUtilJN.deleteFolder(xmlFilePath);
                            }
                        }
                    }
                    catch (Exception e)
                    {
                        // The failure is logged at debug level, and the loop continues with the
                        // next folder.
                        AppContextProvider.getApplicationContext().getLogger().debug("leseKundenEin 1 -> Exception: ", e);

                        if (isDeletefolder())
                        {
                            FileUtilJN.deleteFolder(xmlFilePath);
                        }
                    }
                }
            }
            catch (Exception e)
            {
                AppContextProvider.getApplicationContext().getLogger().debug("leseKundenEin 2 -> Exception: ", e);
            }

        }

        #endregion KundenInformations-Daten

        #region Szenarienverwaltung-Datenmethoden
        /// <summary>
        /// Liest die Szenarienverwaltung für einen bestimmten Kunden.
        /// </summary>
        /// <param name="kunde">Kunde.</param>
        /// <returns><see cref="SzenarienVerwaltung"/></returns>
        public SzenarienVerwaltung ladeSzenarienVerwaltung(Kunde kunde)
        {
            ISzenarienVerwaltungRepository repository = RepositoryFactory.getRepository<ISzenarienVerwaltungRepository>(typeof(ISzenarienVerwaltungRepository));
            SzenarienVerwaltung liste = repository.get(kunde);

            // A null result from the repository is replaced by an empty list, so callers can
            // always call getSListe.
            if (liste == null)
            {
                liste = new SzenarienVerwaltung();
            }

            if (AppContextProvider.CreateFolders)
            {
                // Cleanup runs only when AppContextProvider.CreateFolders is set, because
                // getSzenarienVerwaltungPath may create folders in that mode.
                string[] folderNames = FileUtilJN.getSubDirectories(kunde.getSzenarienVerwaltungPath());

                // Leere Ordner von bereits gelöschten Szenarien löschen. (Neue Verzeichnisse werden nicht ausgelöscht!)
                // Es kann vorkommen das Leere Ordner noch nach einem Löschvorgang stehen bleiben.
                if (liste.getSListe().size() != folderNames.Length)
                {
                    // The folders are walked from last to first, and only folders for which
                    // getFilesOfDirectory returns no entries are deleted. Example: with 2 list
                    // entries and 3 folders, all 3 are checked. If the counts are equal, nothing
                    // is checked, even when one folder is empty.
                    for (int count = folderNames.Length - 1; count >= 0; count--)
                    {
                        if (FileUtilJN.getFilesOfDirectory(folderNames[count]).Length == 0)
                        {
                            FileUtilJN.deleteFolder(folderNames[count]);
                        }
                    }
                }
            }

            return liste;
        }

        /// <summary>
        /// Speichert die Szenarienverwaltung für einen bestimmten Kunden.
        /// </summary>
        /// <param name="kunde">Kunde.</param>
        /// <param name="szenarienListe"><see cref="SzenarienVerwaltung"/></param>
        public void speicherSzenarienVerwaltung(Kunde kunde, SzenarienVerwaltung szenarienListe)
        {
            ISzenarienVerwaltungRepository repository = RepositoryFactory.getRepository<ISzenarienVerwaltungRepository>(typeof(ISzenarienVerwaltungRepository));
            // The repository receives both the list and the customer. How the target location is
            // derived is left to the repository.
            repository.persist(szenarienListe, kunde);
        }
        #endregion Szenarienverwaltung-Datenmethoden

        #region Szenario-Datenmethoden

        /// <summary>
        /// Lädt ein <see cref="ISzenario"/> für einen Kunden.
        /// Gibt einen neues <see cref="Szenario"/> zurück wenn es nicht gefunden werden konnte.
        /// </summary>
        /// <param name="kunde"><see cref="KundenInformationen"/></param>
        /// <param name="info"><see cref="SzenarioInformationen"/></param>
        /// <returns><see cref="ISzenario"/></returns>
        public ISzenario ladeSzenario(Kunde kunde, SzenarioInformationen info)
        {
            ISzenarioRepository repository = RepositoryFactory.getRepository<ISzenarioRepository>(typeof(ISzenarioRepository));
            // The instance comes from the type named in info. It serves as the fallback result and
            // supplies the runtime type passed to the repository.
            Szenario szenario = (Szenario)Common_Base.Application.ClassReference.instantiate(info.getSzenarioRef());
            // The info is attached to kunde before repository.get, so the lookup receives it
            // through kunde.
            kunde.setSzenarioInformationen(info);
            Szenario tempSzenario = repository.get(kunde, szenario.GetType());

            if (tempSzenario == null)
            {
                // If nothing is stored, the fresh instance gets the GUID from info, so it stays
                // linked to that scenario entry.
                szenario.setSzenarioGuid(info.getSzenarioGUID());
            }
            else
            {
                szenario = tempSzenario;
            }

            return szenario;
        }

        /// <summary>
        /// Löscht ein <see cref="ISzenario"/> für einen bestimmten Kunden.
        /// </summary>
        /// <param name="kundenInfo"><see cref="KundenInformationen"/></param>
        /// <param name="info"><see cref="SzenarioInformationen"/></param>
        public void loescheSzenario(KundenInformationen kundenInfo, SzenarioInformationen info, string identifier)
        {
            // Only the scenario folder is removed. The entry in the SzenarienVerwaltung list is
            // not touched here. getSzenarioPath may create the folder first when CreateFolders is
            // set.
            FileUtilJN.deleteFolder(kundenInfo.getSzenarioPath(info.getSzenarioGUID(), identifier));
        }

        /// <summary>
        /// Speichert den Kunden im aktuellen Session-Datenpfad.
        /// </summary>
        /// <param name="kunde">Kunde.</param>
        /// <param name="szenario">ISzenario.</param>
        public void speichereSzenario(Kunde kunde, ISzenario szenario)
        {
            // The cast throws InvalidCastException for any ISzenario implementation that is not a
            // Szenario.
            Szenario sz = (Szenario)szenario;
            ISzenarioRepository repository = RepositoryFactory.getRepository<ISzenarioRepository>(typeof(ISzenarioRepository));
            repository.persist(sz, kunde);
        }

        #endregion Szenario-Datenmethoden
    }
}
