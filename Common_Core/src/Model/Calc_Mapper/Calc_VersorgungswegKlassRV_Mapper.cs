using System;

using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using EvraRia.Util;
using Common_Base_Calc.Exceptions;

using Common_Core.Model;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten;

using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Base_Versorgungswege.Input.Types;
using ZaldeNor.Calc_Renten.OutPut;
using ZaldeNor.Calc_Riester.Output;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;


namespace Common_Core.Model.Calc_Mapper
{
    /// <summary>
    /// Mapper for the classic private pension. It only assembles a VersorgungswegeInput from loose
    /// parameters; all calculation happens in RentenRechner.
    /// </summary>
    [Serializable]
    public class Calc_VersorgungswegKlassRV_Mapper : Calc_VersorgungswegBase_Mapper
    {
        /// <summary>
        /// Berechnung Versorgungsweg KlassRVRechner.
        /// </summary>
        /// <param name="vipa"> </param>
        /// <param name="sparleistung"> </param>
        /// <param name="zinsAnsparphase"></param>
        /// <param name="zinsLeistungsphase"></param>
        /// <param name="rentensteigerung"></param>
        /// <param name="rentensteigerungsfreieJahre"></param>
        /// <param name="rentenbeginnjahr"></param>
        /// <param name="bruttorenteIstBekannt"> </param>
        /// <param name="bruttorenteBekanntRentenbeginnjahr"> </param>
        /// <param name="kapitalwertRentenBeginnjahrIstBekannt"> </param>
        /// <param name="kapitalwertRentenBeginnjahrBekannt"> </param>
        /// <param name="verwaltungskostenSatz"> </param>
        /// <param name="abschlusskostenSatz"> </param>
        /// <param name="anzahlVerteiljahre"> </param>
        /// <param name="zahlungsweise"></param>
        /// <param name="ausgabeaufschlagSatz"> </param>
        /// <param name="produktVariante"></param>
        /// <param name="beitragsZahlungsdauer"></param>
        /// <param name="einmalbeitrag"></param>
        /// <param name="beitragsvariante"></param>
        /// <param name="fentatiaAnteil"></param>
        /// <param name="fentatiaAnteilVorhanden"></param>
        /// <param name="berechneOBVARA"></param>
        /// <param name="versicherungsbeginn"> </param>
        /// <param name="customerParameter"></param>
        /// <param name="beitragsZahlungsdauerKuerzen"> </param>
        /// <param name="setzungsansparjahre"> </param>
        /// <param name="zeitdatenAnsparphase"> </param>
        /// <param name="sparleistungFuerAlleJahreGegeben"> </param>
        /// <param name="sparleistungAlleJahre"> </param>
        /// <param name="gesamtersparnis"> </param>
        /// <param name="steuerersparnisAlterseinkuenftegesetz"> </param>
        /// <param name="gesamtErsparnisSchnitt"> </param>
        /// <param name="steuerersparnisAlterseinkuenftegesetzSchnitt"> </param>
        /// <param name="fendeDorsCode"> </param>
        /// <param name="valberelCustomFonds"> </param>
        /// <returns></returns>
        public virtual VersorgungswegeOutput berechneKlassRV(VIPA vipa, Betrag sparleistung, decimal zinsAnsparphase, decimal zinsLeistungsphase, decimal rentensteigerung, int rentensteigerungsfreieJahre, DateTimeJN rentenbeginnjahr, bool bruttorenteIstBekannt, decimal bruttorenteBekanntRentenbeginnjahr, bool kapitalwertRentenBeginnjahrIstBekannt, decimal kapitalwertRentenBeginnjahrBekannt, decimal verwaltungskostenSatz, decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, decimal ausgabeaufschlagSatz, ProduktVariante? produktVariante, int beitragsZahlungsdauer, decimal einmalbeitrag, Beitragsvariante beitragsvariante, decimal fentatiaAnteil, bool fentatiaAnteilVorhanden, bool berechneOBVARA, DateTimeJN versicherungsbeginn, object customerParameter, bool beitragsZahlungsdauerKuerzen, SetzungAnsparjahre setzungsansparjahre, IOutputZeitdaten zeitdatenAnsparphase, bool sparleistungFuerAlleJahreGegeben, IListJN<BetragDatum> sparleistungAlleJahre, decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, string fendeDorsCode, MapJN<string, int> valberelCustomFonds)
        {
            // Most parameters go straight to fillKlassischeRVInput. produktVariante,
            // beitragsvariante, fentatiaAnteil, fentatiaAnteilVorhanden, berechneOBVARA, customerParameter,
            // beitragsZahlungsdauerKuerzen, fendeDorsCode and valberelCustomFonds are accepted here but
            // are not passed on, so changing them does not change the result of this method.
            VersorgungswegeInput input;

            // Each call builds a fresh input object, so no state from an earlier calculation leaks
            // into this one through the mapper.
            input = new VersorgungswegeInput();
            // fillKlassischeRVInput sets the same pension type again. The type therefore stays
            // KlassischeRV even if the fill method is called on its own with an input that has
            // another type.
            input.setRententyp(Rententyp.KlassischeRV);

            // Inputdaten-Objekt vom Typ var.WegeInput.VersorgungswegeInput zusammenbauen
            input = fillKlassischeRVInput(vipa, sparleistung, zinsAnsparphase, zinsLeistungsphase, rentensteigerung, rentensteigerungsfreieJahre, input, rentenbeginnjahr, bruttorenteIstBekannt, bruttorenteBekanntRentenbeginnjahr, kapitalwertRentenBeginnjahrIstBekannt, kapitalwertRentenBeginnjahrBekannt, verwaltungskostenSatz, abschlusskostenSatz, anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz, einmalbeitrag, beitragsZahlungsdauer, versicherungsbeginn, setzungsansparjahre, zeitdatenAnsparphase, sparleistungFuerAlleJahreGegeben, sparleistungAlleJahre, gesamtersparnis, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt);

            // RentenRechner receives only the input built above. Anything not written into it,
            // such as the unused parameters listed earlier, cannot affect the output.
            VersorgungswegeOutput versorgungswegeOutput;
            versorgungswegeOutput = RentenRechner.getKlassischeRV(input);

            return versorgungswegeOutput;
        }

