using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Tool_Core.UKR.Model.Adapter.BreakEven
{
    /// <summary>
    /// Service für Berechnung Break-Even
    /// </summary>
    public class BreakEvenService
    {
        /// <summary>Input Break-Even</summary>
        private readonly IInputBreakEven inputBreakEven;
        /// <summary>Output Break-Even</summary>
        private readonly IOutputBreakEven outputBreakEven;

        /// <summary>
        /// Runs the whole calculation in the constructor, so the output is complete as soon as the
        /// service exists.
        /// </summary>
        public BreakEvenService(IInputBreakEven inputBreakEven)
        {
            outputBreakEven = new OutputBreakEven();
            this.inputBreakEven = inputBreakEven;
            calculate();
        }

        public IOutputBreakEven getOutputBreakEven()
        {
            return outputBreakEven;
        }

        /// <summary>
        /// Walks the payout phases in list order, accumulates gross, charges and net, and takes
        /// the break-even values from the first phase whose net total reaches the contributions.
        /// </summary>
        private void calculate()
        {
            IListJN<KeyValuePairJN<int, decimal>> nettoRenten = new ListJN<KeyValuePairJN<int, decimal>>();
            decimal rentenNettoSumme = 0;
            decimal rentenBruttoSumme = 0;
            decimal rentenSteuerSozialversicherungsbelastungSumme = 0;

            bool breakEventNichtErreicht = true;
            int breakEvenAlter = 0;
            int breakEvenAnzahlJahre = 0;
            decimal breakEvenBruttoRentenSumme = 0;
            decimal breakEvenRentenSumme = 0;
            decimal breakEvenStererSozialversicherungsbelastungSumme = 0;

            int geburtsJahr = inputBreakEven.getGeburtsdatum().getYear();
            foreach (Leistungsphase leistungsphase in inputBreakEven.getLeistungsphase())
            {
                rentenBruttoSumme += leistungsphase.getBruttorente();
                rentenSteuerSozialversicherungsbelastungSumme += leistungsphase.getSteuerbelastung()
                        + leistungsphase.getSozialversicherungsbelastung();
                rentenNettoSumme += leistungsphase.getNettorente();

                // kumulierte Nettorente je Alter
                nettoRenten.add(new KeyValuePairJN<int, decimal>(leistungsphase.getAuszahlungsjahr() - geburtsJahr, rentenNettoSumme));

                // Uses greater-or-equal, so contributions of zero are reached in the first phase;
                // an empty phase list leaves the not-reached flag true. Only the first phase that
                // reaches them sets the break-even values.
                if (breakEventNichtErreicht && rentenNettoSumme >= inputBreakEven.getNettoBeitraege())
                {
                    // wenn Ges-Renten uebersteigt Beitrag, dann ist der Break-even erreicht und aktuellen Werten
                    // zuweisen
                    breakEvenRentenSumme = rentenNettoSumme;
                    breakEvenAlter = leistungsphase.getAuszahlungsjahr() - inputBreakEven.getGeburtsdatum().getYear();
                    // Counts inclusively: retirement start 2040 and break-even in 2052 gives 13
                    // years.
                    breakEvenAnzahlJahre =
                            leistungsphase.getAuszahlungsjahr() - inputBreakEven.getRentenbeginnJahr() + 1;
                    breakEvenBruttoRentenSumme = rentenBruttoSumme;
                    breakEvenStererSozialversicherungsbelastungSumme = rentenSteuerSozialversicherungsbelastungSumme;
                    breakEventNichtErreicht = false;
                }
            }

            outputBreakEven.setBreakEvenAlter(breakEvenAlter);
            outputBreakEven.setBreakEvenAnzahlJahre(breakEvenAnzahlJahre);
            outputBreakEven.setBreakEvenBruttoRentenSumme(breakEvenBruttoRentenSumme);
            outputBreakEven.setBreakEvenRentenSumme(breakEvenRentenSumme);
            outputBreakEven.setBreakEvenStererSozialversicherungsbelastungSumme(breakEvenStererSozialversicherungsbelastungSumme);
            outputBreakEven.setBreakEventNichtErreicht(breakEventNichtErreicht);
            outputBreakEven.setNettorenten(nettoRenten);
        }
    }
}
