/*
 * Three contract kinds numbered 0 to 2, with GEZILLMERT as the default.
 */
namespace Common_Base_Calc.Types.Enums
{
    public enum RiesterVertragsart
    {
        GEZILLMERT = 0,
        UNGEZILLMERT = 1,
        BASISRENTE = 2
    }
}
