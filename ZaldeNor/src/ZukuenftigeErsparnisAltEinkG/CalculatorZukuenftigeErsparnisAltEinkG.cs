using System;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.ZukuenftigeErsparnisAltEinkG
{
    /// <summary>
    /// Works out, per contribution year, the tax saved on the pension expenses that become
    /// deductible beyond those of the base year, at the marginal rate of the savings phase.
    /// </summary>
    public class CalculatorZukuenftigeErsparnisAltEinkG
    {
        private readonly IInputZukuenftigeErsparnisAltEinkG input;
        private readonly IOutputZukuenftigeErsparnisAltEinkG output;

        public CalculatorZukuenftigeErsparnisAltEinkG(IInputZukuenftigeErsparnisAltEinkG input,
            IOutputZukuenftigeErsparnisAltEinkG output)
        {
            this.input = input;
            this.output = output;
        }

        public void calculate()
        {
            IListJN<BetragDatum> ersparnisAlleJahre = new ListJN<BetragDatum>();
            decimal summe = 0;
            foreach (BetragDatum aufwendungen in input.getAbzugsfaehigenAltersvorsorgeaufwendungenAlleJahre())
            {
                // Example: 4000 deductible against 2500 in the base year at a 30% rate saves 450.
                // A year below the base year saves nothing.
                decimal mehrAufwendungen = Math.Max(0, aufwendungen.getBetragswert() - input.getAbzugsfaehigenAltersvorsorgeaufwendungenBasisjahr());
                decimal ersparnis = MathUtilsJN.roundDefault(mehrAufwendungen * input.getGrenzsteuersatzAnsparphase());
                ersparnisAlleJahre.add(new BetragDatum(ersparnis, aufwendungen.getDatum()));
                summe += ersparnis;
            }
            output.setErsparnisAltEinkGAlleJahre(ersparnisAlleJahre);
            output.setSummeErsparnisAltEinkG(summe);
            output.setDurchschnittErsparnisAltEinkG(ersparnisAlleJahre.size() == 0 ? 0 : MathUtilsJN.roundDefault(summe / ersparnisAlleJahre.size()));
        }
    }
}
