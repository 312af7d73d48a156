/*
 * Searches for the first-year net pension that uses up the capital by the last withdrawal year.
 * The pension grows each year by the configured increase. Starting from capital divided by the
 * number of years, it builds the yearly withdrawal list and runs EntnahmeplanCalculator on it. It
 * then measures what is left in the final year and corrects the first-year pension from that
 * remainder. This repeats until the remainder is within the threshold or after 12 rounds. The
 * resulting plan is the inner calculator's plan, with the final year's Entnahme set to all
 * remaining capital.
 */
using System;
using ZaldeNor.Steuer.Input;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;


namespace Common_Core.Util
{
    public class EntnahmeplanMitKapitalverzehrCalculator
    {
        #region AttributeAndConstants

        /// <summary>
        /// The remaining capital in the last year, as an absolute amount, below which the search
        /// stops.
        /// </summary>
        private static decimal THRESHOLD_KAPITAL_LETZTES_JAHR = 0.35m;

        decimal kapitalNachSteuerErstesJahr;

        DateTimeJN beginnEntnahme;

        DateTimeJN beginnAnsparphase;

        EntnahmeplanCalculator entnahmeplanCalculator;

        int anzahlEntnahmen;

        decimal kapitalErstesJahr;

        decimal nettorenteErstesJahr;

        Kunde kunde;

        #endregion

        public void init(Kunde kunde, decimal kapitalNachSteuerErstesJahr, DateTimeJN beginnEntnahme, DateTimeJN beginnAnsparphase)
        {
            this.kunde = kunde;
            this.kapitalNachSteuerErstesJahr = MathUtilsJN.round(kapitalNachSteuerErstesJahr, 2);
            this.beginnEntnahme = beginnEntnahme;
            this.beginnAnsparphase = beginnAnsparphase;
            entnahmeplanCalculator = new EntnahmeplanCalculator();
            // The number of years from the start year up to, but not including, the death year. It
            // must be positive, or the division below throws.
            anzahlEntnahmen = getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.GESETZLICHE_RENTE).getYear() - beginnEntnahme.getYear();
            kapitalErstesJahr = MathUtilsJN.round(getKapitalNachSteuerErstesJahr() / (1m + getAusgabeaufschlagSatz()), 2);
            // First guess with no growth and no interest, for example 100000 / 25 = 4000 per year.
            nettorenteErstesJahr = MathUtilsJN.round(kapitalErstesJahr / anzahlEntnahmen, 2);
            calculate();
        }

        public IListJN<EntnahmeplanItem> getEntnahmeplan()
        {
            return entnahmeplanCalculator.getEntnahmeplan();
        }

        public decimal getNettorenteErstesJahr()
        {
            return MathUtilsJN.round(nettorenteErstesJahr, 2);
        }

        public decimal getNettorenteErstesJahrProMonat()
        {
            return MathUtilsJN.round(nettorenteErstesJahr / 12m, 2);
        }

        void calculate()
        {
            int indexLetztesJahr = anzahlEntnahmen - 1;
            decimal kapitalLetztesJahr = 100.0m; //init with positive value

            // The start value 100 makes the first round run and already nudges the guess by 100 /
            // (anzahlEntnahmen * 1.75). At most 12 rounds bound the work if the remainder never
            // falls within the threshold.
            for(int i = 0; (Math.Abs(kapitalLetztesJahr) > THRESHOLD_KAPITAL_LETZTES_JAHR) && (i < 12); i++)
            {
                // A positive remainder raises the pension and a negative one lowers it. For
                // example, a remainder of 70 over 20 years adds 70 / 35 = 2.
                nettorenteErstesJahr = nettorenteErstesJahr + kapitalLetztesJahr / (anzahlEntnahmen * 1.75m);
                // Each round re-runs the inner calculator with withdrawals derived from the
                // updated first-year pension, so the whole plan is rebuilt.
                entnahmeplanCalculator.init(getKunde(), getKapitalNachSteuerErstesJahr(), getEntnahmenAlleJahre(), beginnAnsparphase);
                // The remainder is the last year's capital minus the planned payment for that
                // year; zero means the capital is exactly used up.
                kapitalLetztesJahr = getEntnahmeplan().get(indexLetztesJahr).getKapital() - getEntnahmeplan().get(indexLetztesJahr).getNettorenteFiktiv();
            }

            // Whatever is left after the search is paid out completely in the last year.
            getEntnahmeplan().get(indexLetztesJahr).setEntnahme(getEntnahmeplan().get(indexLetztesJahr).getKapital());
        }

        IListJN<BetragDatum> getEntnahmenAlleJahre()
        {
            IListJN<BetragDatum> betragDatumList = new ListJN<BetragDatum>();
            for (int i = beginnEntnahme.getYear(); i < getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.GESETZLICHE_RENTE).getYear(); i++)
            {
                betragDatumList.add(new BetragDatum(getEntnahmeJahrI(i), i));
            }
            return betragDatumList;
        }

        
        private decimal getKapitalNachSteuerErstesJahr()
        {
            return kapitalNachSteuerErstesJahr;
        }

        public decimal getBruttorenditeLeistungsphase()
        {
            return entnahmeplanCalculator.getBruttorenditeLeistungsphase();
        }

        protected decimal getSteigerungEntnahme()
        {
            return getKunde().getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten();
        }

        protected decimal getAusgabeaufschlagSatz()
        {
            return this.getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getAusgabeaufschlagSatzEntnahmeplan();
        }

        protected decimal getEntnahmeJahrI(int jahr)
        {
            int iJahr = jahr - beginnEntnahme.getYear();
            // Compounds the first-year pension by the yearly increase. For example, 12000 * 1.02^2
            // = 12484.80 in the third year.
            decimal an = getNettorenteErstesJahr() * (decimal)Math.Pow((double)(1m + getSteigerungEntnahme()), iJahr);
            
            return MathUtilsJN.round(an, 2);
        }

        Kunde getKunde()
        {
            return kunde;
        }

    }
}
