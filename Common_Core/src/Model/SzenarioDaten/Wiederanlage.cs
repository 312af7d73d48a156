/*
 * Works out, for the current customer, what a tax saving becomes when it is reinvested at three
 * configured interest rates, and keeps those results up to date lazily. Every getter for the three
 * outputs and the three lists calls cleanUp first. When the object is dirty and a customer is set,
 * cleanUp rebuilds everything: it derives one saving amount, runs FinancialRechner once per rate,
 * and appends one (rate, amount) pair per run to each list. FehlendeJahre is capped by the years
 * left until pension start and by ten, both when set and when read.
 */
#region namespaces

using System;
using System.Linq;
using ZaldeNor.Calc_Financial;
using ZaldeNor.Calc_Financial.Types;
using ZaldeNor.Steuerersparnis.Input;
using Common_Base;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base.Application;

#endregion

namespace Common_Core.Model.SzenarioDaten
{
    public class Wiederanlage : AbstractBaseObject
    {
        #region private members

        /// <summary>
        /// Missing years passed to every FinancialRechner run; kept at or below the cap computed in
        /// setFehlendeJahre.
        /// </summary>
        private int fehlendeJahre;

        /// <summary>
        /// Result of the run with the first rate; the second and third rates have matching fields
        /// below.
        /// </summary>
        private OutputWiederanlageKapital outputZins1;

        private OutputWiederanlageKapital outputZins2;
        private OutputWiederanlageKapital outputZins3;

        /// <summary>
        /// One (rate, remaining capital) pair per rate, in the order of the three runs; rebuilt by
        /// cleanUp.
        /// </summary>
        private IListJN<KeyValuePairJN<decimal, decimal>> verbleibendesKapital;

        /// <summary>
        /// One (rate, missing capital) pair per rate, filled from getFehlendesKapital.
        /// </summary>
        private IListJN<KeyValuePairJN<decimal, decimal>> verschenktesKapital;

        /// <summary>
        /// One (rate, reinvestment capital) pair per rate.
        /// </summary>
        private IListJN<KeyValuePairJN<decimal, decimal>> wiederanlageKapital;

        #endregion

        public Wiederanlage()
        {
        }

        #region public properties

        /// <summary>
        /// Reading can also write: the getter clamps a stale value through setFehlendeJahre, which
        /// raises the change event.
        /// </summary>
        public int FehlendeJahre
        {
            get { return getFehlendeJahre(); }
            set { setFehlendeJahre(value); }
        }

        public void setOutputZins1(OutputWiederanlageKapital value)
        {
            outputZins1 = value;
        }

        /// <summary>
        /// Triggers a recalculation if dirty; without a customer, cleanUp does nothing and the last
        /// assigned value is returned, which is null if none was ever set.
        /// </summary>
        public OutputWiederanlageKapital getOutputZins1()
        {
            cleanUp();
            return outputZins1;
        }

        public void setOutputZins2(OutputWiederanlageKapital value)
        {
            outputZins2 = value;
        }

        public OutputWiederanlageKapital getOutputZins2()
        {
            cleanUp();
            return outputZins2;
        }

        public void setOutputZins3(OutputWiederanlageKapital value)
        {
            outputZins3 = value;
        }

        public OutputWiederanlageKapital getOutputZins3()
        {
            cleanUp();
            return outputZins3;
        }

        public void setVerbleibendesKapital(
            IListJN<KeyValuePairJN<decimal, decimal>> value)
        {
            verbleibendesKapital = value;
        }

        public IListJN<KeyValuePairJN<decimal, decimal>> getVerbleibendesKapital()
        {
            cleanUp();
            return verbleibendesKapital;
        }

        public void setVerschenktesKapital(
            IListJN<KeyValuePairJN<decimal, decimal>> value)
        {
            verschenktesKapital = value;
        }

        public IListJN<KeyValuePairJN<decimal, decimal>> getVerschenktesKapital()
        {
            cleanUp();
            return verschenktesKapital;
        }

        public void setWiederanlageKapital(
            IListJN<KeyValuePairJN<decimal, decimal>> value)
        {
            wiederanlageKapital = value;
        }


        public IListJN<KeyValuePairJN<decimal, decimal>> getWiederanlageKapital()
        {
            cleanUp();
            return wiederanlageKapital;
        }

        #endregion

        #region logic

        /// <summary>
        /// The cap is the pension start year minus the calculation year minus one, limited to ten.
        /// With a pension start five years after the calculation year, the cap is min(5 - 1, 10) =
        /// 4, so a value of 7 is stored as 4. Without a customer, any value is kept unchanged.
        /// </summary>
        public void setFehlendeJahre(int value)
        {
            var oldvalue = fehlendeJahre;
            fehlendeJahre = value;
            if (getKunde() != null)
            {
                var max = Math.Min(getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear() -
                                   AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - 1, 10);


                // Only large values are lowered; if the pension start is in or before the
                // calculation year the cap is zero or negative and the stored value becomes that.
                if (fehlendeJahre > max)
                {
                    fehlendeJahre = max;
                }
            }

            // Receives the previous and the final, possibly clamped, value.
            doDataChangedEvent(oldvalue, fehlendeJahre);
        }

