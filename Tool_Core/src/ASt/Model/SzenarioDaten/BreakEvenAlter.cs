/*
 * Computes the age at which the capital of an investment fund is used up when it pays out the
 * yearly net pension of a pension way. The fund way, flagged as break-even, supplies the start
 * date and the capital after tax. The separately set pension way supplies the net pension of each
 * payout year. EntnahmeplanCalculator turns both into a yearly withdrawal plan, and the first year
 * without capital gives the age.
 */
using System;
using Common_Base.Delegates;
using Common_Core.Basisklassen;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.Util;
using Common_Core.Util;

namespace Tool_Core.ASt.Model.SzenarioDaten
{
    [Serializable]
    public class BreakEvenAlter : AbstractBaseObject
    {
        private VersorgungswegFondswechsel versorgungsWegInvestmentfonds;
        private VersorgungswegRente versorgungswegRente;

        public BreakEvenAlter()
        {
            // Only the fund way is created here. The pension way stays null until
            // setVersorgungswegRente is called, and getEntnahmeplan needs it.
            versorgungsWegInvestmentfonds = new VersorgungswegFondswechsel(Rententyp.INVESTMENTFONDS);
            versorgungsWegInvestmentfonds.setIsBreakEven(true);
        }

        public override void setKunde(Kunde k)
        {
            base.setKunde(k);
            // A fund way set later through setVersorgungsWegInvestmentfonds does not receive the
            // customer, so it has to be set before this call.
            versorgungsWegInvestmentfonds.setKunde(k);
        }

        public void setVersorgungsWegInvestmentfonds(VersorgungswegFondswechsel value)
        {
            this.versorgungsWegInvestmentfonds = value;
        }

        public VersorgungswegFondswechsel getVersorgungsWegInvestmentfonds()
        {
            return versorgungsWegInvestmentfonds;
        }

        public void setVersorgungswegRente(VersorgungswegRente value)
        {
            this.versorgungswegRente = value;
        }

        public VersorgungswegRente getVersorgungswegRente()
        {
            return versorgungswegRente;
        }

        public IListJN<EntnahmeplanItem> getEntnahmeplan()
        {
            EntnahmeplanCalculator ec = new EntnahmeplanCalculator();
            // Withdrawals start at the fund way's Beitragsbeginn.
            DateTimeJN beginnEntnahme = getVersorgungsWegInvestmentfonds().getBeitragsbeginn();
            ec.init(getKunde(), getVersorgungsWegInvestmentfonds().getKapitalNachSteuer(), getEntnahmeAlleJahre(), beginnEntnahme);
            return ec.getEntnahmeplan();
        }

        private decimal getEntnahmeJahrI(int jahr)
        {
            Leistungsphase lp = getVersorgungswegRente().getVersorgungsweg().getVersorgungGesamt().getLeistungsphaseItemJahrI(jahr);
            return lp.getNettorente();
        }

        public IListJN<BetragDatum> getEntnahmeAlleJahre()
        {
            IListJN<BetragDatum> ret = new ListJN<BetragDatum>();
            // One withdrawal per payout-phase item: its payout year paired with the net pension
            // that getEntnahmeJahrI looks up again for that year.
            IListJN<Leistungsphase> lph = getVersorgungswegRente().getVersorgungsweg().getVersorgungGesamt().getLeistungsphase();
            for (int i = 0; i < lph.size(); i++)
            {
                int jahr = lph.get(i).getAuszahlungsjahr();
                ret.add(new BetragDatum(getEntnahmeJahrI(jahr), jahr));
            }
            return ret;
        }

        public int getAlterKapitalwertLeistungsphaseNull()
        {
            IListJN<EntnahmeplanItem> eplan = getEntnahmeplan(); 
            // Falls back to the year of the VBAV death date when the capital never drops to zero.
            // For example, birth year 1960 and capital reaching 0 in 2045 give 2045 - 1960 = 85.
            int jahr = getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.VBAV).getYear();
            for (int i = 0; i < eplan.size(); i++)
            {
                if (eplan.get(i).getKapital() <= 0)
                {
                    jahr = eplan.get(i).getJahr();
                    break;
                }
            }
            return jahr - getKunde().getInteressent().getGeburtsdatum().getYear();
        }

        protected override void cleanUp()
        {
            // Only resets the dirty flag, and only while a customer is set.
            if (getKunde() != null && isDirty())
            {
                setDirty(false);
            }
        }
    }
}
