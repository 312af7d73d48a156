/*
 * One net entry made of a label, an amount and a flag that marks it as ABZUG or BEZUG; Lohndaten
 * sums amounts into separate totals according to that flag. Each value is reachable through
 * get/set methods and through a property over the same field.
 */
namespace Common_Base_Calc.Types.Personendaten.Lohndaten
{
    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Personendaten.Interfaces;
    using System;

    public class NettoAbBezug : INettoAbBezug
    {
        /// <summary>
        /// Initialised to an empty string, yet both setters accept null.
        /// </summary>
        private string bezeichnung = string.Empty;
        private decimal  betrag;
        /// <summary>
        /// The amount is stored as given and never signed by this flag, so a deduction should not
        /// also be entered as a negative amount when callers add or subtract the totals.
        /// </summary>
        private NettoBeAbzugMerkmal nettoBeAbzugMerkmal;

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

        public void setNettoBeAbzugMerkmal(NettoBeAbzugMerkmal value)
        {
            this.nettoBeAbzugMerkmal = value;
        }

        public NettoBeAbzugMerkmal getNettoBeAbzugMerkmal()
        {
            return this.nettoBeAbzugMerkmal;
        }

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

        /// <summary>
        /// This property shares its field with the get/set pair, so a write through either form is
        /// seen by the Lohndaten sums.
        /// </summary>
        public NettoBeAbzugMerkmal NettoBeAbzugMerkmal
        {
            get { return nettoBeAbzugMerkmal; }
            set { nettoBeAbzugMerkmal = value; }
        }
    }
}
