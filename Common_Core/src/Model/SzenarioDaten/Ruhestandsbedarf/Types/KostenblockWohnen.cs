/*
 * Housing cost block: its detail map holds eight expense kinds, such as heating, electricity,
 * water and property tax, and each one starts with an amount of zero.
 */
using System;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Enums;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types {
    [Serializable]
    public class KostenblockWohnen : Kostenblock {

        /// <summary>
        /// Clearing the map first means both construction and resetDetailkosten leave exactly these
        /// eight keys with fresh items. Entered amounts are discarded.
        /// </summary>
        protected override void initDetailkosten() {
            getDetailkosten().getAusgaben().clear();
            getDetailkosten().getAusgaben().put(Ausgabenart.Abfallgebuehren, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Grundsteuer, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Heizung, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Kaminkehrer, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Sonstiges, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Strom, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Versicherung, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Wasser, new Ausgabe());
        }
    }
}
