/*
 * Defines payment frequencies as an enum of seven distinct values, MONATLICH at 0 through Tag at
 * 6, followed by aliases that only reuse those values. Because aliases share numbers, a switch can
 * carry only one case label per value, and turning a value back into a name may return any of its
 * aliases.
 */
namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// There are no explicit values, so the numbers follow declaration order from 0; reordering
    /// members changes them.
    /// </summary>
    public enum Zahlungsweise
    {
        /// <summary>
        /// MONATLICH gets 0 implicitly and is the default; counting on, JAEHRLICH is 3 and Tag is
        /// 6.
        /// </summary>
        MONATLICH,
        VIERTELJAEHRLICH,
        HALBJAEHRLICH,
        JAEHRLICH,
        EINMALZAHLUNG,
        EinmalUndSonstige,
        Tag,

        // Further names for the values above, as the callers and saved files use them.
        ANZAHLUNG_VORSCHUESSIG = EINMALZAHLUNG,
        EINMAL = EINMALZAHLUNG,
        Eine = EINMALZAHLUNG,
        Einmalbeitrag = EINMALZAHLUNG,
        Einmalzahlung = EINMALZAHLUNG,
        Jahresende = EINMALZAHLUNG,
        ONEOFF = EINMALZAHLUNG,
        einmalBeitrag = EINMALZAHLUNG,
        einmalZahlung = EINMALZAHLUNG,
        einmalig = EINMALZAHLUNG,
        HALBYEARLY = HALBJAEHRLICH,
        Halbjaehrlich = HALBJAEHRLICH,
        /// <summary>
        /// Halbjährlich contains an umlaut, which C# allows in identifiers.
        /// </summary>
        Halbjährlich = HALBJAEHRLICH,
        halbjaehrlich = HALBJAEHRLICH,
        EinmalImJahr = JAEHRLICH,
        J = JAEHRLICH,
        JAEHRLICHE = JAEHRLICH,
        JAEHRLICH_NACHSCHUESSIG = JAEHRLICH,
        JAHRLICH = JAEHRLICH,
        Jaehrlich = JAEHRLICH,
        Jahr = JAEHRLICH,
        Jahreszahlung = JAEHRLICH,
        Jahrlich = JAEHRLICH,
        YEARLY = JAEHRLICH,
        jaehrlich = JAEHRLICH,
        /// <summary>
        /// Jahresanfang maps to MONATLICH, value 0, not to JAEHRLICH.
        /// </summary>
        Jahresanfang = MONATLICH,
        M = MONATLICH,
        MONATSLOHN = MONATLICH,
        Monat = MONATLICH,
        Monatlich = MONATLICH,
        Monatszahlung = MONATLICH,
        monatlich = MONATLICH,
        QUARTAL = VIERTELJAEHRLICH,
        QUARTALSWEISE = VIERTELJAEHRLICH,
        QUARTERLY = VIERTELJAEHRLICH,
        Quartal = VIERTELJAEHRLICH,
        Quartalsweise = VIERTELJAEHRLICH,
        VIERTELJAHRLICH = VIERTELJAEHRLICH,
        Vierteljaehrlich = VIERTELJAEHRLICH,
        quartalsweise = VIERTELJAEHRLICH,
        viertelJaehrlich = VIERTELJAEHRLICH,
        vierteljaehrlich = VIERTELJAEHRLICH
    }
}
