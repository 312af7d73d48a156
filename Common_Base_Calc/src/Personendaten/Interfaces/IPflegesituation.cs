/*
 * Holds one care-level scenario as decimal amounts: the cost parts and their total, statutory and
 * private benefits, and other income. It also has income totals and care gaps for both the
 * existing state (Bestand) and the planned one (Umsetzung), plus a gap over the full care period.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface IPflegesituation
    {
        System.Decimal getPflegekosten();

        void setPflegekosten(System.Decimal pflegekosten);

        System.Decimal getKostenVerpflegungUnterkunft();

        void setKostenVerpflegungUnterkunft(System.Decimal kostenVerpflegungUnterkunft);

        System.Decimal getInvestitionskosten();

        void setInvestitionskosten(System.Decimal investitionskosten);

        /// <summary>
        /// Every total has its own setter, so the interface does not promise that
        /// GesamtkostenPflege equals the sum of care, board and investment costs. Callers who set
        /// the parts must also keep the total in step.
        /// </summary>
        System.Decimal getGesamtkostenPflege();

        void setGesamtkostenPflege(System.Decimal gesamtkostenPflege);

        System.Decimal getLeistungenGesetzlichePflegeversicherung();

        void setLeistungenGesetzlichePflegeversicherung(System.Decimal leistungenGesetzlichePflegeversicherung);

        System.Decimal getLeistungenPrivatePflegeversicherungBestand();

        void setLeistungenPrivatePflegeversicherungBestand(System.Decimal leistungenPrivatePflegeversicherungBestand);

        System.Decimal getLeistungenPrivatePflegeversicherungUmsetzung();

        void setLeistungenPrivatePflegeversicherungUmsetzung(System.Decimal leistungenPrivatePflegeversicherungUmsetzung);

        System.Decimal getSonstigeEinnahmen();

        void setSonstigeEinnahmen(System.Decimal sonstigeEinnahmen);

        /// <summary>
        /// The Bestand and Umsetzung totals differ in their private-care term: Bestand pairs with
        /// LeistungenPrivatePflegeversicherungBestand, and Umsetzung pairs with the Umsetzung
        /// benefit.
        /// </summary>
        System.Decimal getEinnahmenGesamtBestand();

        void setEinnahmenGesamtBestand(System.Decimal einnahmenGesamtBestand);

        System.Decimal getEinnahmenGesamtUmsetzung();

        void setEinnahmenGesamtUmsetzung(System.Decimal einnahmenGesamtUmsetzung);

        /// <summary>
        /// The care gaps are stored values, just like the totals. A caller that changes costs or
        /// income must reset the gaps as well.
        /// </summary>
        System.Decimal getPflegelueckeBestand();

        void setPflegelueckeBestand(System.Decimal pflegelueckeBestand);

        System.Decimal getPflegelueckeUmsetzung();

        void setPflegelueckeUmsetzung(System.Decimal pflegelueckeUmsetzung);

        /// <summary>
        /// This is kept apart from the per-year gaps, and the care period for it comes from
        /// IPflegesituationGesamt.getPflegedauerJahre.
        /// </summary>
        System.Decimal getPflegelueckeUeberPflegedauer();

        void setPflegelueckeUeberPflegedauer(System.Decimal pflegelueckeUeberPflegedauer);
    }
}
