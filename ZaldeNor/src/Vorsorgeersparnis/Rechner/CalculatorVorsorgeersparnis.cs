using EvraRia.Util;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Vorsorgeersparnis.Input;
using ZaldeNor.Vorsorgeersparnis.Output;

namespace ZaldeNor.Vorsorgeersparnis.Rechner
{
    /// <summary>
    /// Works out the health and care contributions, the taxable part, the tax and the net amount of
    /// one person's statutory old-age pension, taxed once by the yield share of the retirement age
    /// (rules before the retirement income act, AltEinkG) and once by the cohort share (after it).
    /// </summary>
    public class CalculatorVorsorgeersparnis
    {
        /// <summary>
        /// Year whose tax parameters stand for the rules before the AltEinkG: the earliest set.
        /// </summary>
        private const int JAHR_VOR_ALTEINKG = 2004;

        private readonly IInputVorsorgeersparnis input;
        private readonly IOutputDatenVorsorgeersparnis output;

        public CalculatorVorsorgeersparnis(IInputVorsorgeersparnis inputVorsorgeersparnis,
            IOutputDatenVorsorgeersparnis outputDatenVorsorgeersparnis)
        {
            input = inputVorsorgeersparnis;
            output = outputDatenVorsorgeersparnis;
        }

        public void calculate()
        {
            decimal rente = input.getGesetzlicheAltersrente();
            output.setGesetzlicheAltersrente(rente);

            decimal sozialversicherung = MathUtilsJN.roundDefault(rente * input.getSatzKrankenPflegeVersicherung());
            output.setSozialversicherungGesetzlicheAltersrente(sozialversicherung);

            // Example: 20000 at 65 gives 18% = 3600 taxable before, and a cohort share of 0.8 gives
            // 16000 taxable after the AltEinkG.
            decimal steuerpflichtigVor = MathUtilsJN.roundDefault(rente *
                KernparameterST.getKernparameter(JAHR_VOR_ALTEINKG).getErtragsanteilSatz(input.getAlterGewuenschterRenteneintrittGRV()));
            decimal steuerpflichtigNach = MathUtilsJN.roundDefault(rente * input.getKohortensteuerSatz());
            output.setSteuerpflichtigeGesetzlicheAltersrente_VorAltEinkG(steuerpflichtigVor);
            output.setSteuerpflichtigeGesetzlicheAltersrente_NachAltEinkG(steuerpflichtigNach);

            decimal steuerVor = MathUtilsJN.roundDefault(steuerpflichtigVor * input.getSteuersatzImAlter());
            decimal steuerNach = MathUtilsJN.roundDefault(steuerpflichtigNach * input.getSteuersatzImAlter());
            output.setSteuerBelastungGesetzlicheAltersrente_VorAltEinkG(steuerVor);
            output.setSteuerBelastungGesetzlicheAltersrente_NachAltEinkG(steuerNach);

            output.setNettorenteGesetzlicheAltersrente_VorAltEinkG(rente - sozialversicherung - steuerVor);
            output.setNettorenteGesetzlicheAltersrente_NachAltEinkG(rente - sozialversicherung - steuerNach);
        }
    }
}
