using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Steuerersparnis.Input
{
    /// <summary>
    /// Stellt die Person dar, die bei der Steuerersparnis berücksichtigt werden soll
    /// </summary>
    public interface IInputPersonSteuerersparnis
    {
        /// <summary>
        /// Health-insurance status and the pension start date decide which income list applies.
        /// </summary>
        Krankenversicherung getStatusKrankenversicherung();

        DateTimeJN getRentenbeginnDatum();

        IListJN<BetragDatum> getEinnahmenPflichtGesetzlichKrankenversichert();

        /// <summary>
        /// A single Betrag, while the income is a list of amount-date pairs.
        /// </summary>
        Betrag getGesetzlicheAltersrente();

    }
}
