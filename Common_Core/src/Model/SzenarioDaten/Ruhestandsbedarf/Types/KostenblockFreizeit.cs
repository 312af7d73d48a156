/*
 * Leisure cost block: its detail map holds nine expense kinds, from travel to miscellaneous, and
 * each one starts with an amount of zero.
 */
using System;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Enums;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types {
    [Serializable]
    public class KostenblockFreizeit : Kostenblock {

        /// <summary>
        /// Clearing the map first means both construction and resetDetailkosten leave exactly these
        /// nine keys with fresh items. Any other entries and all entered amounts are removed.
        /// </summary>
        protected override void initDetailkosten() {
            getDetailkosten().getAusgaben().clear();
            getDetailkosten().getAusgaben().put(Ausgabenart.Reisen, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Shopping, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Sport, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Restaurantbesuche, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Veranstaltungsbesuche, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.FilmMusik, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Hobby, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Literatur, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Sonstiges, new Ausgabe());
        }
    }
}
