/*
 * Lists intermediary statuses numbered 0 to 5. Each mixed-case name has an upper-case twin with
 * the same value.
 */
namespace Common_Base_Calc.Types.Enums
{
    public enum Vermittlerstatus
    {
        Ausschliesslichkeitsvertreter = 0,
        Mehrfachagent = 1,
        Makler = 2,
        Versicherungsvertreter = 3,
        Versicherungsberater = 4,
        Versicherungsvertreter341 = 5,

        // Further names for the values above, as the callers and saved files use them.
        AUSSCHLIESSLICHKEIT = Ausschliesslichkeitsvertreter,
        AUSSCHLIESSLICHKEITSVERTRETER = Ausschliesslichkeitsvertreter,
        MAKLER = Makler,
        MEHRFACHAGENT = Mehrfachagent,
        VERSICHERUNGSBERATER = Versicherungsberater,
        VERSICHERUNGSVERTRETER = Versicherungsvertreter,
        VERSICHERUNGSVERTRETER_341 = Versicherungsvertreter341,
        VERSICHERUNGSVERTRETER_34d_1_GEWO = Versicherungsvertreter341
    }
}
