using System;
using Common_Base.Application;
using EvraRia.Util;

namespace Common_Core.Model.Kundendaten
{
    /// <summary>
    /// Klasse welche jedem Szenario zugeordnet ist und dessen individuellen Informationen verwaltet
    /// </summary>
    [Serializable]
    public class SzenarioInformationen
    {

        #region attributes

        /// <summary>
        /// Name des Szenarios.
        /// </summary>
        private string bezeichnung;

        /// <summary>
        /// Eindeutige Guid der Information. Die Szenariodaten werden unter diese GUID gespeichert.
        /// </summary>
        private string szenarioGUID;

        /// <summary>
        /// Objektreferenz zur Ermittlung des korrekten Szenarios
        /// </summary>
        private ClassReference szenarioRef;

        #endregion attributes

        #region construction
        /// <summary>
        /// Konstruktor.
        /// </summary>
        public SzenarioInformationen() {}

        /// <summary>
        /// Konstruktor.
        /// </summary>
        /// <param name="bezeichnung">Bezeichnung des Szenarios.</param>
        /// <param name="szenarioRef">Szenariotyp.</param>
        public SzenarioInformationen(string bezeichnung, ClassReference szenarioRef)
        {
            // Each scenario created this way gets a fresh GUID, which later names its folder and
            // file. The parameterless constructor leaves the GUID null for deserialization or
            // setters to fill.
            this.szenarioGUID = GuidUtilJN.getNewGuid();
            this.bezeichnung = bezeichnung;
            this.szenarioRef = szenarioRef;
        }
        #endregion construction



        #region public methods
        /// <summary>
        /// Setzt <see cref="bezeichnung"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setBezeichnung(string value)
        {
            this.bezeichnung = value;
        }

        /// <summary>
        /// Gibt <see cref="bezeichnung"/> zurück.
        /// </summary>
        /// <returns><see cref="bezeichnung"/></returns>
        public string getBezeichnung()
        {
            return this.bezeichnung;
        }

        /// <summary>
        /// Setzt <see cref="szenarioGUID"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setSzenarioGUID(string value)
        {
            this.szenarioGUID = value;
        }

        /// <summary>
        /// Gibt <see cref="szenarioGUID"/> zurück.
        /// </summary>
        /// <returns><see cref="szenarioGUID"/></returns>
        public string getSzenarioGUID()
        {
            return this.szenarioGUID;
        }

        /// <summary>
        /// Gibt <see cref="szenarioRef"/> zurück.
        /// </summary>
        /// <returns><see cref="szenarioRef"/></returns>
        public ClassReference getSzenarioRef()
        {
            return this.szenarioRef;
        }

        /// <summary>
        /// Setzt <see cref="szenarioRef"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setSzenarioRef(ClassReference value)
        {
            this.szenarioRef = value;
        }
        #endregion public methods

        #region properties

        #region Getter/Setter
        /// <summary>
        /// Bezeichnung.
        /// </summary>
        public string Bezeichnung
        {
            get { return bezeichnung; }
            set { this.bezeichnung = value; }
        }

        /// <summary>
        /// Guid des Szenarios.
        /// </summary>
        public string SzenarioGUID
        {
            get { return szenarioGUID; }
            set { this.szenarioGUID = value; }
        }

        /// <summary>
        /// Szenario-Typ.
        /// </summary>
        public ClassReference SzenarioRef
        {
            get { return szenarioRef; }
            set { this.szenarioRef = value; }
        } 
        #endregion Getter/Setter

        #endregion properties
    }
}
