using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.BruttoNetto
{
    /// <summary>
    /// Input for a gross-to-net calculation; getBerechnungsOption tells which direction the
    /// calculation runs.
    /// </summary>
    public interface IInputBruttoNetto
    {
        BerechnungsOptionBruttoNetto getBerechnungsOption();

        decimal getBrutto();

        DateTimeJN getBerechnungsdatum();

        Zahlungsweise getZahlungsweise();

        Bundesland getBundesland();

        /// <summary>
        /// Factor for the factor-based tax procedure, read together with the tax class.
        /// </summary>
        decimal getFaktorF();

        bool isKirchensteuer();

        decimal getKinderfreibetrag();

        Lohnsteuerklasse getSteuerklasse();

        decimal getFreibetrag();

        decimal getHinzu();

        DateTimeJN getGeburtsdatum();

        Krankenversicherung getStatusKrankenversicherung();

        Berufsgruppe getBerufsgruppe();

        Pflichtversorgung getPflichtversorgung();

        bool isKinder();
    
        /// <summary>
        /// Health and care insurance contribution amount, for cases where it is given rather than
        /// derived.
        /// </summary>
        decimal getBeitragKVPV();
    
    }

    /// <summary>
    /// Brutto starts from gross pay, Netto starts from net pay.
    /// </summary>
    public enum BerechnungsOptionBruttoNetto
    {
        Brutto,
        Netto,

        // As the gross/net calculator (Common_UI Brutto_Netto) names them: with the pay included in the
        // entered gross the service computes the net (Netto); with the pay added on top of the
        // entered net it searches the gross (Brutto).
        VERGUETUNG_BRUTTO_INCLUDIERT = Netto,
        VERGUETUNG_BRUTTO_ZUZUEGLICH = Brutto
    }
}
