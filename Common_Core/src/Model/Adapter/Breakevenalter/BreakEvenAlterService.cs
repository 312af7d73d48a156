/*
 * Computes a break-even age for one pension route. The caller builds an InputBreakEvenAlter from
 * customer data, a route and a person selector, and may adjust it through its setters. Then the
 * caller constructs BreakEvenAlterService, which immediately runs CalculatorBreakEvenAlter with
 * that input and a new OutputBreakEvenAlter. The calculator writes its results through the output
 * setters, and the caller reads them back through getOutput. The input object is shared by
 * reference with the calculator, and the output object is shared with every caller of getOutput.
 */
using ZaldeNor.Breakevenalter;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Finance;

namespace Common_Core.Model.Adapter.Breakevenalter
{
    /// <summary>
    /// Calculates eagerly in the constructor, so changes made to the input later do not alter this
    /// output.
    /// </summary>
    public class BreakEvenAlterService
    {
        private readonly InputBreakEvenAlter input;
        /// <summary>
        /// Created once per service. The calculator fills this same instance, and getOutput hands
        /// back this one object every time, so all callers see the same results.
        /// </summary>
        private readonly OutputBreakEvenAlter output;

        public BreakEvenAlterService(InputBreakEvenAlter input)
        {
            this.input = input;
            output = new OutputBreakEvenAlter();
            // Called last, so that both fields are already assigned when the calculator receives
            // them.
            calculate();
        }

        public OutputBreakEvenAlter getOutput()
        {
            return output;
        }

        private void calculate()
        {
            // The calculator returns nothing here; it writes its results into the output passed
            // in.
            CalculatorBreakEvenAlter calc = new CalculatorBreakEvenAlter(input, output);
            calc.calculate();
        }
    }

    /// <summary>
    /// Holds the calculator inputs for one pension route. The constructor fills them from customer
    /// data, and the setters let callers override them before building the service.
    /// </summary>
    public class InputBreakEvenAlter : IInputBreakEvenAlter
    {
        /// <summary>
        /// These fields stay 0 or null only if init does not assign them; the constructor always
        /// runs init.
        /// </summary>
        private int geburtsjahr;
        private IListJN<Leistungsphase> leistungsphase;
        private decimal nettoBeitraegeAlleJahre;
        private int rentenbeginnjahr;

        public InputBreakEvenAlter(Kunde kunde, VersorgungswegRente versorgungsweg, VIPA vipa)
        {
            init(kunde, versorgungsweg, vipa);
        }

        public int getGeburtsjahr()
        {
            return geburtsjahr;
        }

        public int getRentenbeginnjahr()
        {
            return rentenbeginnjahr;
        }

        public decimal getNettoBeitraegeAlleJahre()
        {
            return nettoBeitraegeAlleJahre;
        }

        public IListJN<Leistungsphase> getLeistungsphase()
        {
            return leistungsphase;
        }

        private void init(Kunde kunde, VersorgungswegRente versorgungsweg, VIPA vipa)
        {
            // Only calendar years are kept, so the break-even age is worked out at whole-year
            // precision.
            geburtsjahr = kunde.getPerson(vipa).getGeburtsdatum().getYear();
            // Only the year of the route's start date is kept, so a start in any month of a year
            // is stored as just that year.
            rentenbeginnjahr = versorgungsweg.getRentenbeginnJahr().getYear();
            // Decimal is a value type, so this is copied at construction. Later changes to the
            // route's contributions do not appear here, unlike the benefit-phase list.
            nettoBeitraegeAlleJahre = versorgungsweg.getNettoBeitraege();
            // The list is held by reference, so changes to the route's benefit phase show up here.
            leistungsphase = versorgungsweg.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase();
        }


        public void setGeburtsjahr(int geburtsjahr)
        {
            this.geburtsjahr = geburtsjahr;
        }

        public void setRentenbeginnjahr(int rentenbeginnjahr)
        {
            this.rentenbeginnjahr = rentenbeginnjahr;
        }

        public void setNettoBeitraegeAlleJahre(decimal nettoBeitraegeAlleJahre)
        {
            this.nettoBeitraegeAlleJahre = nettoBeitraegeAlleJahre;
        }

        /// <summary>
        /// Replacing the list means the route's own benefit phase is no longer followed.
        /// </summary>
        public void setLeistungsphase(IListJN<Leistungsphase> leistungsphase)
        {
            this.leistungsphase = leistungsphase;
        }
    }

    /// <summary>
    /// Result holder written by the calculator. When breakEvenNichtErreicht is set, the age and
    /// year fields do not describe a reached point.
    /// </summary>
    public class OutputBreakEvenAlter : IOutputBreakEvenAlter
    {
        /// <summary>
        /// Each field keeps its default (0, false or null) until the calculator calls the matching
        /// setter.
        /// </summary>
        private int breakEvenAlter;
        private int breakEvenAnzahlJahre;
        private decimal breakEvenBruttoRentenSumme;
        private bool breakEvenNichtErreicht;
        private decimal breakEvenRentenSumme;
        private decimal breakEvenSteuerSozialversicherungsbelastungSumme;
        private decimal nettoBeitraegeAlleJahre;
        /// <summary>
        /// Pairs an int key with a decimal net pension value. It stays null unless the calculator
        /// sets it.
        /// </summary>
        private IListJN<KeyValuePairJN<int, decimal>> nettorenteAlleJahre;

        public void setNettoBeitraegeAlleJahre(decimal value)
        {
            nettoBeitraegeAlleJahre = value;
        }

        public void setNettorenteAlleJahre(IListJN<KeyValuePairJN<int, decimal>> value)
        {
            nettorenteAlleJahre = value;
        }

        public void setBreakEvenNichtErreicht(bool value)
        {
            breakEvenNichtErreicht = value;
        }

        public void setBreakEvenAlter(int value)
        {
            breakEvenAlter = value;
        }

        public void setBreakEvenAnzahlJahre(int value)
        {
            breakEvenAnzahlJahre = value;
        }

        public void setBreakEvenRentenSumme(decimal value)
        {
            breakEvenRentenSumme = value;
        }

        public void setBreakEvenBruttoRentenSumme(decimal value)
        {
            breakEvenBruttoRentenSumme = value;
        }

        public void setBreakEvenSteuerSozialversicherungsbelastungSumme(decimal value)
        {
            breakEvenSteuerSozialversicherungsbelastungSumme = value;
        }

        public decimal getNettoBeitraegeAlleJahre()
        {
            return nettoBeitraegeAlleJahre;
        }

        public IListJN<KeyValuePairJN<int, decimal>> getNettorenteAlleJahre()
        {
            return nettorenteAlleJahre;
        }

        /// <summary>
        /// Check this before reading the age and year getters.
        /// </summary>
        public bool isBreakEvenNichtErreicht()
        {
            return breakEvenNichtErreicht;
        }

        public int getBreakEvenAlter()
        {
            return breakEvenAlter;
        }

        public int getBreakEvenAnzahlJahre()
        {
            return breakEvenAnzahlJahre;
        }

        public decimal getBreakEvenRentenSumme()
        {
            return breakEvenRentenSumme;
        }

        public decimal getBreakEvenBruttoRentenSumme()
        {
            return breakEvenBruttoRentenSumme;
        }

        public decimal getBreakEvenSteuerSozialversicherungsbelastungSumme()
        {
            return breakEvenSteuerSozialversicherungsbelastungSumme;
        }
    }
}
