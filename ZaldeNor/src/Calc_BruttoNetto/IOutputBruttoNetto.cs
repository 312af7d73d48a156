/*
 * Receives the gross-net conversion results through one setter per amount: gross and net income
 * and three social insurance contributions.
 */
namespace ZaldeNor.Calc_BruttoNetto
{
    /// <summary>
    /// Results of CalculatorBruttoNetto, rounded to 2 places.
    /// </summary>
    public interface IOutputBruttoNetto
    {
        void setBruttoeinkommen(decimal value);

        void setNettoeinkommen(decimal value);

        void setArbeitslosenversicherung(decimal value);

        void setRentenversicherung(decimal value);

        void setKrankenPflegeVersicherung(decimal value);
    }
}
