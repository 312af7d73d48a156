/*
 * One row of the tariff table: a contribution for an inclusive age range, a tariff type and a
 * financing. XmlSerializer reads each value from an XML attribute through the attributed
 * properties. Those properties share their fields with the get and set methods, so both views
 * always agree. The empty constructor serves the serializer and the fallback returned by
 * BKVSzenario.getTarif, whose contribution then stays 0.
 */
using System.Xml;
using System.Xml.Serialization;
using Tool_Core.BKV.Model.Types;

namespace Tool_Core.BKV.Model.Szenariodaten
{
    public class Tarif
    {
        /// <summary>
        /// getTarif treats this lower bound and alterBis as inclusive, so a range of 30 to 39
        /// matches ages 30 and 39.
        /// </summary>
        private int alterVon;

        private int alterBis;

        private Tariftyp tarifart;

        private decimal beitrag;

        private Finanzierung finanzierung;

        public Tarif()
        {
        }

        public void setAlterVon(int value)
        {
            this.alterVon = value;
        }

        public int getAlterVon()
        {
            return alterVon;
        }

        public void setAlterBis(int value)
        {
            this.alterBis = value;
        }

        public int getAlterBis()
        {
            return alterBis;
        }

        public void setTarifart(Tariftyp value)
        {
            this.tarifart = value;
        }

        public Tariftyp getTarifart()
        {
            return tarifart;
        }

        public void setBeitrag(decimal value)
        {
            this.beitrag = value;
        }

        public decimal getBeitrag()
        {
            return beitrag;
        }

        public void setFinanzierung(Finanzierung value)
        {
            this.finanzierung = value;
        }

        public Finanzierung getFinanzierung()
        {
            return finanzierung;
        }

        [XmlAttribute()]
        public int AlterVon
        {
            get { return alterVon; }
            set { alterVon = value; }
        }

        [XmlAttribute()]
        public int AlterBis
        {
            get { return alterBis; }
            set { alterBis = value; }
        }

        [XmlAttribute()]
        public Tariftyp Tarifart
        {
            get { return tarifart; }
            set { tarifart = value; }
        }

        [XmlAttribute()]
        public decimal Beitrag
        {
            get { return this.beitrag; }
            set { this.beitrag = value; }
        }

        [XmlAttribute()]
        public Finanzierung Finanzierung
        {
            get { return this.finanzierung; }
            set { this.finanzierung = value; }
        }
    }
}
