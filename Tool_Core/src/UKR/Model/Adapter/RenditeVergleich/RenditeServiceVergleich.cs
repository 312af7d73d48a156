/*
 * Splits a return into pre-tax, tax reduction and after-tax parts once at construction, using the
 * flat tax rate from the input.
 */
using EvraRia.Util;
using Tool_Core.UKR.Types.Enums;

namespace Tool_Core.UKR.Model.Adapter.RenditeVergleich
{
    public class RenditeServiceVergleich
    {
        private readonly IInputRenditeVergleich inputRendite;

        private readonly IOutputRenditeVergleich outputRendite;

        public RenditeServiceVergleich(IInputRenditeVergleich inputRendite)
        {
            this.outputRendite = new OutputRenditeVergleich();
            this.inputRendite = inputRendite;
            calculate();
        }

        public IOutputRenditeVergleich getOutputRendite()
        {
            return outputRendite;
        }

        private void calculate()
        {
            decimal renditeVorSteuer = 0;
            decimal renditeMinderungSteuer = 0;
            decimal renditeNachSteuer = 0;
            // Only a tax rate below 1 together with a non-negative net return is processed;
            // otherwise all three results are 0. The rate below 1 keeps the divisor in the
            // grossing-up branch positive.
            if (inputRendite.getAbschlagssteuersatzgesamt() < 1 && inputRendite.getNettorendite() >= 0)
            {


                if (inputRendite.getRenditevorgabe() == Renditevorgabe.eingegeben)
                {

                    // When the option is eingegeben, the net return is grossed up: 0.03 with rate
                    // 0.25 gives 0.04 before tax, a reduction of 0.01 and 0.03 after tax.
                    renditeVorSteuer = inputRendite.getNettorendite()
                            / (1 - inputRendite.getAbschlagssteuersatzgesamt());
                    renditeMinderungSteuer = renditeVorSteuer * inputRendite.getAbschlagssteuersatzgesamt();
                    renditeNachSteuer = renditeVorSteuer - renditeMinderungSteuer;

                }
                else
                {
                    // Otherwise the individual pre-tax return is used directly; 0.04 with rate
                    // 0.25 gives a reduction of 0.01 and 0.03 after tax. The net return must still
                    // be non-negative to reach this branch.
                    renditeVorSteuer = inputRendite.getIndividuelleRenditeVorSteuer();
                    renditeMinderungSteuer = inputRendite.getIndividuelleRenditeVorSteuer()
                            * inputRendite.getAbschlagssteuersatzgesamt();
                    renditeNachSteuer = inputRendite.getIndividuelleRenditeVorSteuer() - renditeMinderungSteuer;
                }


            }

            outputRendite.setRenditeMinderungSteuer(renditeMinderungSteuer);
            outputRendite.setRenditeNachSteuer(renditeNachSteuer);
            outputRendite.setRenditeVorSteuer(renditeVorSteuer);
        }
    }
}
