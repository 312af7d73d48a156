/*
 * Serializable holder for default values: several boolean flags, default person data for the VI
 * and PA customers, an intermediary status and two free-text strings. Each value has Java-style
 * get/is/set methods and a .NET property over the same field, so a value written through one is
 * read back through the other. The XmlElement attribute shows the object is written with
 * XmlSerializer. XmlSerializer works through the public read/write properties, not the methods, so
 * a value only reaches the XML if it has such a property.
 */
using System;

using Common_Base.Config.Entities.Types;
using Common_Base_Calc.Types.Enums;
using System.Xml.Serialization;

namespace Common_Base.Config.Entities.Types
{
    [global::System.Serializable]
    public class DefaultSettings
    {
        /// <summary>
        /// The only flag that defaults to false. The others, kirchensteuerIstSonderausgabe, the
        /// Rente flag and defaultGeburtsdatum, default to true.
        /// </summary>
        private bool grenzsteuersatzImAlterBerechnet = false;
        private bool kirchensteuerIstSonderausgabe = true;

        /// <summary>
        /// The object-valued fields start as new instances, so their getters return non-null
        /// objects on a fresh instance. The setters accept any value, including null, without
        /// checking.
        /// </summary>
        private DefaultPersonendaten defaultsKundeVI = new DefaultPersonendaten();
        private DefaultPersonendaten defaultsKundePA = new DefaultPersonendaten();
        private Vermittlerstatus beraterdatenVermittlerstatus = new Vermittlerstatus();
        private bool beruecksichtigungRenteBeiFreiwilligKrankenversichert = true;

        private bool defaultGeburtsdatum = true;

        /// <summary>
        /// Both strings start as String.Empty rather than null, so a fresh instance yields an empty
        /// string. The setters can still store null.
        /// </summary>
        private String ausschliesslichkeitsvertreterTaetigFuerGesellschaft = String.Empty;

        private String ausschliesslichkeitsvertreterTaetigAls = String.Empty;


        public void setGrenzsteuersatzImAlterBerechnet(bool value)
        {
            this.grenzsteuersatzImAlterBerechnet = value;
        }

        public bool isGrenzsteuersatzImAlterBerechnet()
        {
            return grenzsteuersatzImAlterBerechnet;
        }

        public void setDefaultsKundeVI(DefaultPersonendaten value)
        {
            this.defaultsKundeVI = value;
        }

        public DefaultPersonendaten getDefaultsKundeVI()
        {
            return defaultsKundeVI;
        }

        public void setDefaultsKundePA(DefaultPersonendaten value)
        {
            this.defaultsKundePA = value;
        }

        public DefaultPersonendaten getDefaultsKundePA()
        {
            return defaultsKundePA;
        }

        public void setBeraterdatenVermittlerstatus(Vermittlerstatus value)
        {
            this.beraterdatenVermittlerstatus = value;
        }

        public Vermittlerstatus getBeraterdatenVermittlerstatus()
        {
            return beraterdatenVermittlerstatus;
        }

        public void setKirchensteuerIstSonderausgabe(bool value)
        {
            this.kirchensteuerIstSonderausgabe = value;
        }

        public bool isKirchensteuerIstSonderausgabe()
        {
            return kirchensteuerIstSonderausgabe;
        }

        public void setBeruecksichtigungRenteBeiFreiwilligKrankenversichert(bool value)
        {
            this.beruecksichtigungRenteBeiFreiwilligKrankenversichert = value;
        }

        public bool isBeruecksichtigungRenteBeiFreiwilligKrankenversichert()
        {
            return beruecksichtigungRenteBeiFreiwilligKrankenversichert;
        }

        public void setDefaultGeburtsdatum(bool value)
        {
            this.defaultGeburtsdatum = value;
        }

        public bool isDefaultGeburtsdatum()
        {
            return defaultGeburtsdatum;
        }

        public void setAusschliesslichkeitsvertreterTaetigFuerGesellschaft(String value)
        {
            ausschliesslichkeitsvertreterTaetigFuerGesellschaft = value;
        }

        public String getAusschliesslichkeitsvertreterTaetigFuerGesellschaft()
        {
            return ausschliesslichkeitsvertreterTaetigFuerGesellschaft;
        }

        public void setAusschliesslichkeitsvertreterTaetigAls(String value)
        {
            ausschliesslichkeitsvertreterTaetigAls = value;
        }

        public String getAusschliesslichkeitsvertreterTaetigAls()
        {
            return ausschliesslichkeitsvertreterTaetigAls;
        }

        public bool GrenzsteuersatzImAlterBerechnet
        {
            get { return grenzsteuersatzImAlterBerechnet; }
            set { grenzsteuersatzImAlterBerechnet = value; }
        }

        public DefaultPersonendaten DefaultsKundeVI
        {
            get { return defaultsKundeVI; }
            set { defaultsKundeVI = value; }
        }

        public DefaultPersonendaten DefaultsKundePA
        {
            get { return defaultsKundePA; }
            set { defaultsKundePA = value; }
        }

        public Vermittlerstatus BeraterdatenVermittlerstatus
        {
            get { return beraterdatenVermittlerstatus; }
            set { beraterdatenVermittlerstatus = value; }
        }

        public bool KirchensteuerIstSonderausgabe
        {
            get { return kirchensteuerIstSonderausgabe; }
            set { kirchensteuerIstSonderausgabe = value; }
        }

        public bool BeruecksichtigungRenteBeiFreiwilligKrankenversichert
        {
            get { return beruecksichtigungRenteBeiFreiwilligKrankenversichert; }
            set { beruecksichtigungRenteBeiFreiwilligKrankenversichert = value; }
        }

        /// <summary>
        /// Stored in XML under the element name SetDefaultGeburtsdatum instead of the property
        /// name. Changing ElementName would stop existing XML with that element from mapping onto
        /// this property. Renaming the property alone keeps the XML format.
        /// </summary>
        [XmlElement(ElementName = "SetDefaultGeburtsdatum")]
        public bool DefaultGeburtsdatum
        {
            // Goes through the is/set methods rather than the field directly. The effect is the
            // same, because those methods only read and write defaultGeburtsdatum.
            get { return this.isDefaultGeburtsdatum(); }
            set { this.setDefaultGeburtsdatum(value); }
        }

        public String AusschliesslichkeitsvertreterTaetigFuerGesellschaft
        {
            get { return ausschliesslichkeitsvertreterTaetigFuerGesellschaft; }
            set { ausschliesslichkeitsvertreterTaetigFuerGesellschaft = value; }
        }

        public String AusschliesslichkeitsvertreterTaetigAls
        {
            get { return ausschliesslichkeitsvertreterTaetigAls; }
            set { ausschliesslichkeitsvertreterTaetigAls = value; }
        }
    }
}
