/*
 * Groups the health cost blocks of the client (VI) and of the partner (PA) and turns them into
 * yearly totals. setKunde passes the customer to both blocks and gives each the inflation rate
 * from the new-customer presets as its default cost increase. The yearly sums add the partner
 * block only while the customer is married and multiply the result by 12.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types;
using Common_Core.UserConfig;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf
{
    [Serializable]
    public class BelastungenGesundheit : AbstractBaseObject, ICloneable
	{
        private KostenblockGesundheit kostenblockGesundheitVI;

        private KostenblockGesundheit kostenblockGesundheitPA;

        public BelastungenGesundheit()
		{
            kostenblockGesundheitVI = new KostenblockGesundheit();
            kostenblockGesundheitPA = new KostenblockGesundheit();
		}

        /// <summary>
        /// The inflation default is read on each call, so it reflects the configuration at that
        /// moment; a block assigned later by a setter gets neither customer nor default until
        /// setKunde runs again.
        /// </summary>
        public override void setKunde(Kunde kunde)
        {
            base.setKunde(kunde);

            kostenblockGesundheitVI.setKunde(kunde);
            kostenblockGesundheitVI.setKostenSteigerungDefault(UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getInflation());
            kostenblockGesundheitPA.setKunde(kunde);
            kostenblockGesundheitPA.setKostenSteigerungDefault(UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getInflation());
        }

        /// <summary>
        /// Only PARTNER selects the partner block; VP and any other role get the client block.
        /// </summary>
        public KostenblockGesundheit getKostenblockGesundheit(VIPA vipa)
        {
            if (vipa == VIPA.PARTNER)
            {
                return kostenblockGesundheitPA;
            }
            else
            {
                return kostenblockGesundheitVI;
            }
        }

        public void setKostenblockGesundheitVI(KostenblockGesundheit value)
        {
            kostenblockGesundheitVI = value;
        }

        public KostenblockGesundheit getKostenblockGesundheitVI()
        {
            return kostenblockGesundheitVI;
        }

        public void setKostenblockGesundheitPA(KostenblockGesundheit value)
        {
            kostenblockGesundheitPA = value;
        }

        public KostenblockGesundheit getKostenblockGesundheitPA()
        {
            return kostenblockGesundheitPA;
        }

        public decimal getSummeLaufendeAusgabenProJahrHeute()
        {
            decimal summe = getKostenblockGesundheitVI().getKostenHeute();
            // An unmarried customer's partner costs are left out even if entered. Example: client
            // 200, partner 100, married gives (200 + 100) × 12 = 3600, unmarried gives 2400.
            if (getKunde().isVerheiratet())
            {
                summe = summe + getKostenblockGesundheitPA().getKostenHeute();
            }
            return summe * 12;
        }

        /// <summary>
        /// Same rule as the today sum, applied to the costs at the start of retirement.
        /// </summary>
        public decimal getSummeLaufendeAusgabenProJahrRuhestandsbeginn()
        {
            decimal summe = getKostenblockGesundheitVI().getKostenRuhestandsbeginn();
            if (getKunde().isVerheiratet())
            {
                summe = summe + getKostenblockGesundheitPA().getKostenRuhestandsbeginn();
            }
            return summe * 12;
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
        /// The detail costs of both the client and the partner are reset.
        /// </summary>
        public void reset()
        {
            kostenblockGesundheitVI.resetDetailkosten();
            kostenblockGesundheitPA.resetDetailkosten();
        }


        public BelastungenGesundheit clone()
        {
            return (BelastungenGesundheit)Clone();
        }

        #region Properties

        /// <summary>
        /// Unlike setKunde, these setters only swap the block and do not pass the customer or the
        /// default rate to it.
        /// </summary>
        public KostenblockGesundheit KostenblockGesundheitVI
        {
            get { return kostenblockGesundheitVI; }
            set { kostenblockGesundheitVI = value; }
        }

        public KostenblockGesundheit KostenblockGesundheitPA
        {
            get { return kostenblockGesundheitPA; }
            set { kostenblockGesundheitPA = value; }
        }

        #endregion

    }
}
