/*
 * Bundles the inputs of a care calculation for IInputPflegesituation: the overall care situation,
 * the federal state, the care core parameters and the year. Each is taken once in the constructor
 * and handed back unchanged by its getter; nothing is computed or checked.
 */
using ZaldeNor.Calc_Pflege.Input;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Types.Enums;
using ZaldeNor.Calc_Pflege.Input.KernParameter;

namespace Common_Core.Model.Adapter.Pflege
{
    public class PflegeAdapter : IInputPflegesituation
    {
        private readonly Bundesland bundesland;
        private readonly KernParameterPflege kernParameterPflege;
        private readonly IPflegesituationGesamt pflegesituationGesamt;
        private readonly int year;

        /// <summary>
        /// No null checks are made, and since every field is readonly the getters return the
        /// constructor arguments for the object's whole life.
        /// </summary>
        public PflegeAdapter(IPflegesituationGesamt pflegesituationGesamt, Bundesland bundesland, KernParameterPflege kernParameterPflege, int year)
        {
            this.pflegesituationGesamt = pflegesituationGesamt;
            this.bundesland = bundesland;
            this.kernParameterPflege = kernParameterPflege;
            this.year = year;
        }

        public int getYear()
        {
            return year;
        }

        public Bundesland getBundesland()
        {
            return bundesland;
        }

        public IPflegesituationGesamt getPflegesituationGesamt()
        {
            return pflegesituationGesamt;
        }

        public KernParameterPflege getKernParameterPflege()
        {
            return kernParameterPflege;
        }
    }
}
