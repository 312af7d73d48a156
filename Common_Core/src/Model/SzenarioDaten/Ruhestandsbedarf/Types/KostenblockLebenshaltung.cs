/*
 * Living-cost block: its detail map holds eight expense kinds, such as food, clothing and
 * insurance, and each one starts with an amount of zero.
 */
using System;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Enums;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types {
    [Serializable]
    public class KostenblockLebenshaltung : Kostenblock {

        /// <summary>
        /// Clearing the map first means both construction and resetDetailkosten leave exactly these
        /// eight keys with fresh items. Entered amounts are discarded.
        /// </summary>
        protected override void initDetailkosten() {
            getDetailkosten().getAusgaben().clear();
            getDetailkosten().getAusgaben().put(Ausgabenart.Nahrung, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Kleidung, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Koerperpflege, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Telekommunikation, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Gez, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Versicherung, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Dienstleistungen, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Sonstiges, new Ausgabe());
        }
    }
}