        /// <summary>
        /// Befüllt das Inputdatenobjekt var.WegeInput.VersorgungswegeInput mit entsprechenden Daten.
        /// </summary>
        /// <param name="vipa"></param>
        /// <param name="sparleistung"></param>
        /// <param name="zinsAnsparphase"></param>
        /// <param name="zinsLeistungsphase"></param>
        /// <param name="rentensteigerung"></param>
        /// <param name="rentensteigerungsfreieJahre"></param>
        /// <param name="input"></param>
        /// <param name="rentenbeginnjahr"></param>
        /// <param name="bruttorenteIstBekannt"> </param>
        /// <param name="bruttorenteBekanntRentenbeginnjahr"> </param>
        /// <param name="kapitalwertRentenBeginnjahrIstBekannt"></param>
        /// <param name="kapitalwertRentenBeginnjahrBekannt"> </param>
        /// <param name="verwaltungskostenSatz"> </param>
        /// <param name="abschlusskostenSatz"></param>
        /// <param name="anzahlVerteiljahre"> </param>
        /// <param name="zahlungsweise"> </param>
        /// <param name="ausgabeaufschlagSatz"></param>
        /// <param name="einmalbeitrag"> </param>
        /// <param name="beitragsZahlungsdauer"></param>
        /// <param name="versicherungsbeginn"> </param>
        /// <param name="setzungsansparjahre"></param>
        /// <param name="zeitdatenAnsparphase"> </param>
        /// <param name="sparleistungFuerAlleJahreGegeben"> </param>
        /// <param name="sparleistungAlleJahre"> </param>
        /// <param name="gesamtersparnis"></param>
        /// <param name="steuerersparnisAlterseinkuenftegesetz"> </param>
        /// <param name="gesamtErsparnisSchnitt"> </param>
        /// <param name="steuerersparnisAlterseinkuenftegesetzSchnitt"> </param>
        /// <returns></returns>
        protected VersorgungswegeInput fillKlassischeRVInput(VIPA vipa, Betrag sparleistung, decimal zinsAnsparphase, decimal zinsLeistungsphase, decimal rentensteigerung, int rentensteigerungsfreieJahre, VersorgungswegeInput input, DateTimeJN rentenbeginnjahr, bool bruttorenteIstBekannt, decimal bruttorenteBekanntRentenbeginnjahr, bool kapitalwertRentenBeginnjahrIstBekannt, decimal kapitalwertRentenBeginnjahrBekannt, decimal verwaltungskostenSatz, decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, decimal ausgabeaufschlagSatz, decimal einmalbeitrag, int beitragsZahlungsdauer, DateTimeJN versicherungsbeginn, SetzungAnsparjahre setzungsansparjahre, IOutputZeitdaten zeitdatenAnsparphase, bool sparleistungFuerAlleJahreGegeben, IListJN<BetragDatum> sparleistungAlleJahre, decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt)
        {
            // This is set before the base fill so that any base logic depending on the pension
            // type already sees KlassischeRV. Callers that pass in a reused input get the type
            // overwritten.
            input.setRententyp(Rententyp.KlassischeRV);
            // The argument order here must match the base signature exactly. Several neighbouring
            // parameters are bools or decimals, so a swap still compiles but silently maps the
            // wrong values. In this call, the known gross pension and the known capital value come
            // from the caller. The Riester mapper instead fixes them to false and 0 here and sets
            // them per person afterwards.
            fillVersorgungswegeInput(vipa, sparleistung, zinsAnsparphase, zinsLeistungsphase, rentensteigerung, rentensteigerungsfreieJahre, input, rentenbeginnjahr, versicherungsbeginn, false, sparleistungAlleJahre, sparleistungFuerAlleJahreGegeben, bruttorenteIstBekannt, bruttorenteBekanntRentenbeginnjahr, kapitalwertRentenBeginnjahrIstBekannt, kapitalwertRentenBeginnjahrBekannt, verwaltungskostenSatz, abschlusskostenSatz, anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz, einmalbeitrag, beitragsZahlungsdauer, setzungsansparjahre, zeitdatenAnsparphase, gesamtersparnis, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt);

            // This returns the same instance that was passed in, filled in place. The assignment
            // in berechneKlassRV therefore does not replace the object.
            return input;
        }
    }
}
