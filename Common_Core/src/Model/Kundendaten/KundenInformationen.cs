using System;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Data.Interfaces;
using EvraRia.IO;
using EvraRia.Util;

namespace Common_Core.Model.Kundendaten
{
    /// <summary>
    /// Ein Informationen das individuelle Informationen eines Kunden beinhaltet.
    /// 
    /// </summary>
    [Serializable]
    public class KundenInformationen : IComparableJN<KundenInformationen>, IComparable<KundenInformationen>
    {

        #region attributes

        #region POJOattributes

        /// <summary>
        /// Nachname des Kunden.
        /// </summary>
        private string name;

        /// <summary>
        /// Vorname des Kunden.
        /// </summary>
        private string vorname;

        /// <summary>
        /// Eindeutige Guid des Kunden.
        /// </summary>
        private string kundenGuid;

        /// <summary>
        /// Geburtsdatum des Kunden
        /// </summary>
        private DateTimeJN geburtsdatum = new DateTimeJN();

        /// <summary>
        /// Liste der Investitionen welche von dem Kunden verwaltet wird.
        /// </summary>
        private IListJN<KundenProgramme> kundenProgrammListe;

        /// <summary>
        /// Aktuelles Programm des Kunden.
        /// </summary>
        private ProgrammModul aktuellesProgramm;

        /// <summary>
        /// Boolscher Wert ob der Kunde ein Privatkunde oder ein Unternehmen ist.
        /// </summary>
        private bool isUnternehmen; 

        #endregion POJOattributes

        #region superclassattributes
        #endregion superclassattributes

        #region interfaceattributes
        #endregion interfaceattributes

        #endregion attributes
        #region construction
        /// <summary>
        /// Konstruktor.
        /// </summary>
        public KundenInformationen()
        {
            // The list starts empty rather than null, so getKundenProgrammDaten and leseKundenEin
            // can iterate and add to it right away on a fresh instance.
            kundenProgrammListe = new ListJN<KundenProgramme>();
        }
        #endregion construction
        #region public methods

        #region POJOmethods
        /// <summary>
        /// Setzt <see cref="name"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setName(string value)
        {
            this.name = value;
        }

        /// <summary>
        /// Gibt <see cref="name"/> zurück.
        /// </summary>
        /// <returns><see cref="name"/></returns>
        public string getName()
        {
            return this.name;
        }

        /// <summary>
        /// Setzt <see cref="vorname"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setVorname(string value)
        {
            this.vorname = value;
        }

        /// <summary>
        /// Gibt <see cref="vorname"/> zurück.
        /// </summary>
        /// <returns><see cref="vorname"/></returns>
        public string getVorname()
        {
            return this.vorname;
        }

        /// <summary>
        /// Setzt <see cref="kundenGuid"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setKundenGuid(string value)
        {
            this.kundenGuid = value;
        }

        /// <summary>
        /// Gibt <see cref="kundenGuid"/> zurück.
        /// </summary>
        /// <returns><see cref="kundenGuid"/></returns>
        public string getKundenGuid()
        {
            return this.kundenGuid;
        }

        /// <summary>
        /// Setzt <see cref="geburtsdatum"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setGeburtsdatum(DateTimeJN value)
        {
            this.geburtsdatum = value;
        }

        /// <summary>
        /// Gibt <see cref="geburtsdatum"/> zurück.
        /// </summary>
        /// <returns><see cref="geburtsdatum"/></returns>
        public DateTimeJN getGeburtsdatum()
        {
            return this.geburtsdatum;
        }

        /// <summary>
        /// Setzt <see cref="kundenProgrammListe"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setKPListe(IListJN<KundenProgramme> value)
        {
            this.kundenProgrammListe = value;
        }

        /// <summary>
        /// Gibt <see cref="kundenProgrammListe"/> zurück.
        /// </summary>
        /// <returns><see cref="kundenProgrammListe"/></returns>
        public IListJN<KundenProgramme> getKPListe()
        {
            return this.kundenProgrammListe;
        }

        /// <summary>
        /// Gibt das erste Kundenprogramm mit dem übergebenen Programmidentifier zurück.
        /// Wenn kein Kundenprogramm gefunden wurde, so wird ein neues Kundenprogramm erzeugt.
        /// </summary>
        /// <param name="identifier">Identifier</param>
        /// <returns><see cref="KundenProgramme"/></returns>
        public KundenProgramme getKundenProgrammDaten(string identifier)
        {
            // Returns the first match only; if two entries share an identifier, the later ones are
            // never reached through this method.
            foreach (KundenProgramme kp in getKPListe())
            {
                // String equality with ==, so a null identifier matches only an entry whose
                // identifier is also null.
                if (kp.getAktuellesProgrammIdentifier() == identifier)
                {
                    return kp;
                }
            }

            // The new object is not added to the list, so changes made to it are lost unless the
            // caller adds it via getKPListe().
            return new KundenProgramme();
        }

        #region Dateipfad zu den Kundedaten

        /// <summary>
        /// Gibt den Kundendatenpfad zurück.
        /// </summary>
        /// <returns>Dateipfad.</returns>
        public string getKundendatenPath()
        {
            // The configured base path is concatenated directly with the GUID, so it must already
            // end with a separator. A null GUID yields the base path plus a separator, i.e. the
            // shared customer root.
            string datenPath = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten()
                + getKundenGuid() + FileUtilJN.SEPARATOR;

            // Folder creation is a side effect of asking for the path. With CreateFolders off, the
            // returned path may not exist on disk.
            if (AppContextProvider.CreateFolders)
            {
                FileUtilJN.createFolder(datenPath);
            }

            return datenPath;
        }

