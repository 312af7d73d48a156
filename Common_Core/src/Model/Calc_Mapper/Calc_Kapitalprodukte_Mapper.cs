/*
 * Maps a capital-investment product's contract, cost and tax parameters onto a
 * VersorgungswegeInput and returns the result of the KapitalanlagenRechner method chosen by the
 * Rententyp. The short overload forwards to the virtual one with a single premium of 0. The
 * virtual overload first sets the tax fields on a new input, using the Abgeltungsteuersatz read
 * from a SteuerService built for the customer from getKunde(). It then hands the input to
 * fillKapitalproduktInput for the base data and finally switches on rententyp. Types without a
 * case yield an empty output.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Steuer;
using ZaldeNor.Steuer.Input;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Sozialversicherung;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Core.Model.Adapter.Zeitdaten;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Kapitalanlagen.OutPut;
using Common_Base_Calc.Types;

namespace Common_Core.Model.Calc_Mapper
{
    public class Calc_Kapitalprodukte_Mapper : Calc_VersorgungswegBase_Mapper
    {

        /// <summary>
        /// Takes the same arguments as the virtual overload except einmalBeitrag, so callers that
        /// have no single premium can use it; subclasses that override the virtual overload also
        /// change what this one returns.
        /// </summary>
        public VersorgungswegeOutput berechneKapitalprodukt(VIPA? vipa, Betrag sparleistung, decimal zinsAnsparphase, decimal zinsLeistungsphase, 
                                             decimal rentensteigerung, decimal faktorSofortSteuerabschlag, decimal basiszinsVorabpauschale, 
                                             decimal wkPauschaleBasiszins, decimal satzTeilfreistellung, Rententyp rententyp, 
                                             DateTimeJN rentenbeginnjahr, DateTimeJN versicherungsbeginn, IListJN<BetragDatum> sparleistungallejahre, bool sparleistungFuerAlleJahreGegeben,  
                                             bool thesErtragjaNein, bool kapitalwertRentenBeginnjahrIstBekannt, decimal kapitalwertRentenBeginnjahrBekannt, 
                                             decimal verwaltungskostenSatz, decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, 
                                             decimal ausgabeaufschlagSatz, int beitragsZahlungsdauer, ProduktVariante? produktVariante, Rententyp rententypPrivate, 
                                             Beitragsvariante beitragsvariante, decimal fentatiaAnteil, bool fentatiaAnteilVorhanden, bool beitragsZahlungsdauerKuerzen, 
                                             SetzungAnsparjahre setzungsansparjahre, IOutputZeitdaten zeitdatenAnsparphase, 
                                             decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, 
                                             decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt)
        {
            // Forwards every argument in the same order and inserts 0 as einmalBeitrag directly
            // after sparleistung.
            return this.berechneKapitalprodukt(vipa, sparleistung, 0, zinsAnsparphase, zinsLeistungsphase, rentensteigerung, 
                faktorSofortSteuerabschlag, basiszinsVorabpauschale, wkPauschaleBasiszins, satzTeilfreistellung, rententyp, 
                rentenbeginnjahr, versicherungsbeginn, sparleistungallejahre, sparleistungFuerAlleJahreGegeben, thesErtragjaNein, 
                kapitalwertRentenBeginnjahrIstBekannt, kapitalwertRentenBeginnjahrBekannt, verwaltungskostenSatz, abschlusskostenSatz, 
                anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz, beitragsZahlungsdauer, produktVariante, rententypPrivate, beitragsvariante, 
                fentatiaAnteil, fentatiaAnteilVorhanden, beitragsZahlungsdauerKuerzen, setzungsansparjahre, zeitdatenAnsparphase, gesamtersparnis, 
                steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt);
        }

        /// <summary>
        /// Returns the result for the calculator chosen by rententyp. Any type not covered by the
        /// switch gets an empty VersorgungswegeOutput, not an exception. produktVariante,
        /// rententypPrivate, beitragsvariante, fentatiaAnteil, fentatiaAnteilVorhanden and
        /// beitragsZahlungsdauerKuerzen are accepted but not read here.
        /// </summary>
        public virtual VersorgungswegeOutput berechneKapitalprodukt(VIPA? vipa, Betrag sparleistung, decimal einmalBeitrag, decimal zinsAnsparphase, decimal zinsLeistungsphase, 
                                             decimal rentensteigerung, decimal faktorSofortSteuerabschlag, decimal basiszinsVorabpauschale, 
                                             decimal wkPauschaleBasiszins, decimal satzTeilfreistellung, Rententyp rententyp, 
                                             DateTimeJN rentenbeginnjahr, DateTimeJN versicherungsbeginn, IListJN<BetragDatum> sparleistungallejahre, bool sparleistungFuerAlleJahreGegeben,  
                                             bool thesErtragjaNein, bool kapitalwertRentenBeginnjahrIstBekannt, decimal kapitalwertRentenBeginnjahrBekannt, 
                                             decimal verwaltungskostenSatz, decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, 
                                             decimal ausgabeaufschlagSatz, int beitragsZahlungsdauer, ProduktVariante? produktVariante, Rententyp rententypPrivate, 
                                             Beitragsvariante beitragsvariante, decimal fentatiaAnteil, bool fentatiaAnteilVorhanden, bool beitragsZahlungsdauerKuerzen, 
                                             SetzungAnsparjahre setzungsansparjahre, IOutputZeitdaten zeitdatenAnsparphase, 
                                             decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, 
                                             decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt)
        {
            // A fresh input object per call, so no state from an earlier calculation is carried
            // into this one.
            var inputKapitalprodukt = new VersorgungswegeInput();

            //Steuer
            IInputSteuer inputSteuer = new InputSteuer(getKunde());
            // The tax service works only from the customer returned by getKunde(), so the tax rate
            // depends on the customer's data and not on any argument of this method.
            SteuerService steuerservice = new SteuerService(inputSteuer);
            // Only the Abgeltungsteuersatz is taken from the tax output; it is stored as the
            // overall deduction tax rate of the product.
            Decimal abschlagsSteuersatzGesamt = steuerservice.getOutput().getAbgeltungsteuersatz();
            // The total rate comes from the tax service, while the factor for the immediate
            // deduction is the caller's value; both are stored separately on the input.
            inputKapitalprodukt.setAbschlagsSteuersatzGesamt(abschlagsSteuersatzGesamt);
            inputKapitalprodukt.setFaktorSofortSteuerabschlag(faktorSofortSteuerabschlag);

            // Base interest for the advance lump sum and its allowance base rate are passed
            // through unchanged from the caller.
            inputKapitalprodukt.setBasiszinsVorabpauschale(basiszinsVorabpauschale);
            inputKapitalprodukt.setWkPauschaleBasiszins(wkPauschaleBasiszins);

            // The partial exemption rate is stored as given; the method does no range check on it.
            inputKapitalprodukt.setSatzTeilfreistellung(satzTeilfreistellung);
            // The same rententyp that selects the calculator in the switch below is stored on the
            // input, so the input and the chosen calculator always agree on the type.
            inputKapitalprodukt.setRententyp(rententyp);
            // thesErtragjaNein is stored as the accumulating-fund flag of the input.
            inputKapitalprodukt.setThesaurierenderFonds(thesErtragjaNein);

            // Runs after the tax setters, and fillKapitalproduktInput returns the very instance it
            // was given, so the reassignment keeps the same object with the tax fields set above.
            inputKapitalprodukt = fillKapitalproduktInput(vipa, sparleistung, einmalBeitrag, zinsAnsparphase, zinsLeistungsphase,
                                rentensteigerung, inputKapitalprodukt, rentenbeginnjahr, versicherungsbeginn, sparleistungallejahre, sparleistungFuerAlleJahreGegeben,
                                kapitalwertRentenBeginnjahrIstBekannt, kapitalwertRentenBeginnjahrBekannt, verwaltungskostenSatz,
                                abschlusskostenSatz, anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz,
                                beitragsZahlungsdauer, setzungsansparjahre, zeitdatenAnsparphase, gesamtersparnis,
                                steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt);

            // Each case passes the fully built input to one static KapitalanlagenRechner method
            // and returns its result directly.
            switch (rententyp)
            {
                // Equity and equity-fund products.
                case Rententyp.AKTIEN_AKTIENFONDS:
                    {
                        return KapitalanlagenRechner.getAKTIEN_AKTIENFONDS(inputKapitalprodukt);

                    }
                // Bond and bond-fund products.
                case Rententyp.RENTEN_RENTENFONDS:
                    {
                        return KapitalanlagenRechner.getRENTEN_RENTENFONDS(inputKapitalprodukt);

                    }
                // Open-ended real-estate funds.
                case Rententyp.OFFENE_IMMOBILIENFONDS:
                    {
                        return KapitalanlagenRechner.getOFFENE_IMMOBILIENFONDS(inputKapitalprodukt);

                    }
                // Mixed funds.
                case Rententyp.MISCHFONDS:
                    {

                        return KapitalanlagenRechner.getMISCHFONDS(inputKapitalprodukt);


                    }
                // KLV is the only case here whose name is not a fund type; it uses the same input
                // as the fund cases.
                case Rententyp.KLV:
                    {
                        return KapitalanlagenRechner.getKLV(inputKapitalprodukt);
                    }
            }
            // Reached for every Rententyp without a case above, including NULL; the caller then
            // gets an output that no calculator has filled.
            return new VersorgungswegeOutput();
        }

        /// <summary>
        /// Fills the base data through fillVersorgungswegeInput. After rentensteigerung it passes a
        /// fixed 0, and after sparleistungFuerAlleJahreGegeben a fixed false and 0, so those inputs
        /// are never set by callers of this mapper. It does not touch the tax fields set in
        /// berechneKapitalprodukt.
        /// </summary>
        public VersorgungswegeInput fillKapitalproduktInput(VIPA? vipa, Betrag sparleistung, decimal einmalBeitrag, decimal zinsAnsparphase, decimal zinsLeistungsphase,
                                        decimal rentensteigerung, VersorgungswegeInput input, DateTimeJN rentenbeginnjahr, DateTimeJN versicherungsbeginn, IListJN<BetragDatum> sparleistungallejahre, bool sparleistungFuerAlleJahreGegeben,
                                        bool kapitalwertRentenBeginnjahrIstBekannt, decimal kapitalwertRentenBeginnjahrBekannt, decimal verwaltungskostenSatz,
                                        decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, decimal ausgabeaufschlagSatz,
                                        int beitragsZahlungsdauer, SetzungAnsparjahre setzungsansparjahre, IOutputZeitdaten zeitdatenAnsparphase, decimal gesamtersparnis, 
                                        IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt)
        {
            //Grunddaten
            fillVersorgungswegeInput(vipa, sparleistung, einmalBeitrag, zinsAnsparphase, zinsLeistungsphase,
                                rentensteigerung, 0, input, rentenbeginnjahr, versicherungsbeginn, sparleistungallejahre, sparleistungFuerAlleJahreGegeben, 
                                false, 0, 
                                kapitalwertRentenBeginnjahrIstBekannt, kapitalwertRentenBeginnjahrBekannt, verwaltungskostenSatz,
                                abschlusskostenSatz, anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz,
                                beitragsZahlungsdauer, setzungsansparjahre, zeitdatenAnsparphase, gesamtersparnis,
                                steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt);

            // Returns the same instance it received as input, not a copy.
            return input;
        }


    }//Class
}