        /// <summary>
        /// Repeats the cap check because the customer, pension start or calculation date may have
        /// changed since the value was set.
        /// </summary>
        public int getFehlendeJahre()
        {
            if (getKunde() != null)
            {
                var max = Math.Min(getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear() -
                                   AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - 1, 10);

                if (fehlendeJahre > max)
                {
                    setFehlendeJahre(max);
                }
            }
            return fehlendeJahre;
        }

        /// <summary>
        /// Rebuilds all outputs only when the object is dirty and a customer is set; otherwise the
        /// stored results are returned as they are.
        /// </summary>
        protected override void cleanUp()
        {
            if (isDirty() && (getKunde() != null))
            {
                // Cleared before any work because the getters used below call cleanUp themselves;
                // leaving the flag set would make them recurse into this block.
                setDirty(false);

                // New lists each time, so the pairs from an earlier calculation are not carried
                // over and each list holds exactly three entries.
                setWiederanlageKapital(new ListJN<KeyValuePairJN<decimal, decimal>>());
                setVerschenktesKapital(new ListJN<KeyValuePairJN<decimal, decimal>>());
                setVerbleibendesKapital(new ListJN<KeyValuePairJN<decimal, decimal>>());
                // Computed once and shared by all three runs, so only the rate differs between
                // them.
                var relevanteErsparnis = getRelevanteErsparnis();
                // Runs monthly from the calculation date to the pension start; getFehlendeJahre
                // may clamp the stored years here and raise a change event.
                setOutputZins1(FinancialRechner.getOutputWiederanlageKapital(
                    AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                    getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI), relevanteErsparnis,
                    getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins1(),
                    getFehlendeJahre(), Zeitraum.MONAT));
                // Each list entry is keyed by the rate reported back by the output, not by the
                // configured parameter.
                getWiederanlageKapital().add(
                    new KeyValuePairJN<decimal, decimal>(getOutputZins1().getZins(),
                                                         getOutputZins1().getWiederanlageKapital()));
                getVerschenktesKapital().add(new KeyValuePairJN<decimal, decimal>(getOutputZins1().getZins(),
                                                                                  getOutputZins1().getFehlendesKapital()));
                getVerbleibendesKapital().add(
                    new KeyValuePairJN<decimal, decimal>(getOutputZins1().getZins(),
                                                         getOutputZins1().getVerbleibendesKapital()));
                // Same calculation with the second rate; the order of the three blocks sets the
                // order of the list entries.
                setOutputZins2(FinancialRechner.getOutputWiederanlageKapital(
                    AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                    getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI), relevanteErsparnis,
                    getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins2(),
                    getFehlendeJahre(), Zeitraum.MONAT));
                getWiederanlageKapital().add(
                    new KeyValuePairJN<decimal, decimal>(getOutputZins2().getZins(),
                                                         getOutputZins2().getWiederanlageKapital()));
                getVerschenktesKapital().add(new KeyValuePairJN<decimal, decimal>(getOutputZins2().getZins(),
                                                                                  getOutputZins2().getFehlendesKapital()));
                getVerbleibendesKapital().add(
                    new KeyValuePairJN<decimal, decimal>(getOutputZins2().getZins(),
                                                         getOutputZins2().getVerbleibendesKapital()));
                // Same calculation with the third rate.
                setOutputZins3(FinancialRechner.getOutputWiederanlageKapital(
                    AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                    getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI), relevanteErsparnis,
                    getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins3(),
                    getFehlendeJahre(), Zeitraum.MONAT));
                getWiederanlageKapital().add(
                    new KeyValuePairJN<decimal, decimal>(getOutputZins3().getZins(),
                                                         getOutputZins3().getWiederanlageKapital()));
                getVerschenktesKapital().add(new KeyValuePairJN<decimal, decimal>(getOutputZins3().getZins(),
                                                                                  getOutputZins3().getFehlendesKapital()));
                getVerbleibendesKapital().add(
                    new KeyValuePairJN<decimal, decimal>(getOutputZins3().getZins(),
                                                         getOutputZins3().getVerbleibendesKapital()));
            }
        }

        /// <summary>
        /// Picks the saving amount according to the application setting for the calculation basis;
        /// SCHNITT and any other value produce the same result.
        /// </summary>
        private decimal getRelevanteErsparnis()
        {
            switch (ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis())
            {
                case BerechnungsBasis.SCHNITT:
                    var input1 = new InputSteuerersparnis(getKunde());
                    var service1 = new SteuerersparnisService(input1);
                    return service1.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt();
                case BerechnungsBasis.GRENZ:
                    // The second constructor argument is true only in the GRENZ case.
                    var input = new InputSteuerersparnis(getKunde(), true);
                    var service = new SteuerersparnisService(input);
                    // Uses only the first entry of the total saving and floors it at zero, so a
                    // result of -120 becomes 0.
                    return Math.Max(service.getOutputSteuerersparnis().getGesamtersparnis().get(0).getBetragswert(), 0);
                default:
                    // Fallback for any basis other than the two handled above.
                    var input2 = new InputSteuerersparnis(getKunde());
                    var service2 = new SteuerersparnisService(input2);
                    return service2.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt();
            }
        }

        #endregion
    }
}
