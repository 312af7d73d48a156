/*
 * Computes a year-by-year withdrawal plan for a lump of capital, from the year of the first
 * planned withdrawal up to, but not including, the death year for GESETZLICHE_RENTE. init captures
 * the inputs, reads the return and front-load rates, and derives a net interest rate after the
 * flat tax rate and the health and care insurance factor. It then fills one EntnahmeplanItem per
 * year in two passes. The first pass rolls the capital forward and caps each payment at the
 * available capital. The second pass splits each year into distribution, tax, social insurance and
 * the part taken from capital, plus a present value. Calling init again clears and rebuilds the
 * plan.
 */
using System;
using ZaldeNor.Steuer.Input;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Common_Core.Util
{
    public class EntnahmeplanCalculator
    {
        #region AttributeAndConstants

        /// <summary>
        /// Capital before the front-load charge is removed; kapitalErstesJahr is the value after
        /// it.
        /// </summary>
        decimal kapitalNachSteuerErstesJahr;
        DateTimeJN beginnEntnahme;
        DateTimeJN beginnAnsparphase;
        IListJN<BetragDatum> entnahmen;
        decimal bruttorenditeLeistungsphase;
        decimal ausgabeaufschlagSatzLeistungsphase;
        decimal abschlagsSteuersatzGesamt;
        decimal kapitalErstesJahr;
        /// <summary>
        /// Keyed by calendar year, so each year's item can look up the previous year's during the
        /// first pass.
        /// </summary>
        IMapJN<int, EntnahmeplanItem> entnahmeplanMap;
        IListJN<EntnahmeplanItem> entnahmeplan;
        /// <summary>
        /// Yearly growth rate of the remaining capital after tax and the social insurance share; it
        /// must be set before calculate runs.
        /// </summary>
        decimal zinsNachSofortSteuer;
        Kunde kunde;

        #endregion

        public void init(Kunde kunde, decimal kapitalNachSteuerErstesJahr, IListJN<BetragDatum> entnahmen, DateTimeJN beginnAnsparphase)
        {
            this.kunde = kunde;
            this.kapitalNachSteuerErstesJahr = kapitalNachSteuerErstesJahr;
            this.entnahmen = entnahmen;
            this.beginnAnsparphase = beginnAnsparphase;
            // The date of the first entry fixes the start year, so entnahmen must not be empty.
            beginnEntnahme = entnahmen.get(0).getDatum();
            bruttorenditeLeistungsphase = kunde.getBerechnungsparameter().getKapitalprodukteParameter().getBruttorenditeEntnahmeplan();
            ausgabeaufschlagSatzLeistungsphase = kunde.getBerechnungsparameter().getKapitalprodukteParameter().getAusgabeaufschlagSatzEntnahmeplan();

            IInputSteuer inputSteuer = new InputSteuer(kunde);
            SteuerService steuerService = new SteuerService(inputSteuer);

            abschlagsSteuersatzGesamt = steuerService.getOutput().getAbgeltungsteuersatz();

            // The map is reused across init calls and cleared, so a second init never keeps years
            // from an earlier run.
            if (entnahmeplanMap == null)
            {
                entnahmeplanMap = new MapJN<int, EntnahmeplanItem>();
            }
            else
            {
                entnahmeplanMap.clear();
            }

            // Must run before calculate, because getKapitalJahrI compounds with
            // zinsNachSofortSteuer.
            initZinsNachSofortSteuer();

            // Removes the front-load charge. For example, 102000 at a rate of 0.02 leaves 100000
            // to invest.
            kapitalErstesJahr = getKapitalNachSteuerErstesJahr() / (1m + getAusgabeaufschlagSatz());
            calculate();
            // The public list is a new list built from the map values, made once per init.
            entnahmeplan = new ListJN<EntnahmeplanItem>(entnahmeplanMap.getValues());
        }

        public IListJN<EntnahmeplanItem> getEntnahmeplan()
        {
            return entnahmeplan;
        }

        void calculate()
        {
            calculateEntnahmeplan();
        }

        void calculateEntnahmeplan()
        {
            entnahmeplanMap.clear();
            // First pass, in ascending years. Each year's capital needs the previous year's
            // capital and net pension, which are already in the map.
            for (int i = beginnEntnahme.getYear(); i < getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.GESETZLICHE_RENTE).getYear(); i++)
            {
                EntnahmeplanItem item = new EntnahmeplanItem();
                item.setJahr(i);
                item.setKapital(getKapitalJahrI(i));
                item.setNettorenteFiktiv(getNettorenteFiktivJahrI(i));
                // The planned (fiktiv) payment is cut to the capital on hand, so the plan never
                // pays out more than remains.
                item.setNettorente(getNettorenteJahrI(item.getNettorenteFiktiv(), item.getKapital()));
                item.setAusgabeaufschlag(getAusgabeaufschlagJahrI(i));

                entnahmeplanMap.put(i, item);
            }

            // Second pass over the same years. It needs each item's final capital and net pension
            // from the first pass.
            for (int i = beginnEntnahme.getYear(); i < getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.GESETZLICHE_RENTE).getYear(); i++)
            {
                EntnahmeplanItem item = entnahmeplanMap.get(i);
                entnahmeplanMap.get(i + 1);

                item.setKapitalNachEntnahmeFiktiv(getKapitalNachEntnahmeJahrI(i, item.getKapital(), item.getNettorenteFiktiv()));
                item.setKapitalNachEntnahme(getKapitalNachEntnahmeJahrI(i, item.getKapital(), item.getNettorente()));
                item.setAusschuettung(getAusschuettungJahrI(item.getKapitalNachEntnahme()));
                // Tax is set for every year except the final one before the death year, where the
                // steuern value is left as the item holds it.
                if (i < getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.GESETZLICHE_RENTE).getYear() -1)
                {
                    item.setSteuern(getSteuernJahrI(item.getAusschuettung()));
                }
                item.setSozialversicherung(getSozialversicherungJahrI(i, item.getAusschuettung()));
                item.setNettoausschuettung(getNettoausschuettungJahrI(item.getAusschuettung(), item.getSteuern(), item.getSozialversicherung()));
                // The part of the payment that the net distribution does not cover is the amount
                // actually taken out of capital.
                item.setEntnahme(getEntnahmeJahrI(item.getNettorente(), item.getNettoausschuettung()));
                item.setBarwertNettorente(getBarwertNettorenteJahrI(i, item.getNettorente()));
            }
        }

        private decimal getKapitalNachSteuerErstesJahr()
        {
            return kapitalNachSteuerErstesJahr;
        }

        public decimal getBruttorenditeLeistungsphase()
        {
            return bruttorenditeLeistungsphase;
        }

        protected decimal getAusgabeaufschlagSatz()
        {
            return ausgabeaufschlagSatzLeistungsphase;
        }

        protected decimal getSteuerpflichtigAnteil()
        {
            return 1.0m;
        }

        private decimal getKapitalJahrI(int jahr)
        {
            // The start year uses the capital after the front-load charge. Later years compound
            // the previous year's remainder, for example (100000 - 6000) * 1.02 = 95880, floored
            // at 0 once the capital is used up.
            if (jahr == beginnEntnahme.getYear())
            {
                return MathUtilsJN.round(kapitalErstesJahr, 2);
            }
            decimal k2 = entnahmeplanMap.get(jahr - 1).getKapital();
            decimal an = entnahmeplanMap.get(jahr - 1).getNettorente();
            decimal ak = (k2 - an) * (1m + zinsNachSofortSteuer);
            ak = Math.Max(ak, 0m);
            return MathUtilsJN.round(ak, 2);
        }

        protected decimal getNettorenteJahrI(decimal nettorenteFiktivJahrI, decimal kapitalJahrI)
        {
            // Both sides are rounded to cents before the minimum, so a payment equal to the
            // capital up to rounding is paid in full.
            return Math.Min(MathUtilsJN.round(nettorenteFiktivJahrI, 2), MathUtilsJN.round(kapitalJahrI, 2));
        }

        protected decimal getNettorenteFiktivJahrI(int jahr)
        {
            return ListHelper.getJahresWertBetragDatum(entnahmen, jahr);
        }

        protected decimal getAusgabeaufschlagJahrI(int jahr)
        {
            decimal ausgabeAufschlagJahrI = 0;
            if (jahr == beginnEntnahme.getYear())
            {
                // The front-load charge is booked only in the start year, as the gross capital
                // minus the net capital (102000 - 100000 = 2000 in the example above). Every other
                // year gets 0.
                ausgabeAufschlagJahrI = kapitalNachSteuerErstesJahr
                                        - (kapitalNachSteuerErstesJahr / (1m + getAusgabeaufschlagSatz()));
            }
            ausgabeAufschlagJahrI = Math.Max(ausgabeAufschlagJahrI, 0m);

            return MathUtilsJN.round(ausgabeAufschlagJahrI, 2);
        }

        protected decimal getKapitalNachEntnahmeJahrI(int jahr, decimal kapitalJahrI, decimal nettorenteJahrI)
        {
            decimal a = kapitalJahrI - nettorenteJahrI;
            return MathUtilsJN.round(a, 2);
        }

        protected decimal getSteuernJahrI(decimal ausschuettungJahrI)
        {
            decimal st = ausschuettungJahrI * abschlagsSteuersatzGesamt;
            return MathUtilsJN.round(st, 2);
        }

        protected decimal getSozialversicherungJahrI(int jahr, decimal ausschuettungJahrI)
        {
            decimal soz = ausschuettungJahrI * getFaktorGKV(jahr);
            return MathUtilsJN.round(soz, 2);
        }

        protected VersicherungsstatusGKVPV getStatusGKV(int jahr)
        {
            // For the start year, the insurance status of the following year is used. The
            // contribution rate in getFaktorGKV is still read with the original year.
            if (jahr == beginnEntnahme.getYear())
            {
                jahr++;
            }
            InputSozialversicherung inputGKVPV = new InputSozialversicherung(getKunde(), VIPA.GESETZLICHE_RENTE, jahr);

            return inputGKVPV.getInputGKV().getVersicherungsstatus();
        }

        protected decimal getFaktorGKV(int jahr)
        {
            VersicherungsstatusGKVPV versicherungsstatusGKVPV = getStatusGKV(jahr);

            // Only the statutory status yields the reduced combined KV/PV rate. Every other status
            // means no contribution is deducted from the distribution.
            if(versicherungsstatusGKVPV == VersicherungsstatusGKVPV.GESETZLICH_VERSICHERT)
            {
                InputSozialversicherung inputKVPV = new InputSozialversicherung(getKunde(), VIPA.GESETZLICHE_RENTE, jahr);
                return SozialversicherungsUtil.getBeitragssatzGesamtKVPV_Ermaessigt(inputKVPV);
            }
            return 0m;
        }

        protected decimal getAusschuettungJahrI(decimal kapitalNachEntnahmeJahrI)
        {
            decimal k3 = kapitalNachEntnahmeJahrI * getBruttorenditeLeistungsphase();
            return MathUtilsJN.round(k3, 2);
        }

        protected decimal getNettoausschuettungJahrI(decimal ausschuettungJahrI, decimal steuernJahrI, decimal sozialversicherungJahrI)
        {
            decimal k4 = ausschuettungJahrI - steuernJahrI - sozialversicherungJahrI;
            return MathUtilsJN.round(k4, 2);
        }

        protected decimal getEntnahmeJahrI(decimal nettorenteJahrI, decimal nettoausschuettungJahrI)
        {
            decimal k5 = nettorenteJahrI - nettoausschuettungJahrI;
            return MathUtilsJN.round(k5, 2);
        }

        private decimal getBarwertNettorenteJahrI(int jahr, decimal nettorenteJahrI)
        {
            decimal inflation = 1m + kunde.getSzenario().getRentenbedarf().getInflation();
            int jahrDifferenz = jahr - beginnAnsparphase.getYear();
            // The net pension is deflated by compound inflation counted from the start of the
            // savings phase. For example, 10000 after 10 years at 2% becomes 10000 / 1.02^10,
            // about 8203.
            decimal faktor = (decimal)Math.Pow((double)inflation, jahrDifferenz);
            return MathUtilsJN.roundDefault(nettorenteJahrI / faktor);
        }

        void initZinsNachSofortSteuer()
        {
            IInputSteuer inputSteuer = new InputSteuer(getKunde());
            SteuerService steuerService = new SteuerService(inputSteuer);
            decimal abgabesteuersatzGesamt = steuerService.getOutput().getAbgeltungsteuersatz();
            int jahr = beginnEntnahme.getYear();
            decimal gkv = getFaktorGKV(jahr);
            // The return is reduced by the tax share and the GKV factor. For example, 0.04 * (1 -
            // 0.25 * 1 - 0.1) = 0.026. The whole return counts as taxable because
            // getSteuerpflichtigAnteil is 1.
            zinsNachSofortSteuer = getBruttorenditeLeistungsphase() * (1m - abgabesteuersatzGesamt * getSteuerpflichtigAnteil() - gkv);
        }

        Kunde getKunde()
        {
            return kunde;
        }

    }
}
