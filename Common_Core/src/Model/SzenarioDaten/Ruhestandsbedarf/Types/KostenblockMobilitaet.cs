/*
 * Mobility cost block: its detail map holds seven expense kinds, from insurance and fuel to public
 * transport, and each one starts with an amount of zero.
 */
using System;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Enums;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types {
    [Serializable]
    public class KostenblockMobilitaet : Kostenblock {

        /// <summary>
        /// Clearing the map first means both construction and resetDetailkosten leave exactly these
        /// seven keys. Entered amounts are discarded.
        /// </summary>
        protected override void initDetailkosten() {
            getDetailkosten().getAusgaben().clear();
            getDetailkosten().getAusgaben().put(Ausgabenart.Versicherung, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Steuer, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Inspektion, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Kraftstoff, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Fahrzeugkosten, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.OeffentlicheVerkehrsmittel, new Ausgabe());
            getDetailkosten().getAusgaben().put(Ausgabenart.Sonstiges, new Ausgabe());
        }
    }
}
