using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using System;
using System.Xml.Serialization;
using Tool_Core.VALNENO.Model.Interfaces;
using Tool_Core.VALNENO.Model.Types;
using Common_Core.Model.SzenarioDaten.Serializer;

namespace Tool_Core.VALNENO.Model.Szenariodaten
{
    /// <summary>
    /// This is a named group of employees with shared defaults, a pension calculation type, the
    /// last import date and an optional quick campaign. It is serialized through its public
    /// properties.
    /// </summary>
    public class Mitarbeitergruppe : IMitarbeiterGruppe
    {
        private IListJN<Mitarbeiter> mitarbeiter;
        private string guid = string.Empty;
        private string bezeichnung = string.Empty;
        /// <summary>
        /// This starts as a default-constructed DateTimeJN, not null, until an import sets the
        /// date.
        /// </summary>
        private DateTimeJN lastImported = new DateTimeJN();
        /// <summary>
        /// Median-based pension calculation is the default until setRententyp is called.
        /// </summary>
        private Rententyp rententyp = Rententyp.VORSCHLAG_MEDIAN;
        /// <summary>
        /// The FelderMarkieren property has only a getter. XmlSerializer does not write read-only
        /// properties, so this flag is not kept through that property and returns to true after
        /// loading.
        /// </summary>
        private bool felderMarkieren = true;
        /// <summary>
        /// The defaults object always exists for a new group. It becomes null only if null is set
        /// explicitly.
        /// </summary>
        private Mitarbeitervorgaben mitarbeitervorgaben = new Mitarbeitervorgaben();
        /// <summary>
        /// There is no quick campaign by default, so getSchnellkampagne returns null until one is
        /// chosen.
        /// </summary>
        private Kampagnenauswahl schnellkampagne;

        public Mitarbeitergruppe()
        {
            // The list starts empty rather than null, so a new group can be enumerated and filled
            // at once.
            this.mitarbeiter = new ListJN<Mitarbeiter>();
            // Each new group gets a fresh GUID. On deserialization the Guid property overwrites it
            // with the stored value.
            this.guid = GuidUtilJN.getNewGuid();
        }

        /// <summary>
        /// Setzt alle Mitarbeiter einer Mitarbeitergruppe
        /// </summary>
        /// <param name="value"></param>
        public virtual void setMitarbeiter(IListJN<Mitarbeiter> value)
        {
            // The list is stored by reference, not copied, so later changes by the caller show up
            // in the group. Null is accepted, and getMitarbeiter then returns null.
            this.mitarbeiter = value;
        }

        /// <summary>
        /// Gibt alle Mitarbeiter einer Mitarbeitergruppe
        /// </summary>
        /// <returns></returns>
        public virtual IListJN<Mitarbeiter> getMitarbeiter()
        {
            // The Mitarbeiter property casts this result to the concrete ListJN. If setMitarbeiter
            // stores another IListJN implementation, that property throws InvalidCastException,
            // although this method still works.
            return mitarbeiter;
        }

        /// <summary>
        /// Setzt den Namen der Mitarbeitergruppe
        /// </summary>
        /// <param name="value"></param>
        public void setBezeichnung(string value)
        {
            this.bezeichnung = value;
        }

        /// <summary>
        /// Gibt den Namen der Mitarbeitergruppe zurück
        /// </summary>
        /// <returns></returns>
        public string getBezeichnung()
        {
            return bezeichnung;
        }

        /// <summary>
        /// Setzt das letzte Importdatum der Mitarbeitergruppe
        /// </summary>
        /// <param name="value"></param>
        public void setLastImported(DateTimeJN value)
        {
            this.lastImported = value;
        }

        /// <summary>
        /// Gibt das letzte Importdatum zurück
        /// </summary>
        /// <returns></returns>
        public DateTimeJN getLastImported()
        {
            return lastImported;
        }

        /// <summary>
        /// Setzt den Typen der Rentenberechnung
        /// </summary>
        /// <param name="value"></param>
        public void setRententyp(Rententyp value)
        {
            this.rententyp = value;
        }

