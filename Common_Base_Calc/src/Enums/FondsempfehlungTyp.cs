namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Kind of fund recommendation.
    /// </summary>
    public enum FondsempfehlungTyp
    {
        KEINEEMPFEHLUNG = 0
    }
}
