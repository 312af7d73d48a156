using System;
using Common_Base.Application;
using EvraRia.Collection;
using EvraRia.Util;

namespace Common_Core.Model.Kundendaten
{
    /// <summary>
    /// Liste von <see cref="SzenarioInformationen" /> die die Szenarien verwaltet.
    /// </summary>
    [Serializable]
    public class SzenarienVerwaltung
    {

        #region attributes

        /// <summary>
        /// <see cref="SzenarioInformationen" />-Liste mit den individuellen Szenarieninformationen.
        /// </summary>
        private ListJN<SzenarioInformationen> szenarienListe;
        #endregion attributes
        #region construction
        /// <summary>
        /// Konstruktor.
        /// </summary>
        public SzenarienVerwaltung()
        {
            // Starts empty, so add, replace and delete work without a null check.
            szenarienListe = new ListJN<SzenarioInformationen>();
        }
        #endregion construction



        #region public methods
        /// <summary>
        /// Setzt <see cref="szenarienListe"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setSListe(ListJN<SzenarioInformationen> value)
        {
            this.szenarienListe = value;
        }

        /// <summary>
        /// Gibt <see cref="szenarienListe"/> zurück.
        /// </summary>
        /// <returns><see cref="szenarienListe"/></returns>
        public ListJN<SzenarioInformationen> getSListe()
        {
            return this.szenarienListe;
        }

        /// <summary>
        /// Fügt ein neues <see cref="SzenarioInformationen" />-Element der Liste hinzu.
        /// </summary>
        /// <param name="info">Information.</param>
        public void addSzenarioInformation(SzenarioInformationen info)
        {
            szenarienListe.add(info);
        }

        /// <summary>
        /// Ersetzt das <see cref="SzenarioInformationen" />-Element der Liste.
        /// </summary>
        /// <param name="info">Information.</param>
        public void replaceSzenarioInformation(SzenarioInformationen info)
        {
            for (int i = 0; i < szenarienListe.size(); i++)
            {
                // Matches on GUID; throws if a listed entry has a null GUID.
                if (szenarienListe.get(i).getSzenarioGUID().Equals(info.getSzenarioGUID()))
                {
                    // Only the name is copied; the stored entry keeps its own type reference.
                    szenarienListe.get(i).setBezeichnung(info.getBezeichnung());
                    // Stops after the first match. If no entry matches, the list is left unchanged
                    // and nothing is added.
                    return;
                }
            }
        }

        /// <summary>
        /// Entfert das <see cref="SzenarioInformationen" />-Element der Liste.
        /// </summary>
        /// <param name="info">Information.</param>
        public void deleteSzenarioInformation(SzenarioInformationen info)
        {
            for (int i = 0; i < szenarienListe.size(); i++)
            {
                if (szenarienListe.get(i).getSzenarioGUID().Equals(info.getSzenarioGUID()))
                {
                    // Only the first entry with the GUID is removed, and nothing happens if none
                    // matches.
                    szenarienListe.remove(i);
                    return;
                }
            }
        } 
        #endregion public methods

        #region properties
        /// <summary>
        /// Szenarioliste.
        /// </summary>
        public ListJN<SzenarioInformationen> SListe
        {
            get { return szenarienListe; }
            set { this.szenarienListe = value; }
        } 
        #endregion properties
    }
}