        /// <summary>
        /// Gibt den Typen der Rentenberechnung zurück
        /// </summary>
        /// <returns></returns>
        public virtual Rententyp getRententyp()
        {
            // This is virtual, but the Rententyp property reads through this method, so an
            // override also changes what is serialized.
            return rententyp;
        }

        /// <summary>
        /// Setzt die Guid des Mitarbeitergruppe
        /// </summary>
        /// <param name="value"></param>
        public void setGuid(string value)
        {
            // This replaces the group identity, and no check for empty or duplicate values is made
            // here.
            this.guid = value;
        }

        /// <summary>
        /// Gibt den Guid der Mitarbeitergruppe zurück
        /// </summary>
        /// <returns></returns>
        public string getGuid()
        {
            return guid;
        }

        /// <summary>
        /// Setzt, ob Felder markiert werden
        /// </summary>
        /// <param name="value"></param>
        public void setFelderMarkieren(bool value)
        {
            // Changing this flag affects only the running instance. It cannot be restored through
            // the read-only FelderMarkieren property.
            this.felderMarkieren = value;
        }

        /// <summary>
        /// Felder auch im BMSS markieren?
        /// </summary>
        /// <returns></returns>
        public bool isFelderMarkieren()
        {
            return felderMarkieren;
        }

        /// <summary>
        /// Die MitarbeiterVorgaben
        /// </summary>
        /// <param name="value"></param>
        public void setMitarbeitervorgaben(Mitarbeitervorgaben value)
        {
            // The Mitarbeitervorgaben property is serialized through DerivedClassSerializer. That
            // allows a derived Mitarbeitervorgaben type to be written and read back as its actual
            // type.
            this.mitarbeitervorgaben = value;
        }

        /// <summary>
        /// Die MitarbeiterVorgaben
        /// </summary>
        /// <returns></returns>
        public Mitarbeitervorgaben getMitarbeitervorgaben()
        {
            return mitarbeitervorgaben;
        }

        /// <summary>
        /// Die Schnellkampagne
        /// </summary>
        /// <param name="value"></param>
        public void setSchnellkampagne(Kampagnenauswahl value)
        {
            schnellkampagne = value;
        }

        /// <summary>
        /// Die Schnellkampagne
        /// </summary>
        /// <returns></returns>
        public Kampagnenauswahl getSchnellkampagne()
        {
            return schnellkampagne;
        }

        /// <summary>
        /// Alle Mitarbeiter einer Mitarbeitergruppe
        /// </summary>
        public ListJN<Mitarbeiter> Mitarbeiter { get { return (ListJN<Mitarbeiter>)this.getMitarbeiter(); } set { this.setMitarbeiter(value); } }

        /// <summary>
        /// Der Name der Mitarbeitergruppe
        /// </summary>
        public string Bezeichnung { get { return this.getBezeichnung(); } set { this.setBezeichnung(value); } }

        /// <summary>
        /// Das letzte Importdatum
        /// </summary>
        public DateTimeJN LastImported { get { return this.getLastImported(); } set { this.setLastImported(value); } }

        /// <summary>
        /// Die Guid der Mitarbeitergruppe
        /// </summary>
        public string Guid { get { return guid; } set { guid = value; } }

        /// <summary>
        /// Der Typ der Rentenberechnung
        /// </summary>
        public Rententyp Rententyp { get { return this.getRententyp(); } set { this.setRententyp(value); } }

        /// <summary>
        /// Felder markieren?
        /// </summary>
        public bool FelderMarkieren { get { return isFelderMarkieren(); } }

        /// <summary>
        /// Die MitarbeiterVorgaben
        /// </summary>
        [XmlElement(Type = typeof(DerivedClassSerializer<Mitarbeitervorgaben>))]
        public Mitarbeitervorgaben Mitarbeitervorgaben { get { return this.getMitarbeitervorgaben(); } set { this.setMitarbeitervorgaben(value); } }

        /// <summary>
        /// Die Schnellkampagne
        /// </summary>
        public Kampagnenauswahl Schnellkampagne { get { return this.getSchnellkampagne(); } set { this.setSchnellkampagne(value); } }
    }
}
