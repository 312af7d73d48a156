using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using ZaldeNor.Calc_Pflege.Input.KernParameter;

namespace ZaldeNor.Calc_Pflege.Input
{
    /// <summary>
    /// Inputs for the care calculation: the situations per care level, the federal state, the care
    /// parameters and the year of the statutory benefits.
    /// </summary>
    public interface IInputPflegesituation
    {
        int getYear();

        Bundesland getBundesland();

        IPflegesituationGesamt getPflegesituationGesamt();

        KernParameterPflege getKernParameterPflege();
    }
}
