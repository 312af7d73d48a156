/*
 * Computes gross and net income for one input, in either direction. The constructor fixes the
 * starting point: in gross mode it stores the amount as gross, and in net mode it searches for the
 * matching gross by bisection. calculate then runs the social insurance and net steps on the
 * current gross. It writes gross, net and the three ag contribution fields to the output, each
 * passed through MathUtilsJN.round with 2.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Calc_BruttoNetto
{
    public class CalculatorBruttoNetto
    {

        private IInputBruttoNetto input;
        private IOutputBruttoNetto output;

        private decimal bruttoeinkommen;
        private decimal nettoeinkommen;


        private decimal agArbeitslosenversicherung;
        private decimal agRentenversicherung;
        private decimal agKrankenPflegeVersicherung;

        public CalculatorBruttoNetto(IInputBruttoNetto input, IOutputBruttoNetto output) 
        {
            this.input = input;
            this.output = output;
            // Runs during construction, so switching the input to net-to-gross mode after the
            // instance exists has no effect on it.
            this.initEinkommen();
        }

        public void calculate()
        {
            this.calculateSozialversicherung();

            this.calculateNettoeinkommen();


            output.setBruttoeinkommen(MathUtilsJN.round(this.bruttoeinkommen, 2));
            output.setNettoeinkommen(MathUtilsJN.round(this.nettoeinkommen, 2));
            output.setArbeitslosenversicherung(
                MathUtilsJN.round(this.agArbeitslosenversicherung, 2));
            output.setRentenversicherung(
                MathUtilsJN.round(this.agRentenversicherung, 2));
            output.setKrankenPflegeVersicherung(
                MathUtilsJN.round(this.agKrankenPflegeVersicherung, 2));
        }

        private void initEinkommen()
        {
            if (this.input.isBerechnungBruttoAusNetto())
            {
                this.bruttoeinkommen = 0.0M;
                this.nettoeinkommen = this.input.getEinkommen();
                this.calculateBruttoAusNettoeinkommen();
            }
            else
            {
                this.bruttoeinkommen = this.input.getEinkommen();
                this.nettoeinkommen = 0.0M;
            }
        }


        private void calculateSozialversicherung()
        {
        }

        private void calculateNettoeinkommen()
        {
        }

        private void calculateBruttoAusNettoeinkommen()
        {

            // Holds the target net income, because each calculateNettoeinkommen call in the loop
            // overwrites this.nettoeinkommen.
            decimal lastBrutto = this.nettoeinkommen; // NOSONAR
            // The gross search interval is net to 3 × net, e.g. a net of 2000 searches between
            // 2000 and 6000 and starts at 4000.
            decimal maxBrutto = this.nettoeinkommen * 3;
            decimal minBrutto = this.nettoeinkommen;


            bool abbruch = false;

            int counter = 0;

            decimal last = 0M;

            while (!abbruch)
            {
                counter++;

                this.bruttoeinkommen = (maxBrutto + minBrutto) / 2;

                this.calculateSozialversicherung();

                this.calculateNettoeinkommen();

                // Stops when two successive net results agree after MathUtilsJN.round with 3,
                // after more than 1000 passes, or when the net equals the target. A net above the
                // target lowers the upper bound; a net below it raises the lower bound.
                if (MathUtilsJN.round(last, 3) == MathUtilsJN.round(this.nettoeinkommen, 3)
                        || counter > 1000)
                {
                    abbruch = true;
                }
                else if (this.nettoeinkommen > lastBrutto)
                {
                    maxBrutto = this.bruttoeinkommen;
                }
                else if (this.nettoeinkommen < lastBrutto)
                {
                    minBrutto = this.bruttoeinkommen;
                }
                else
                {
                    abbruch = true;
                }

                last = this.nettoeinkommen;

            }

        }

    }
}
