/*
 * Declares the contract for a basic pension (Rürup) route: one method that takes every savings,
 * cost, product, timing and tax-saving value as a separate argument and returns a
 * VersorgungswegeOutput.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Zeitdaten.Output;

namespace ZaldeNor.Calc_Base_Versorgungswege
{
    /// <summary>
    /// Calculates a basic pension (Rürup) route for one person; the caller's mapper fills the input
    /// from its customer.
    /// </summary>
    public interface IVersorgungswegRuerup
    {
        /// <summary>
        /// Callers must pass all arguments in this exact order, since there is no input object.
        /// Several arguments come as a bool next to a value: bruttorenteIstBekannt with
        /// bruttorenteBekanntRentenbeginnjahr, kapitalwertRentenBeginnjahrIstBekannt with
        /// kapitalwertRentenBeginnjahrBekannt, fentatiaAnteilVorhanden with anteilFentatiaFonds,
        /// and sparleistungFuerAlleJahreGegeben with sparleistungAlleJahre. customerParameter is
        /// typed object, so the signature puts no type on it.
        /// </summary>
        VersorgungswegeOutput berechneBasisrente(VIPA vipa, Betrag sparleistung, decimal zinsAnsparphase, decimal zinsLeistungsphase,
                                            decimal rentensteigerung, int rentensteigerungsfreieJahre,
                                            DateTimeJN rentenbeginnjahr, bool bruttorenteIstBekannt, decimal bruttorenteBekanntRentenbeginnjahr,
                                            bool kapitalwertRentenBeginnjahrIstBekannt, decimal kapitalwertRentenBeginnjahrBekannt, decimal verwaltungskostenSatz,
                                            decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, decimal ausgabeaufschlagSatz,
                                            ProduktVariante? produktVariante, int beitragsZahlungsdauer, decimal einmalbeitrag,
                                            Beitragsvariante beitragsvariante, decimal anteilFentatiaFonds, bool fentatiaAnteilVorhanden, bool berechneOBVARA,
                                            DateTimeJN versicherungsbeginn, object customerParameter, bool beitragsZahlungsdauerKuerzen,
                                            SetzungAnsparjahre setzungsansparjahre, IOutputZeitdaten zeitdatenAnsparphase,
                                            bool sparleistungFuerAlleJahreGegeben, IListJN<BetragDatum> sparleistungAlleJahre,
                                            bool berechneMitZukuenftigeErsparnisAltEinkG,
                                            decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
                                            decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, string fendeDorCode,
                                            MapJN<string, int> valberelCustomFonds, bool veryDirtyHackVALBEREL);
    }
}
