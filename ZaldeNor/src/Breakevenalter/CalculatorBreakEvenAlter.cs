using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Finance;

/// <summary>
/// Die Klasse CalculatorBreakEvenAlter ist die Berechnungsklasse des BreakEven-Alters.
/// </summary>
namespace ZaldeNor.Breakevenalter
{
    /// <summary>
    /// Works out the break-even age: the first payout year in which the running sum of net pensions
    /// reaches the net contributions paid in.
    /// </summary>
    public class CalculatorBreakEvenAlter
    {
        private IInputBreakEvenAlter input;
        private IOutputBreakEvenAlter output;

        /// <summary>
        /// Initialisierungskonstruktor
        /// </summary>
        /// <param name="input">die gesetzten Werte</param>
        /// <param name="output">die berechneten Werte</param>
        public CalculatorBreakEvenAlter(IInputBreakEvenAlter input, IOutputBreakEvenAlter output)
        {
            this.input = input;
            this.output = output;
        }

        /// <summary>
        /// Diese Methode führt alle notwendigen Schritte der Berechnung des BreakEvenAlters durch.
        /// </summary>
        public void calculate()
        {
            // Initialisierung der Daten
            IListJN<KeyValuePairJN<int, decimal>> nettorenteAlleJahre = new ListJN<KeyValuePairJN<int, decimal>>();

            // Stays true until the threshold is first reached, so only the first matching year
            // fills the break-even values. If no year qualifies, or the payout list is empty, it
            // stays true and all break-even values are reported as 0.
            bool breakEvenNichtErreicht = true;

            decimal breakEvenRentenSumme = 0;
            int breakEvenAlter = 0;
            int breakEvenAnzahlJahre = 0;
            decimal breakEvenBruttoRentenSumme = 0;
            decimal breakEvenSteuerSozialversicherungsbelastungSumme = 0;

            decimal nettorenteAlleJahreAktuell = 0;
            decimal bruttorenteAlleJahre = 0;
            decimal steuerSozialversicherungsbelastungAlleJahre = 0;

            int geburtsjahr = input.getGeburtsjahr();
            int rentenbeginnjahr = input.getRentenbeginnjahr();

            // für jedes Jahr der Auszahlung werden die Renten und Belastungen kumuliert
            // sobald die Summe der Nettorenten größer ist als die Summe der gezahlten Beiträge ist das Break Even Alter erreicht
            foreach (Leistungsphase leistungsphase in input.getLeistungsphase())
            {
                // All three running sums are updated before the check below, so the break-even
                // year's own payout counts towards the break-even sums.
                bruttorenteAlleJahre = bruttorenteAlleJahre + leistungsphase.getBruttorente();
                steuerSozialversicherungsbelastungAlleJahre = steuerSozialversicherungsbelastungAlleJahre + (leistungsphase.getSteuerbelastung() + leistungsphase.getSozialversicherungsbelastung());
                nettorenteAlleJahreAktuell = nettorenteAlleJahreAktuell + leistungsphase.getNettorente();

                // One entry is written for every payout year, including years after break-even.
                // The key is the age in whole years: payout year minus birth year, with no exact
                // dates.
                nettorenteAlleJahre.add(new KeyValuePairJN<int, decimal>(leistungsphase.getAuszahlungsjahr() - geburtsjahr, nettorenteAlleJahreAktuell));

                // The comparison uses >=, so a net sum exactly equal to the contributions already
                // counts as break-even.
                if (breakEvenNichtErreicht && nettorenteAlleJahreAktuell >= input.getNettoBeitraegeAlleJahre())
                {
                    breakEvenRentenSumme = nettorenteAlleJahreAktuell;
                    breakEvenAlter = leistungsphase.getAuszahlungsjahr() - geburtsjahr;
                    // Counts the years inclusively. For example, if payouts start in 2040 and
                    // break-even falls in 2042, the result is 3, and break-even in the first year
                    // gives 1.
                    breakEvenAnzahlJahre = (leistungsphase.getAuszahlungsjahr() - rentenbeginnjahr) + 1;
                    breakEvenBruttoRentenSumme = bruttorenteAlleJahre;
                    breakEvenSteuerSozialversicherungsbelastungSumme = steuerSozialversicherungsbelastungAlleJahre;
                    breakEvenNichtErreicht = false;
                }
            }

            // die Ergebnisse werden in die Ausgabeklasse geschrieben
            output.setNettoBeitraegeAlleJahre(input.getNettoBeitraegeAlleJahre());
            // The full per-age series is written out even when break-even is never reached.
            output.setNettorenteAlleJahre(nettorenteAlleJahre);
            output.setBreakEvenNichtErreicht(breakEvenNichtErreicht);
            output.setBreakEvenAlter(breakEvenAlter);
            output.setBreakEvenAnzahlJahre(breakEvenAnzahlJahre);
            output.setBreakEvenRentenSumme(breakEvenRentenSumme);
            output.setBreakEvenBruttoRentenSumme(breakEvenBruttoRentenSumme);
            output.setBreakEvenSteuerSozialversicherungsbelastungSumme(breakEvenSteuerSozialversicherungsbelastungSumme);
        }
    }
}
