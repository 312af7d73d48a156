/*
 * Groups the running costs for housing and living with two one-off amounts. The constructor
 * creates both cost blocks and gives each the inflation rate from the new-customer presets as its
 * default cost increase, while setKunde only passes the customer on to the blocks. The yearly sums
 * add both blocks and multiply by 12; the one-off amounts form a separate total that reset leaves
 * unchanged.
 */
using System;
using Common_Core.Basisklassen;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types;
using Common_Core.UserConfig;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf
{
    [Serializable]
    public class BelastungenWohnen : AbstractBaseObject, ICloneable
    {
        private KostenblockWohnen kostenblockWohnen;
        private KostenblockLebenshaltung kostenblockLebenshaltung;

        /// <summary>
        /// One-off amounts start at zero and are kept apart from the running costs.
        /// </summary>
        private decimal einmaligeAusgabenWohnen = 0.0M;

        private decimal einmaligeAusgabenLeben = 0.0M;

        public BelastungenWohnen()
		{
            kostenblockWohnen = new KostenblockWohnen();
            kostenblockLebenshaltung = new KostenblockLebenshaltung();
            // The inflation default is read once at construction, so later configuration changes
            // do not reach an existing instance.
            kostenblockWohnen.setKostenSteigerungDefault(UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getInflation());
            kostenblockLebenshaltung.setKostenSteigerungDefault(UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getInflation());
        }

        /// <summary>
        /// Only the two blocks receive the customer here; a block replaced through a setter gets it
        /// only on a later call.
        /// </summary>
        public override void setKunde(Kunde kunde)
        {
            kostenblockWohnen.setKunde(kunde);
            kostenblockLebenshaltung.setKunde(kunde);
        }

        public KostenblockWohnen getKostenblockWohnen()
        {
            return kostenblockWohnen;
        }

        public void setKostenblockWohnen(KostenblockWohnen kostenblockWohnen)
        {
			this.kostenblockWohnen = kostenblockWohnen;
        }

        public KostenblockLebenshaltung getKostenblockLebenshaltung()
        {
            return kostenblockLebenshaltung;
        }

        public void setKostenblockLebenshaltung(KostenblockLebenshaltung kostenblockLebenshaltung)
        {
			this.kostenblockLebenshaltung = kostenblockLebenshaltung;
        }

        public decimal getSummeLaufendeAusgabenProJahrHeute()
        {
            // Example: housing 900 and living 600 give (900 + 600) × 12 = 18000.
            return (getKostenblockWohnen().getKostenHeute() + getKostenblockLebenshaltung().getKostenHeute()) * 12;
        }

        public decimal getSummeLaufendeAusgabenProJahrRuhestandsbeginn()
        {
            return (getKostenblockWohnen().getKostenRuhestandsbeginn() + getKostenblockLebenshaltung().getKostenRuhestandsbeginn()) * 12;
        }

		public decimal getEinmaligeAusgabenWohnen()
        {
			return einmaligeAusgabenWohnen;
        }

		public void setEinmaligeAusgabenWohnen(decimal einmaligeAusgabenWohnen)
        {
			this.einmaligeAusgabenWohnen = einmaligeAusgabenWohnen;
        }

		public decimal getEinmaligeAusgabenLeben()
        {
			return einmaligeAusgabenLeben;
        }

		public void setEinmaligeAusgabenLeben(decimal einmaligeAusgabenLeben)
        {
			this.einmaligeAusgabenLeben = einmaligeAusgabenLeben;
        }

		/// <summary>
		/// Adds only the two one-off amounts; the running costs are not included.
		/// </summary>
		public decimal getSummeEinmaligeAusgaben()
        {
			return getEinmaligeAusgabenWohnen() + getEinmaligeAusgabenLeben();
        }

        /// <summary>
        /// Delegates to shallowCopy; the typed clone below only casts this result.
        /// </summary>
        public Object Clone()
        {
            return this.shallowCopy();
        }

        protected override void cleanUp()
        {
            setDirty(false);
        }

        /// <summary>
        /// Clears the detail costs of both blocks but keeps the one-off amounts.
        /// </summary>
        public void reset()
        {
            kostenblockWohnen.resetDetailkosten();
            kostenblockLebenshaltung.resetDetailkosten();
        }

        public BelastungenWohnen clone()
        {
            return (BelastungenWohnen)Clone();
        }

        #region Properties

        /// <summary>
        /// These setters write the fields directly, with the same effect as the matching set
        /// methods.
        /// </summary>
        public KostenblockWohnen KostenblockWohnen
        {
            get { return kostenblockWohnen; }
            set { kostenblockWohnen = value; }
        }

        public KostenblockLebenshaltung KostenblockLebenshaltung
        {
            get { return kostenblockLebenshaltung; }
            set { kostenblockLebenshaltung = value; }
        }

        public decimal EinmaligeAusgabenWohnen
        {
            get { return einmaligeAusgabenWohnen; }
            set { einmaligeAusgabenWohnen = value; }
        }

        public decimal EinmaligeAusgabenLeben
        {
            get { return einmaligeAusgabenLeben; }
            set { einmaligeAusgabenLeben = value; }
        }

        #endregion
    }
}
