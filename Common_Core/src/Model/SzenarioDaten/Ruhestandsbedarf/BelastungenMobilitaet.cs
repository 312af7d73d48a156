/*
 * Groups the running costs for mobility and for leisure with two one-off amounts. The constructor
 * creates both cost blocks and gives each the inflation rate from the new-customer presets as its
 * default cost increase, while setKunde only passes the customer on to the blocks. The yearly sums
 * add both blocks and multiply by 12; the one-off amounts are summed separately and untouched by
 * reset.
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
    public class BelastungenMobilitaet : AbstractBaseObject, ICloneable
    {
        private KostenblockMobilitaet kostenblockMobilitaet;
        private KostenblockFreizeit kostenblockFreizeit;

        /// <summary>
        /// One-off amounts start at zero and are kept apart from the running costs.
        /// </summary>
        private decimal einmaligeAusgabenMobilitaet = 0.0M;

        private decimal einmaligeAusgabenFreizeit = 0.0M;

        public BelastungenMobilitaet()
		{
            kostenblockMobilitaet = new KostenblockMobilitaet();
            kostenblockFreizeit = new KostenblockFreizeit();
            // The inflation default is read once at construction, so later configuration changes
            // do not reach an existing instance.
            kostenblockMobilitaet.setKostenSteigerungDefault(UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getInflation());
            kostenblockFreizeit.setKostenSteigerungDefault(UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getInflation());
        }

        /// <summary>
        /// Only the two blocks receive the customer here; a block assigned later through a setter
        /// needs another call to get it.
        /// </summary>
        public override void setKunde(Kunde kunde)
        {
            kostenblockMobilitaet.setKunde(kunde);
            kostenblockFreizeit.setKunde(kunde);
        }

        public KostenblockMobilitaet getKostenblockMobilitaet()
        {
            return kostenblockMobilitaet;
        }

        public void setKostenblockMobilitaet(KostenblockMobilitaet kostenblockMobilitaet)
        {
			this.kostenblockMobilitaet = kostenblockMobilitaet;
        }

        public KostenblockFreizeit getKostenblockFreizeit()
        {
            return kostenblockFreizeit;
        }

        public void setKostenblockFreizeit(KostenblockFreizeit kostenblockFreizeit)
        {
			this.kostenblockFreizeit = kostenblockFreizeit;
        }

        /// <summary>
        /// Example: mobility 150 and leisure 50 give (150 + 50) × 12 = 2400.
        /// </summary>
        public decimal getSummeLaufendeAusgabenProJahrHeute()
        {
            return (getKostenblockMobilitaet().getKostenHeute() + getKostenblockFreizeit().getKostenHeute()) * 12;
        }

        public decimal getSummeLaufendeAusgabenProJahrRuhestandsbeginn()
        {
            return (getKostenblockMobilitaet().getKostenRuhestandsbeginn() + getKostenblockFreizeit().getKostenRuhestandsbeginn()) * 12;
        }

		public decimal getEinmaligeAusgabenMobilitaet()
        {
			return einmaligeAusgabenMobilitaet;
        }

		public void setEinmaligeAusgabenMobilitaet(decimal einmaligeAusgabenMobilitaet)
        {
			this.einmaligeAusgabenMobilitaet = einmaligeAusgabenMobilitaet;
        }

		public decimal getEinmaligeAusgabenFreizeit()
        {
			return einmaligeAusgabenFreizeit;
        }

		public void setEinmaligeAusgabenFreizeit(decimal einmaligeAusgabenFreizeit)
        {
			this.einmaligeAusgabenFreizeit = einmaligeAusgabenFreizeit;
        }

		/// <summary>
		/// Adds only the two one-off amounts; the running costs are not included.
		/// </summary>
		public decimal getSummeEinmaligeAusgaben()
        {
			return getEinmaligeAusgabenMobilitaet() + getEinmaligeAusgabenFreizeit();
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
        /// Clears the detail costs of both blocks but leaves the one-off amounts as they are.
        /// </summary>
        public void reset()
        {
            kostenblockMobilitaet.resetDetailkosten();
            kostenblockFreizeit.resetDetailkosten();
        }


        public BelastungenMobilitaet clone()
        {
            return (BelastungenMobilitaet)Clone();
        }

        #region Properties

        /// <summary>
        /// These setters write the fields directly, with the same effect as the matching set
        /// methods.
        /// </summary>
        public KostenblockFreizeit KostenblockFreizeit
        {
            get { return kostenblockFreizeit; }
            set { kostenblockFreizeit = value; }
        }

        public KostenblockMobilitaet KostenblockMobilitaet
        {
            get { return kostenblockMobilitaet; }
            set { kostenblockMobilitaet = value; }
        }

        public decimal EinmaligeAusgabenMobilitaet
        {
            get { return einmaligeAusgabenMobilitaet; }
            set { einmaligeAusgabenMobilitaet = value; }
        }

        public decimal EinmaligeAusgabenFreizeit
        {
            get { return einmaligeAusgabenFreizeit; }
            set { einmaligeAusgabenFreizeit = value; }
        }

        #endregion

    }
}
