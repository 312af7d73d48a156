/*
 * Health cost block: its detail map holds nine expense kinds, such as additional contributions,
 * co-payments and dental work, and each one starts with an amount of zero.
 */
using System;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Enums;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types {
    [Serializable]
    public class KostenblockGesundheit : Kostenblock {

        /// <summary>
        /// Clearing the map first means both construction and resetDetailkosten leave exactly these
        /// nine keys with fresh zero-amount items. Any amounts entered before are discarded.
        /// </summary>
        protected override void initDetailkosten() {
            getDetailkosten().getAusgaben().clear();
            getDetailkosten().getAusgaben().put(Ausgabenart.Zusatzbeitraege, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.ZuzahlungenMedikamente, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.ZuzahlungenHilfen, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.AerztlicheDienstleistungen, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Zahnersatz, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Krankentransporte, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.KrankenhausKur, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.AlternativeBehandlung, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Sonstiges, new Ausgabe());
        }
    }
}
