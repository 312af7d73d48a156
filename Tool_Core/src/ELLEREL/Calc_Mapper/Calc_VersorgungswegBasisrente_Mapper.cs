/*
 * Computes a Basisrente by filling a fresh VersorgungswegeInput through the base mapper's
 * fillBasisRenteInput and then adjusting it from the customer's ELLEREL scenario. If that scenario
 * holds a contribution start year, the person's Beitragsbeginn is set to the first of January of
 * that year. The finished input then goes to RentenRechner.getBasisrente, whose output is returned
 * unchanged. The scenario is read from the customer held by the base class, so the base mapper
 * must have a customer whose scenario is an ELLERELSzenario before this method runs.
 */
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Renten.OutPut;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Tool_Core.ELLEREL.Calc_Mapper
{
    public class Calc_VersorgungswegBasisrente_Mapper : Common_Core.Model.Calc_Mapper.Calc_VersorgungswegBasisrente_Mapper
    {
        /// <summary>
        /// Only part of the parameter list reaches the calculation: the values forwarded to
        /// fillBasisRenteInput, plus the contribution start year read from the scenario rather than
        /// from any parameter.
        /// </summary>
        public override ZaldeNor.Calc_Base_Versorgungswege.OutPut.VersorgungswegeOutput berechneBasisrente(
            VIPA vipa,
            Betrag sparleistung,
            decimal zinsAnsparphase,
            decimal zinsLeistungsphase,
            decimal rentensteigerung,
            int rentensteigerungsfreieJahre,
            DateTimeJN rentenbeginnjahr,
            bool bruttorenteIstBekannt,
            decimal bruttorenteBekanntRentenbeginnjahr,
            bool kapitalwertRentenBeginnjahrIstBekannt,
            decimal kapitalwertRentenBeginnjahrBekannt,
            decimal verwaltungskostenSatz,
            decimal abschlusskostenSatz,
            int anzahlVerteiljahre,
            Zahlungsweise zahlungsweise,
            decimal ausgabeaufschlagSatz,
            ProduktVariante? produktVariante,
            int beitragsZahlungsdauer,
            decimal einmalbeitrag,
            Beitragsvariante beitragsvariante,
            decimal anteilFentatiaFonds,
            bool fentatiaAnteilVorhanden,
            bool berechneNettobeitrag,
            DateTimeJN versicherungsbeginn,
            object customerParameter,
            bool beitragsZahlungsdauerKuerzen,
            SetzungAnsparjahre setzungAnsparjahre,
            ZaldeNor.Zeitdaten.Output.IOutputZeitdaten zeitdatenAnsparphase,
            bool sparleistungFuerAlleJahreGegeben,
            IListJN<BetragDatum> sparleistungAlleJahre,
            bool berechneMitZukuenftigeErsparnisAltEinkG,
            decimal gesamtersparnis,
            IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
            decimal gesamtErsparnisSchnitt,
            decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
            string fendeDorCode,
            MapJN<string, int> valberelCustomFonds,
            bool veryDirtyHackVALBEREL)
        {
            // The empty object is handed to fillBasisRenteInput, and the reference that call
            // returns replaces it, so every later step works on the returned instance.
            var versorgungswegInput = new VersorgungswegeInput();

            // The literal false is passed in the position that follows ausgabeaufschlagSatz.
            // produktVariante, beitragsvariante, anteilFentatiaFonds, fentatiaAnteilVorhanden,
            // berechneNettobeitrag, customerParameter, beitragsZahlungsdauerKuerzen and the fund
            // parameters are not passed on here.
            versorgungswegInput = base.fillBasisRenteInput(
                vipa, sparleistung, zinsAnsparphase, zinsLeistungsphase,
                rentensteigerung, rentensteigerungsfreieJahre, versorgungswegInput,
                rentenbeginnjahr, bruttorenteIstBekannt,
                bruttorenteBekanntRentenbeginnjahr,
                kapitalwertRentenBeginnjahrIstBekannt,
                kapitalwertRentenBeginnjahrBekannt,
                verwaltungskostenSatz, abschlusskostenSatz,
                anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz,
                false, einmalbeitrag, beitragsZahlungsdauer,
                versicherungsbeginn, setzungAnsparjahre, zeitdatenAnsparphase,
                sparleistungFuerAlleJahreGegeben, sparleistungAlleJahre,
                berechneMitZukuenftigeErsparnisAltEinkG, gesamtersparnis,
                steuerersparnisAlterseinkuenftegesetz,
                gesamtErsparnisSchnitt,
                steuerersparnisAlterseinkuenftegesetzSchnitt);

            // The cast uses as, so if the customer's scenario is not an ELLERELSzenario, szenario is
            // null and the next line throws a NullReferenceException.
            var szenario = base.getKunde().getSzenario() as Tool_Core.ELLEREL.Model.SzenarioDaten.ELLERELSzenario;

            // The year is nullable. When it is null the person's Beitragsbeginn stays as
            // fillBasisRenteInput left it.
            int? beitragsbeginnJahr = szenario.getELLERELDaten().getBeitragBeginnJahr();
            
            if (beitragsbeginnJahr.HasValue)
            {
                // The year is read from the scenario a second time instead of from
                // beitragsbeginnJahr, and is fixed to month 1 and day 1, so a year Y becomes the
                // first of January of Y. Because this runs after the base fill, this value is the
                // one RentenRechner receives.
                versorgungswegInput.getPersonVI().setBeitragsbeginn(new EvraRia.Util.DateTimeJN(szenario.getELLERELDaten().getBeitragBeginnJahr().Value, 1, 1));
            }
            
            // Nothing else is set on the input between the contribution start override and this
            // call.
            return RentenRechner.getBasisrente(versorgungswegInput);
        }
    }
}
