/*
 * One gross pay entry made of a label, an amount and three enum flags. Lohndaten sums getBetrag
 * over its entries, and each flag decides whether an entry counts towards the tax, SV or
 * LohnGesamt subtotal. Each value can be reached through Java-style get/set methods and through a
 * C# property, and both use the same field, so a write through one form is seen at once through
 * the other.
 */
namespace Common_Base_Calc.Types.Personendaten.Lohndaten
{
    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Personendaten.Interfaces;
    using System;

    public class BruttoBezug : IBruttoBezug
    {
        /// <summary>
        /// Starts as an empty string so a new entry has a non-null label, but neither setter stops
        /// null from being stored later.
        /// </summary>
        private string bezeichnung = string.Empty;
        private decimal  betrag;
        /// <summary>
        /// The three flags are independent, so a single entry can count in none, some or all of the
        /// filtered subtotals in Lohndaten; an unset flag keeps the enum's default value.
        /// </summary>
        private SteuerMerkmal steuerMerkmal;
        private SVMerkmal svMerkmal;
        private LohnGesamtMerkmal lohnGesamtMerkmal;

        public void setBezeichnung(String value)
        {
            this.bezeichnung = value;
        }

        public String getBezeichnung()
        {
            return this.bezeichnung;
        }

        public void setBetrag(decimal value)
        {
            this.betrag = value;
        }

        public decimal  getBetrag()
        {
            return this.betrag;
        }

        public void setSteuerMerkmal(SteuerMerkmal value)
        {
            this.steuerMerkmal = value;
        }

        public SteuerMerkmal getSteuerMerkmal()
        {
            return this.steuerMerkmal;
        }

        public void setSvMerkmal(SVMerkmal value)
        {
            this.svMerkmal = value;
        }

        public SVMerkmal getSvMerkmal()
        {
            return this.svMerkmal;
        }

        public void setLohnGesamtMerkmal(LohnGesamtMerkmal value)
        {
            this.lohnGesamtMerkmal = value;
        }

        public LohnGesamtMerkmal getLohnGesamtMerkmal()
        {
            return this.lohnGesamtMerkmal;
        }

        /// <summary>
        /// These properties duplicate the get/set methods over the same fields, and neither form
        /// adds validation.
        /// </summary>
        public String Bezeichnung
        {
            get { return bezeichnung; }
            set { bezeichnung = value; }
        }

        public decimal  Betrag
        {
            get { return betrag; }
            set { betrag = value; }
        }

        public SteuerMerkmal SteuerMerkmal
        {
            get { return steuerMerkmal; }
            set { steuerMerkmal = value; }
        }

        public SVMerkmal SVMerkmal
        {
            get { return svMerkmal; }
            set { svMerkmal = value; }
        }

        public LohnGesamtMerkmal LohnGesamtMerkmal
        {
            get { return lohnGesamtMerkmal; }
            set { lohnGesamtMerkmal = value; }
        }
    }
}
