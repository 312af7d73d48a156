namespace ZaldeNor.Calc_BruttoNetto
{
    /// <summary>
    /// Input for CalculatorBruttoNetto: the income and the direction of the conversion.
    /// </summary>
    public interface IInputBruttoNetto
    {
        bool isBerechnungBruttoAusNetto();

        decimal getEinkommen();
    }
}
