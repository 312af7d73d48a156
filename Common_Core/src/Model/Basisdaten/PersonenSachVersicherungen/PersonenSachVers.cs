/*
 * Groups two lists of Versicherung entries, held in personenVersicherungen and sachVersicherungen.
 * The constructor creates both lists empty, so neither starts as null. The get/set methods work
 * with the IListJN interface, while the properties expose the same fields typed as the concrete
 * ListJN.
 */
using System;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Common_Core.Model.Basisdaten.PersonenSachVersicherungen {
    [Serializable]
    public class PersonenSachVers {
        private IListJN<Versicherung> personenVersicherungen;
        private IListJN<Versicherung> sachVersicherungen;
        
        public PersonenSachVers() {
            personenVersicherungen = new ListJN<Versicherung>();
            sachVersicherungen = new ListJN<Versicherung>();
        }

        public void setPersonenVersicherungen(IListJN<Versicherung> value) {
            personenVersicherungen = value;
        }

        /// <summary>
        /// Returns the stored list itself, so entries a caller adds or removes change this object.
        /// </summary>
        public IListJN<Versicherung> getPersonenVersicherungen() {
          
            return personenVersicherungen;
        }

        public void setSachVersicherungen(IListJN<Versicherung> value) {
            sachVersicherungen = value;
        }

        public IListJN<Versicherung> getSachVersicherungen() {
          
            return sachVersicherungen;
        }

    //Konvertierungsmethoden
    public ListJN<Versicherung> PersonenVersicherungen {
        get {
            // Casts the stored list, so it throws InvalidCastException if
            // setPersonenVersicherungen stored an IListJN that is not a ListJN. The same holds for
            // SachVersicherungen below.
            return (ListJN< Versicherung>)personenVersicherungen;
        }
        set {
            personenVersicherungen = value;
        }
    }

    public ListJN<Versicherung> SachVersicherungen {
        get {
            return (ListJN<Versicherung>)sachVersicherungen;
        }
        set {
            sachVersicherungen = value;
        }
    }
}
}
