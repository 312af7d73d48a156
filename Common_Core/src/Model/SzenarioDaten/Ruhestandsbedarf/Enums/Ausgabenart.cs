/*
 * Lists 35 expense kinds with implicit values 0 to 34 in declaration order. Inserting or
 * reordering members shifts the numbers of all later members, which matters wherever they are
 * stored as integers.
 */
namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Enums
{
    public enum Ausgabenart
    {
        Heizung,
        Strom,
        Wasser,
        Versicherung,
        Grundsteuer,
        Abfallgebuehren,
        Kaminkehrer,
        Sonstiges,
        Nahrung,
        Kleidung,
        Koerperpflege,
        Telekommunikation,
        Gez,
        Dienstleistungen,
        Steuer,
        Inspektion,
        Kraftstoff,
        Fahrzeugkosten,
        OeffentlicheVerkehrsmittel,
        Reisen,
        Shopping,
        Sport,
        Restaurantbesuche,
        Veranstaltungsbesuche,
        FilmMusik,
        Hobby,
        Literatur,
        Zusatzbeitraege,
        ZuzahlungenMedikamente,
        ZuzahlungenHilfen,
        AerztlicheDienstleistungen,
        Zahnersatz,
        Krankentransporte,
        KrankenhausKur,
        AlternativeBehandlung
    }
}