        /// <summary>
        /// Gibt den Kundendatenpfad zurück.
        /// </summary>
        /// <returns>Dateipfad.</returns>
        public string getKundendatenFilePath()
        {
            // The customer file is named after the GUID inside a folder of the same name, e.g.
            // "<root>abc/abc.xml". leseKundenEin relies on this layout to find the file.
            return getKundendatenPath() + getKundenGuid() + ".xml";
        }

        #region Dateipfad Szenarienverwaltung

        /// <summary>
        /// Gibt den Kundendatenpfad zurück.
        /// </summary>
        /// <returns>Dateipfad.</returns>
        public string getSzenarienVerwaltungPath(string identifier)
        {
            // getKundendatenPath already ends with a separator, so this adds a second one; the
            // resulting path relies on the file system collapsing doubled separators.
            string dataPath = getKundendatenPath() + FileUtilJN.SEPARATOR + identifier + FileUtilJN.SEPARATOR;

            if (AppContextProvider.CreateFolders)
            {
                FileUtilJN.createFolder(dataPath);
            }

            return dataPath;
        }

        /// <summary>
        /// Gibt den Kundendatenpfad zurück.
        /// </summary>
        /// <returns>Dateipfad.</returns>
        public string getSzenarienVerwaltungFilePath(string identifier)
        {
            // The scenario-list file sits inside the module folder and carries the customer GUID
            // with the suffix "_sl".
            return getSzenarienVerwaltungPath(identifier) + FileUtilJN.SEPARATOR
                + getKundenGuid() + "_sl.xml";
        }

        #endregion Dateipfad Szenarienverwaltung


        #region Dateipfad Szenario

        /// <summary>
        /// Gibt den Kundendatenpfad zurück.
        /// </summary>
        /// <returns>Dateipfad.</returns>
        public string getSzenarioPath(string szenarioGUID, string identifier)
        {
            // Each scenario gets its own folder under the module folder, named after its scenario
            // GUID, so deleting that folder removes the scenario completely.
            string dataPath = getSzenarienVerwaltungPath(identifier) + FileUtilJN.SEPARATOR + szenarioGUID + FileUtilJN.SEPARATOR;

            if (AppContextProvider.CreateFolders)
            {
                FileUtilJN.createFolder(dataPath);
            }

            return dataPath;
        }

        /// <summary>
        /// Gibt den Kundendatenpfad zurück.
        /// </summary>
        /// <returns>Dateipfad.</returns>
        public string getSzenarioFilePath(string szenarioGUID, string identifier)
        {
            // The scenario file is named after the scenario GUID with the suffix "_s", not after
            // the customer.
            return getSzenarioPath(szenarioGUID, identifier) + FileUtilJN.SEPARATOR + szenarioGUID + "_s.xml";
        }

        #endregion Dateipfad Szenario
        #endregion Dateipfad zu den Kundedaten

        /// <summary>
        /// Setzt <see cref="KundenInformationen.aktuellesProgramm"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setAktuellesProgramm(ProgrammModul value)
        {
            this.aktuellesProgramm = value;
        }

        /// <summary>
        /// Gibt <see cref="aktuellesProgramm"/> zurück.
        /// </summary>
        /// <returns><see cref="aktuellesProgramm"/></returns>
        public ProgrammModul getAktuellesProgramm()
        {
            return this.aktuellesProgramm;
        }

        /// <summary>
        /// Setzt <see cref="isUnternehmen"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setIsUnternehmen(bool value)
        {
            this.isUnternehmen = value;
        }

        /// <summary>
        /// Gibt <see cref="isUnternehmen"/> zurück.
        /// </summary>
        /// <returns><see cref="isUnternehmen"/></returns>
        public bool getIsUnternehmen()
        {
            return this.isUnternehmen;
        }

        #endregion POJOmethods

        #region Interface Methoden

        /// <summary>
        /// <inheritdoc cref="IComparableJN{T}"/>
        /// </summary>
        public int CompareTo(KundenInformationen info)
        {
            // Sorts by surname only. Throws if this surname is null or info is null; customers
            // with equal surnames compare as 0.
            return getName().CompareTo(info.getName());
        }

        #endregion Interface Methoden
        #endregion public methods

        #region properties

        #region Getter/Setter
        public string Name
        {
            get { return name; }
            set { this.name = value; }
        }

        public string Vorname
        {
            get { return vorname; }
            set { this.vorname = value; }
        }

        public string KundenGuid
        {
            get { return kundenGuid; }
            set { this.kundenGuid = value; }
        }

        public DateTimeJN Geburtsdatum
        {
            get { return geburtsdatum; }
            set { this.geburtsdatum = value; }
        }

        public ListJN<KundenProgramme> KPListe
        {
            // The cast fails if setKPListe was given an IListJN that is not a ListJN.
            get { return (ListJN<KundenProgramme>)kundenProgrammListe; }
            set { this.kundenProgrammListe = value; }
        }

        public bool IsUnternehmen
        {
            get { return isUnternehmen; }
            set { this.isUnternehmen = value; }
        } 
        #endregion Getter/Setter

        #endregion properties
    }
}
