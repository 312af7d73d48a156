/*
 * Holds four default values for a person record, each kept in one private field that starts with a
 * preset value. Every field can be reached two ways, through a get/set (or is/set) method pair and
 * through a property, and both read and write the same field, so a change made one way shows up
 * the other way. Setters store the given value as is, with no checks.
 */
using EvraRia.Util;


using Common_Base_Calc.Types.Enums;

namespace Common_Base.Config.Entities.Types
{
    public class DefaultPersonendaten
    {
        /// <summary>
        /// Field initializers run at construction, so each instance takes the DateTimeJN.today()
        /// value of the moment it is created, not of class load.
        /// </summary>
        private DateTimeJN geburtsdatum = DateTimeJN.today();
        private Berufsgruppe berufsgruppe = Berufsgruppe.keine;
        /// <summary>
        /// Starts true, while the enum fields start at their keine members.
        /// </summary>
        private bool kirchensteuerpflichtig = true;
        private Pflichtversorgung pflichtversorgung = Pflichtversorgung.keine;

        public void setGeburtsdatum(DateTimeJN value)
        {
            this.geburtsdatum = value;
        }

        public DateTimeJN getGeburtsdatum()
        {
            return geburtsdatum;
        }

        public void setBerufsgruppe(Berufsgruppe value)
        {
            this.berufsgruppe = value;
        }

        public Berufsgruppe getBerufsgruppe()
        {
            return berufsgruppe;
        }

        public void setKirchensteuerpflichtig(bool value)
        {
            this.kirchensteuerpflichtig = value;
        }

        public bool isKirchensteuerpflichtig()
        {
            return kirchensteuerpflichtig;
        }

        public void setPflichtversorgung(Pflichtversorgung value)
        {
            this.pflichtversorgung = value;
        }

        public Pflichtversorgung getPflichtversorgung()
        {
            return pflichtversorgung;
        }

        /// <summary>
        /// Same backing field as getGeburtsdatum and setGeburtsdatum, so callers may mix the two
        /// styles freely.
        /// </summary>
        public DateTimeJN Geburtsdatum
        {
            get { return geburtsdatum; }
            set { geburtsdatum = value; }
        }

        public Berufsgruppe Berufsgruppe
        {
            get { return berufsgruppe; }
            set { berufsgruppe = value; }
        }

        public bool Kirchensteuerpflichtig
        {
            get { return kirchensteuerpflichtig; }
            set { kirchensteuerpflichtig = value; }
        }

        public Pflichtversorgung Pflichtversorgung
        {
            get { return pflichtversorgung; }
            set { pflichtversorgung = value; }
        }
    }
}
