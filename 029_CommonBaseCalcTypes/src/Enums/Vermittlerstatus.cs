namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Values 0 to 5 are explicit, so stored codes stay stable.
    /// </summary>
    public enum Vermittlerstatus
    {
        Ausschliesslichkeitsvertreter = 0,
        Mehrfachagent = 1,
        Makler = 2,
        Versicherungsvertreter = 3,
        Versicherungsberater = 4,
        Versicherungsvertreter341 = 5
    }
}
