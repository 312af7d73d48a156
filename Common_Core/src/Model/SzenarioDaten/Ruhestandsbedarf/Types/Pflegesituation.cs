/*
 * Holds the figures of one care situation as thirteen decimal amounts. Each amount is reached only
 * through a get/set method pair that stores and returns it unchanged. No method computes anything:
 * the totals, income sums and gap fields hold whatever a caller last set. Setting a part amount
 * therefore leaves the related total as it was, so callers must keep parts and totals in step. Any
 * field that was never set reads as 0.
 */
using System;
using Common_Base_Calc;
using Common_Base_Calc.Types.Personendaten.Interfaces;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types
{
	/// <summary>
	/// Runtime serialization works on the private fields below, so their names and types are part
	/// of the stored form.
	/// </summary>
	[System.Serializable]
    public class Pflegesituation : IPflegesituation
    {
        /// <summary>
        /// The setters take any decimal, including zero and negative amounts, without checking a
        /// range.
        /// </summary>
        private decimal pflegekosten;

        private decimal kostenVerpflegungUnterkunft;

        private decimal investitionskosten;

        /// <summary>
        /// Stored as given and not summed from pflegekosten, kostenVerpflegungUnterkunft and
        /// investitionskosten, so it must be set again after those change.
        /// </summary>
        private decimal gesamtkostenPflege;

        private decimal leistungenGesetzlichePflegeversicherung;

        /// <summary>
        /// Only private insurance benefits, total income and the gap come in Bestand/Umsetzung
        /// pairs; statutory benefits and sonstigeEinnahmen have one value for both variants.
        /// </summary>
        private decimal leistungenPrivatePflegeversicherungBestand;

        private decimal leistungenPrivatePflegeversicherungUmsetzung;

        private decimal sonstigeEinnahmen;

        /// <summary>
        /// Not derived from the benefit fields or sonstigeEinnahmen; a caller fills it, and
        /// changing a benefit later does not update it.
        /// </summary>
        private decimal einnahmenGesamtBestand;

        private decimal einnahmenGesamtUmsetzung;

        /// <summary>
        /// No code here subtracts income from cost, so this holds whatever was stored, and it may
        /// be negative.
        /// </summary>
        private decimal pflegelueckeBestand;

        private decimal pflegelueckeUmsetzung;

		/// <summary>
		/// Set independently of the two gap fields above; no method relates it to them or to any
		/// duration.
		/// </summary>
		private decimal pflegelueckeUeberPflegedauer;

		public decimal getPflegekosten()
		{
			return pflegekosten;
		}

        public void setPflegekosten(decimal pflegekosten)
        {
            this.pflegekosten = pflegekosten;
        }

		public decimal getKostenVerpflegungUnterkunft()
		{
			return kostenVerpflegungUnterkunft;
		}

        public void setKostenVerpflegungUnterkunft(decimal kostenVerpflegungUnterkunft)
        {
            this.kostenVerpflegungUnterkunft = kostenVerpflegungUnterkunft;
        }

		public decimal getInvestitionskosten()
		{
			return investitionskosten;
		}

        public void setInvestitionskosten(decimal investitionskosten)
        {
            this.investitionskosten = investitionskosten;
        }

		public decimal getGesamtkostenPflege()
		{
			return gesamtkostenPflege;
		}

        public void setGesamtkostenPflege(decimal gesamtkostenPflege)
        {
            this.gesamtkostenPflege = gesamtkostenPflege;
        }

		public decimal getLeistungenGesetzlichePflegeversicherung()
		{
			return leistungenGesetzlichePflegeversicherung;
		}

        public void setLeistungenGesetzlichePflegeversicherung(decimal leistungenGesetzlichePflegeversicherung)
        {
            this.leistungenGesetzlichePflegeversicherung = leistungenGesetzlichePflegeversicherung;
        }

		public decimal getLeistungenPrivatePflegeversicherungBestand()
		{
			return leistungenPrivatePflegeversicherungBestand;
		}

        public void setLeistungenPrivatePflegeversicherungBestand(decimal leistungenPrivatePflegeversicherungBestand)
        {
            this.leistungenPrivatePflegeversicherungBestand = leistungenPrivatePflegeversicherungBestand;
        }

		public decimal getLeistungenPrivatePflegeversicherungUmsetzung()
		{
			return leistungenPrivatePflegeversicherungUmsetzung;
		}

        public void setLeistungenPrivatePflegeversicherungUmsetzung(decimal leistungenPrivatePflegeversicherungUmsetzung)
        {
            this.leistungenPrivatePflegeversicherungUmsetzung = leistungenPrivatePflegeversicherungUmsetzung;
        }

		public decimal getSonstigeEinnahmen()
		{
			return sonstigeEinnahmen;
		}

        public void setSonstigeEinnahmen(decimal sonstigeEinnahmen)
        {
            this.sonstigeEinnahmen = sonstigeEinnahmen;
        }

		public decimal getEinnahmenGesamtBestand()
		{
			return einnahmenGesamtBestand;
		}

        public void setEinnahmenGesamtBestand(decimal einnahmenGesamtBestand)
        {
            this.einnahmenGesamtBestand = einnahmenGesamtBestand;
        }

		public decimal getEinnahmenGesamtUmsetzung()
		{
			return einnahmenGesamtUmsetzung;
		}

        public void setEinnahmenGesamtUmsetzung(decimal einnahmenGesamtUmsetzung)
        {
            this.einnahmenGesamtUmsetzung = einnahmenGesamtUmsetzung;
        }

		public decimal getPflegelueckeBestand()
		{
			return pflegelueckeBestand;
		}

        public void setPflegelueckeBestand(decimal pflegelueckeBestand)
        {
            this.pflegelueckeBestand = pflegelueckeBestand;
        }

		public decimal getPflegelueckeUmsetzung()
		{
			return pflegelueckeUmsetzung;
		}

        public void setPflegelueckeUmsetzung(decimal pflegelueckeUmsetzung)
        {
            this.pflegelueckeUmsetzung = pflegelueckeUmsetzung;
        }

		public decimal getPflegelueckeUeberPflegedauer()
		{
			return pflegelueckeUeberPflegedauer;
		}

        public void setPflegelueckeUeberPflegedauer(decimal pflegelueckeUeberPflegedauer)
        {
            this.pflegelueckeUeberPflegedauer = pflegelueckeUeberPflegedauer;
        }
    }
}
