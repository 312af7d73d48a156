/*
 * Specialises Kapitalwerte for investment funds by overriding berechneKapital, which hands the
 * base class's input, output and VIPA to a RechnerKapitalInvestmentfonds and stores its results
 * for the base's Versorgungsweg.
 */
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Calc_Kapitalanlagen.OutPut.Types
{
    public class KapitalwerteInvestmentfonds : Kapitalwerte
    {
        #region Konstruktoren

        public KapitalwerteInvestmentfonds()
            : base()
        {

        }

        /// <summary>
        /// Passes all four arguments straight to the base constructor and adds no state of its own.
        /// </summary>
        public KapitalwerteInvestmentfonds(VersorgungswegeInput input, VersorgungswegeOutput output, Versorgungsweg versorgungsweg, VIPA vipa)
            : base(input, output, versorgungsweg, vipa)
        {
        }
        #endregion


        protected override void berechneKapital()
        {
            // A new calculator is built on each call from the base's current input, output and
            // VIPA. Six values are stored: capital value at pension start before and after tax,
            // and the shares from net contribution, other support, tax savings and interest.
            RechnerKapitalInvestmentfonds rechner = new RechnerKapitalInvestmentfonds(getInput(), getOutput(), getVIPA());

            setKapitalwertRentenBeginnJahrVorSteuer(rechner.berechneKapitalWertRentenBeginnJahrVorSteuer(getVersorgungsweg()));
            setKapitalwertRentenBeginnJahr(rechner.berechneKapitalWertRentenBeginnJahr(getVersorgungsweg()));

            setKapitalwertAnteilNettobeitrag(rechner.berechneKapitalwertAnteilNettobeitrag(getVersorgungsweg()));
            setKapitalwertAnteilSonstigeFoerderung(rechner.berechneKapitalwertAnteilSonstigeFoerderung(getVersorgungsweg()));
            setKapitalwertAnteilSteuerersparnis(rechner.berechneKapitalwertAnteilSteuerersparnis(getVersorgungsweg()));
            setKapitalwertAnteilZinsen(rechner.berechneKapitalwertAnteilZinsen(getVersorgungsweg()));
        }
    }
}
