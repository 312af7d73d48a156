/*
 * Cost items of detailed entry; the default value is HEIZUNG.
 */
namespace Tool_Core.ELLEREL.Types {
    public enum NebenkostenTypDetailliert {
        HEIZUNG, STROM, WASSER, VERSICHERUNG, GRUNDSTEUER, ABFALLGEBUEHREN, KAMINKEHRER, SONSTIGES
    }
}
