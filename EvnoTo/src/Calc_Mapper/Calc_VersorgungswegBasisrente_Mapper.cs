/*
 * Computes a Basisrente result (VersorgungswegeOutput) either through the inherited standard
 * calculation or from GNR quotes. berechneBasisrente picks the path. On the GNR path it checks the
 * inputs, gets a quote from berechneGNR and passes the quote's annuity and maturity figures into
 * fillBasisRenteInput and RentenRechner.getBasisrente. berechneGNR builds its GNR_Input in
 * getInput from the payment, fund split, guarantee period, client data and growth rate. Many steps
 * read and write static members of VeryDirtyNotThreadSaveStuff, which carry flags in and
 * illustration and gross figures out, so the order of calls decides what they hold afterwards.
 * Values that depend on the scenario come from the customer's scenario object through exact type
 * checks with fixed fallbacks.
 */
using System;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using ZaldeNor.Calc_Renten.OutPut;
using ZaldeNor.Calc_Financial.Types;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using Common_Core.Model.Calc_Mapper;
using SyraNor.Quotes.QuariNia.Products.GNR;
using BriroBex.GNR;
using SyraNor.Quotes.QuariNia;
using BriroBex.Common;
using ZaldeNor.Zeitdaten.Output;
using EvnoTo.Util;
using EvnoTo.Model.SzenarioDaten;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using SyraNor.Quotes.QuariNia.Contacts;
using EvnoTo.Common;

namespace EvnoTo.Calc_Mapper
{
    /// <summary>
    /// Subclass of the shared mapper of the same name; it overrides only berechneBasisrente, and
    /// its private helpers reach customer, Interessent and scenario data through this.getKunde().
    /// </summary>
    public class Calc_VersorgungswegBasisrente_Mapper : Common_Core.Model.Calc_Mapper.Calc_VersorgungswegBasisrente_Mapper
    {
        /// <summary>
        /// Returns the base result whenever berechneMitOBVARA ends up true; otherwise it builds the
        /// output from GNR quote figures. On the GNR path several parameters are never read:
        /// rentensteigerung, the bruttorente and kapitalwert flags and values,
        /// sparleistungFuerAlleJahreGegeben and sparleistungAlleJahre. They only reach the base
        /// calculation.
        /// </summary>
        public override ZaldeNor.Calc_Base_Versorgungswege.OutPut.VersorgungswegeOutput berechneBasisrente(Common_Base_Calc.Types.Enums.VIPA vipa, Common_Base_Calc.Types.Finance.Betrag sparleistung, decimal zinsAnsparphase, decimal zinsLeistungsphase, decimal rentensteigerung, int rentensteigerungsfreieJahre, EvraRia.Util.DateTimeJN rentenbeginnjahr, bool bruttorenteIstBekannt, decimal bruttorenteBekanntRentenbeginnjahr, bool kapitalwertRentenBeginnjahrIstBekannt, decimal kapitalwertRentenBeginnjahrBekannt, decimal verwaltungskostenSatz, decimal abschlusskostenSatz, int anzahlVerteiljahre, Common_Base_Calc.Types.Enums.Zahlungsweise zahlungsweise, decimal ausgabeaufschlagSatz, Common_Base_Calc.Types.Enums.ProduktVariante? produktVariante, int beitragsZahlungsdauer, decimal einmalbeitrag, Common_Base_Calc.Types.Enums.Beitragsvariante beitragsvariante, decimal anteilFENTATIAFonds, bool fentatiaAnteilVorhanden, bool berechneOBVARA, EvraRia.Util.DateTimeJN versicherungsbeginn, object customerParameter, bool beitragsZahlungsdauerKuerzen, Common_Base_Calc.Types.Enums.SetzungAnsparjahre setzungsansparjahre, IOutputZeitdaten zeitdatenAnsparphase, bool sparleistungFuerAlleJahreGegeben, IListJN<Common_Base_Calc.Types.Finance.BetragDatum> sparleistungAlleJahre, bool berechneMitZukuenftigeErsparnisAltEinkG, decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, string fendeDorCode, MapJN<string, int> valberelCustomFonds, bool veryDirtyHackVALBEREL)
        {
            // A local copy, so that forcing the flag for the Budget and Plus variants does not
            // change berechneOBVARA; the base call at the end still receives the caller's original
            // value.
            bool berechneMitOBVARA = berechneOBVARA;

            // GNR Preline
            if (produktVariante == ProduktVariante.GLK_Budget || 
                produktVariante == ProduktVariante.GLK_Plus)
            {
                berechneMitOBVARA = true;
            }

            // This path handles products not priced by the standard OBVARA calculation. The
            // GLK_Budget and GLK_Plus variants are always forced into the base path.
            if (!berechneMitOBVARA)
            {
                // Starts as an empty print output and is replaced only when the validity check
                // passes, which is why both per-year loops test Quote for null and validity before
                // reading it.
                SyraNor.Quotes.QuariNia.Products.GNR.GNR_PrintOutput gnr = new SyraNor.Quotes.QuariNia.Products.GNR.GNR_PrintOutput();

                // Number of contract years from the saving-phase time data, narrowed to short; it
                // bounds both per-year loops below.
                short vertragslaufzeit = (short)zeitdatenAnsparphase.getAnzahlJahreAnsparphase();
                // rente and kapitalwertAlle12 stay 0 when the validity check fails, and those
                // zeros are what fillBasisRenteInput then receives.
                decimal rente = 0;
                decimal kapitalwertAlle12 = 0;

                // A null or empty error text means the inputs passed, and only then is a quote
                // calculated. The check uses the VI retirement age, the exact age at
                // versicherungsbeginn, the earliest subsidised Basisrente start age and the
                // saving-phase year and payment counts.
                if (String.IsNullOrEmpty(BriroBex.Common.ValidityCheck.getErrorText(Rententyp.Basis,
                                                                                                produktVariante,
                                                                                                sparleistung.getBetragswert(),
                                                                                                einmalbeitrag,
                                                                                                this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI),
                                                                                                this.getKunde().getInteressent().getAlterExakt(versicherungsbeginn),
                                                                                                beitragsvariante,
                                                                                                VIPA.VI,
                                                                                                anteilFENTATIAFonds,
                                                                                                fentatiaAnteilVorhanden,
                                                                                                this.getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente(),
                                                                                                zeitdatenAnsparphase.getAnzahlGanzeJahreAnsparphase(),
                                                                                                zeitdatenAnsparphase.getAnzahlZahlungenEndjahr(),
                                                                                                false,
                                                                                                false)))
                {
                    // This call matters for its effect on VeryDirtyNotThreadSaveStuff. With the
                    // flag true, getInput computes one quote per fund growth rate and stores the
                    // gross annuities, returns and capital in that shared state.
                    if (veryDirtyHackVALBEREL)
                    {
                        gnr = this.berechneGNR(sparleistung,
                                               zahlungsweise,
                                               beitragsZahlungsdauer,
                                               einmalbeitrag,
                                               anteilFENTATIAFonds,
                                               versicherungsbeginn,
                                               customerParameter,
                                               beitragsZahlungsdauerKuerzen,
                                               beitragsvariante,
                                               gesamtersparnis,
                                               steuerersparnisAlterseinkuenftegesetzSchnitt,
                                               steuerersparnisAlterseinkuenftegesetz,
                                               gesamtErsparnisSchnitt,
                                               fendeDorCode,
                                               valberelCustomFonds,
                                               true);
                    }

                    // Main quote, built with the flag false so that getInput does not repeat the
                    // per-rate gross loop; it supplies rente, the maturity value and the per-year
                    // figures used below.
                    gnr = this.berechneGNR(sparleistung,
                                           zahlungsweise,
                                           beitragsZahlungsdauer,
                                           einmalbeitrag,
                                           anteilFENTATIAFonds,
                                           versicherungsbeginn,
                                           customerParameter,
                                           beitragsZahlungsdauerKuerzen,
                                           beitragsvariante,
                                           gesamtersparnis,
                                           steuerersparnisAlterseinkuenftegesetzSchnitt,
                                           steuerersparnisAlterseinkuenftegesetz,
                                           gesamtErsparnisSchnitt,
                                           fendeDorCode,
                                           valberelCustomFonds,
                                           false);

                    // The shared flag selects which projected annuity figure from the quote is
                    // used; whichever it is, it is multiplied by 12 to give rente.
                    if (VeryDirtyNotThreadSaveStuff.BerechneDrehscheibeBasisrente)
                    {
                        rente = gnr.Quote.Output.Projected_AnnuityLevel_PremiumIndex * 12;
                    }
                    else {
                        rente = gnr.Quote.Output.Projected_AnnuityIndex_PremiumIndex * 12;
                    }
                    
                    // The quote's maturity value becomes the capital value handed to
                    // fillBasisRenteInput together with rente.
                    kapitalwertAlle12 = gnr.Quote.Output.MaturityValue;
                }

                // Changes the caller's sparleistung object. This happens only after the quotes
                // have been built from sparleistung, and the changed object is what
                // fillBasisRenteInput receives.
                sparleistung.setAnzahlJahreKonstantAmEnde(4);

                // Created empty and handed to fillBasisRenteInput, whose return value then
                // replaces it.
                VersorgungswegeInput eingabenVW = new VersorgungswegeInput();
                // One single-payment entry per contract year, dated with the versicherungsbeginn
                // year plus the loop index: for start year Y and vertragslaufzeit 3 the entries
                // are dated Y, Y+1 and Y+2.
                IListJN<BetragDatum> einmalEinzahlungenAlleJahre = new ListJN<BetragDatum>();

                for (int i = 0; i < vertragslaufzeit; i++)
                {
                    // Only GLK_Preline_II takes amounts from the quote. Every other variant, and a
                    // missing or invalid quote, gets 0 for the year, so the list always has
                    // vertragslaufzeit entries.
                    if (produktVariante == ProduktVariante.GLK_Preline_II)
                    {
                        if (gnr.Quote != null && gnr.Quote.OutputValidationResult.IsValid)
                        {
                            // The quote output is indexed by year i + 1, so contract year 0 reads
                            // index 1; the value is rounded with MathUtilsJN.roundDefault before
                            // it is stored.
                            einmalEinzahlungenAlleJahre.add(new BetragDatum(MathUtilsJN.roundDefault(gnr.Quote.Output[(short)(i + 1)]),
                                                                            versicherungsbeginn.getYear() + i));
                        }
                        else {
                            einmalEinzahlungenAlleJahre.add(new BetragDatum(0,
                                                                            versicherungsbeginn.getYear() + i));
                        }
                    }
                    else
                    {
                        einmalEinzahlungenAlleJahre.add(new BetragDatum(0,
                                                                        versicherungsbeginn.getYear() + i));
                    }                    
                }

                // The GNR figures enter the standard input here. 0.01m stands where the base call
                // passes rentensteigerung. rente and kapitalwertAlle12 each follow a true flag in
                // place of the caller's bruttorente and kapitalwert flags and values.
                // einmalEinzahlungenAlleJahre follows true where the base call passes
                // sparleistungFuerAlleJahreGegeben and sparleistungAlleJahre. produktVariante is
                // not passed.
                eingabenVW = this.fillBasisRenteInput(vipa,
                                                      sparleistung,
                                                      zinsAnsparphase,
                                                      zinsLeistungsphase,
                                                      0.01m,
                                                      rentensteigerungsfreieJahre,
                                                      eingabenVW,
                                                      rentenbeginnjahr,
                                                      true,
                                                      rente,
                                                      true,
                                                      kapitalwertAlle12,
                                                      verwaltungskostenSatz,
                                                      abschlusskostenSatz,
                                                      anzahlVerteiljahre,
                                                      zahlungsweise,
                                                      ausgabeaufschlagSatz,
                                                      false,
                                                      einmalbeitrag,
                                                      beitragsZahlungsdauer,
                                                      versicherungsbeginn,
                                                      setzungsansparjahre,
                                                      zeitdatenAnsparphase,
                                                      true,
                                                      einmalEinzahlungenAlleJahre,
                                                      berechneMitZukuenftigeErsparnisAltEinkG,
                                                      gesamtersparnis,
                                                      steuerersparnisAlterseinkuenftegesetz,
                                                      gesamtErsparnisSchnitt,
                                                      steuerersparnisAlterseinkuenftegesetzSchnitt);

                // Runs the standard pension calculation on the prepared input; the VI capital
                // values of the result are adjusted by the loop below before the output is
                // returned.
                VersorgungswegeOutput ausgabenVW = RentenRechner.getBasisrente(eingabenVW);

                // The loop below reads the yearly entries by index j up to vertragslaufzeit, so
                // this series is expected to hold at least that many entries.
                OutputEndKapitalwertEinerZahlungsreihe kapitalwerteEinmalbetrag = ausgabenVW.getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre();

                // Sets each year's capital value. GLK_Preline_II with a valid quote gets the
                // quote's fund value for the scenario's growth-rate position; every other case
                // gets 0.
                for (int j = 0; j < vertragslaufzeit; j++)
                {
                    if (produktVariante == ProduktVariante.GLK_Preline_II)
                    {
                        if (gnr.Quote != null && gnr.Quote.OutputValidationResult.IsValid)
                        {
                            // The scenario growth is passed in percent: 0.06 becomes 6.0 before
                            // CLHelper.getIndexOfRendite returns the position. That position and
                            // year j + 1 then select the fund value, so quote years are 1-based
                            // here too.
                            int positionGnrKapitalwert = CLHelper.getIndexOfRendite((double)((double)(this.getWertentwicklung(false) * 100)));
                            kapitalwerteEinmalbetrag.getAlleJahre().get(j).setKapitalwert(gnr.Quote.Output.get_FundValues((short)positionGnrKapitalwert,
                                                                                                                           (short)(j + 1)));
                        }
                        else {
                            kapitalwerteEinmalbetrag.getAlleJahre().get(j).setKapitalwert(0);
                        }
                    }
                    else {
                        kapitalwerteEinmalbetrag.getAlleJahre().get(j).setKapitalwert(0);
                    }
                }

                return ausgabenVW;
            }

            // OBVARA and the Budget/Plus variants fall through to the standard calculation with all
            // original arguments.
            return base.berechneBasisrente(vipa,
                                           sparleistung,
                                           zinsAnsparphase,
                                           zinsLeistungsphase,
                                           rentensteigerung,
                                           rentensteigerungsfreieJahre,
                                           rentenbeginnjahr,
                                           bruttorenteIstBekannt,
                                           bruttorenteBekanntRentenbeginnjahr,
                                           kapitalwertRentenBeginnjahrIstBekannt,
                                           kapitalwertRentenBeginnjahrBekannt,
                                           verwaltungskostenSatz,
                                           abschlusskostenSatz,
                                           anzahlVerteiljahre,
                                           zahlungsweise,
                                           ausgabeaufschlagSatz,
                                           produktVariante,
                                           beitragsZahlungsdauer,
                                           einmalbeitrag,
                                           beitragsvariante,
                                           anteilFENTATIAFonds,
                                           fentatiaAnteilVorhanden,
                                           berechneOBVARA,
                                           versicherungsbeginn,
                                           customerParameter,
                                           beitragsZahlungsdauerKuerzen,
                                           setzungsansparjahre,
                                           zeitdatenAnsparphase,
                                           sparleistungFuerAlleJahreGegeben,
                                           sparleistungAlleJahre,
                                           berechneMitZukuenftigeErsparnisAltEinkG,
                                           gesamtersparnis,
                                           steuerersparnisAlterseinkuenftegesetz,
                                           gesamtErsparnisSchnitt,
                                           steuerersparnisAlterseinkuenftegesetzSchnitt,
                                           fendeDorCode,
                                           valberelCustomFonds,
                                           veryDirtyHackVALBEREL);
        }

        /// <summary>
        /// Builds the GNR client from the customer and Interessent data, using the exact age at
        /// versicherungsbeginn; the other arguments are fixed values. getInput calls it separately
        /// for the insured person and the policy owner, so each role gets the object from its own
        /// call.
        /// </summary>
        private SyraNor.Quotes.QuariNia.Contacts.Client fillClient(DateTimeJN versicherungsbeginn)
        {
            SyraNor.Quotes.QuariNia.Contacts.Client client = BriroBex.Common.CLHelper.generateClient(false,
                                                                                                                      this.getKunde().getInteressent().getAlterExakt(versicherungsbeginn),
                                                                                                                      this.getKunde().getInteressent().getGeschlecht(),
                                                                                                                      this.getKunde().getInteressent().isRaucher(),
                                                                                                                      false,
                                                                                                                      this.getKunde().getInteressent().getTitel(),
                                                                                                                      this.getKunde().getInteressent().getVorname(),
                                                                                                                      this.getKunde().getInteressent().getName(),
                                                                                                                      this.getKunde().getInteressent().getGeburtsdatum(),
                                                                                                                      this.getKunde().getAdresse(),
                                                                                                                      this.getKunde().getKontaktdaten(),
                                                                                                                      string.Empty,
                                                                                                                      -1,
                                                                                                                      -1,
                                                                                                                      this.getKunde().isVerheiratet(),
                                                                                                                      this.getKunde().getInteressent().getBerufsgruppe(),
                                                                                                                      string.Empty,
                                                                                                                      string.Empty,
                                                                                                                      SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.DeskworkAllocation.FullTime,
                                                                                                                      SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.Standard,
                                                                                                                      67);

            return client;
        }

        /// <summary>
        /// Builds the input through getInput and returns the quote for the input's own fund growth
        /// rate. When VeryDirtyNotThreadSaveStuff.CalcIllustration is set, it first computes quotes
        /// for the other rates 0 to 3 and one zero-escalation quote, storing results in that shared
        /// state; the main quote is always computed last.
        /// </summary>
        private SyraNor.Quotes.QuariNia.Products.GNR.GNR_PrintOutput berechneGNR(Common_Base_Calc.Types.Finance.Betrag sparleistung,
                                                                                           Common_Base_Calc.Types.Enums.Zahlungsweise zahlungsweise,
                                                                                           int beitragsZahlungsdauer,
                                                                                           decimal einmalbeitrag,
                                                                                           decimal anteilFENTATIAFonds,
                                                                                           EvraRia.Util.DateTimeJN versicherungsbeginn,
                                                                                           object customerParameter,
                                                                                           bool beitragsZahlungsdauerKuerzen,
                                                                                           Common_Base_Calc.Types.Enums.Beitragsvariante beitragsvariante,
                                                                                           decimal gesamtErsparnisZuVersicherungsbeginn,
                                                                                           decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
                                                                                           IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
                                                                                           decimal gesamtErsparnisSchnitt,
                                                                                           string fendeDorsCode,
                                                                                           MapJN<string, int> valberelCustomFonds,
                                                                                           bool veryDirtyHackVALBEREL)
        {
            GNR_Input input_gnr = this.getInput(sparleistung,
                                                zahlungsweise,
                                                beitragsZahlungsdauer,
                                                einmalbeitrag,
                                                anteilFENTATIAFonds,
                                                versicherungsbeginn,
                                                customerParameter,
                                                beitragsZahlungsdauerKuerzen,
                                                beitragsvariante,
                                                gesamtErsparnisZuVersicherungsbeginn,
                                                steuerersparnisAlterseinkuenftegesetzSchnitt,
                                                steuerersparnisAlterseinkuenftegesetz,
                                                gesamtErsparnisSchnitt,
                                                fendeDorsCode,
                                                valberelCustomFonds,
                                                veryDirtyHackVALBEREL);

            // Saved because the illustration loop overwrites input_gnr.FundGrowthRate; it is
            // written back before the main quote.
            int aktuelleFundGrowthRate = input_gnr.FundGrowthRate;

            if (VeryDirtyNotThreadSaveStuff.CalcIllustration)
            {
                // Berechne alle Illustrationen neu (je eine pro Fondswachstumsrate)
                for (int i = 0; i < 4; i++)
                {
                    // Every rate other than the current one gets its own quote, stored as a
                    // non-main illustration (last argument false). Example: current rate 2 gives
                    // extra quotes for 0, 1 and 3; a current rate outside 0 to 3 gives four extra
                    // quotes and no zero-escalation run.
                    if (i != aktuelleFundGrowthRate)
                    {
                        input_gnr.FundGrowthRate = (short)i;

                        SyraNor.Quotes.QuariNia.Products.GNR.GNR_PrintOutput gnr2 = BriroBex.GNR.Calc_GNR.berechne_GNR(input_gnr,
                                                                                                                                             (BriroBex.Common.OfferParameter)customerParameter);

                        VeryDirtyNotThreadSaveStuff.SetIllustration(gnr2.Quote, (short)i, false);
                    }
                    else {
                        // Zum ermitteln der Rentenfaktoren ohne Steigerung (garantierte Leistung) berechen wird noch einmal neu

                        decimal alteSteigerungssatz = sparleistung.Steigerung;
                        // Escalation is set to 0 on the shared sparleistung only while the next
                        // input is built, and the saved rate is put back afterwards, so the main
                        // quote still sees the original escalation.
                        sparleistung.Steigerung = 0;

                        // A fresh input is built so that the zero escalation is read while it is
                        // filled; the flag false keeps getInput from running its per-rate gross
                        // loop.
                        GNR_Input input_gnrFuerMaxSteigerungen = getInput(sparleistung,
                                                                          zahlungsweise,
                                                                          beitragsZahlungsdauer,
                                                                          einmalbeitrag,
                                                                          anteilFENTATIAFonds,
                                                                          versicherungsbeginn,
                                                                          customerParameter,
                                                                          beitragsZahlungsdauerKuerzen,
                                                                          beitragsvariante,
                                                                          gesamtErsparnisZuVersicherungsbeginn,
                                                                          steuerersparnisAlterseinkuenftegesetzSchnitt,
                                                                          steuerersparnisAlterseinkuenftegesetz,
                                                                          gesamtErsparnisSchnitt,
                                                                          fendeDorsCode,
                                                                          valberelCustomFonds,
                                                                          false);

                        // getInput may already have set a growth rate from the shared flags, so it
                        // is overwritten with the current rate i.
                        input_gnrFuerMaxSteigerungen.FundGrowthRate = (short)i;

                        SyraNor.Quotes.QuariNia.Products.GNR.GNR_PrintOutput gnr3 = BriroBex.GNR.Calc_GNR.berechne_GNR(input_gnrFuerMaxSteigerungen,
                                                                                                                                            (BriroBex.Common.OfferParameter)customerParameter);

                        // Only a non-null, valid quote updates
                        // MaturityValueGuaranteedPremiumLevel; otherwise the shared field keeps
                        // whatever value it held before.
                        if (gnr3 != null && gnr3.Quote != null && gnr3.Quote.OutputValidationResult.IsValid)
                        {
                            VeryDirtyNotThreadSaveStuff.MaturityValueGuaranteedPremiumLevel = gnr3.Quote.Output.FundRateFENTATIAGuar;
                        }
                        sparleistung.Steigerung = alteSteigerungssatz;
                    }                    
                }
            }

            // Restores the rate changed in the loop; without this the main quote would use the
            // rate from the loop's last extra pass.
            input_gnr.FundGrowthRate = aktuelleFundGrowthRate;
            // The quote returned to berechneBasisrente; with CalcIllustration set it is also
            // stored as the main illustration (last argument true).
            SyraNor.Quotes.QuariNia.Products.GNR.GNR_PrintOutput gnr = BriroBex.GNR.Calc_GNR.berechne_GNR(input_gnr,
                                                                                                                              (BriroBex.Common.OfferParameter)customerParameter);
            if (VeryDirtyNotThreadSaveStuff.CalcIllustration)
            {
                VeryDirtyNotThreadSaveStuff.SetIllustration(gnr.Quote, (short)aktuelleFundGrowthRate, true);
            }

            return gnr;
        }

        /// <summary>
        /// Translates the mapper inputs into a GNR_Input: payment amount and frequency, fund split,
        /// guarantee period, escalation, client data, start date, premium type, retirement age,
        /// payment term, single premium, growth rate and growth text. Besides filling the input it
        /// reads and writes VeryDirtyNotThreadSaveStuff, and when veryDirtyHackVALBEREL is set it
        /// computes quotes itself.
        /// </summary>
        private SyraNor.Quotes.QuariNia.Products.GNR.GNR_Input getInput(Common_Base_Calc.Types.Finance.Betrag sparleistung,
                                                                                   Common_Base_Calc.Types.Enums.Zahlungsweise zahlungsweise,
                                                                                   int beitragsZahlungsdauer,
                                                                                   decimal einmalbeitrag,
                                                                                   decimal anteilFENTATIAFonds,
                                                                                   EvraRia.Util.DateTimeJN versicherungsbeginn,
                                                                                   object customerParameter,
                                                                                   bool beitragsZahlungsdauerKuerzen,
                                                                                   Common_Base_Calc.Types.Enums.Beitragsvariante beitragsvariante,
                                                                                   decimal gesamtErsparnisZuVersicherungsbeginn,
                                                                                   decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
                                                                                   IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
                                                                                   decimal gesamtErsparnisSchnitt,
                                                                                   string fendeDorsCode,
                                                                                   MapJN<string, int> valberelCustomFonds,
                                                                                   bool veryDirtyHackVALBEREL)
        {
            GNR_Input input_gnr = new GNR_Input();

            input_gnr.CalculationBasis = CalculationBasis.OverrideBonus;

            // CalculationBasisAmountMonthly: Monatliche Sparrate oder Einmalbeitrag;
            switch (zahlungsweise)
            {
                // monatliche Einzahlung
                case Zahlungsweise.monatlich:
                    // The annual sparleistung divided by 12 and rounded to cents with halves away
                    // from zero: 1000 gives 83.33, and 100.26 gives 8.355, which rounds to 8.36.
                    input_gnr.CalculationBasisAmount = Math.Round(sparleistung.getBetragswert() / 12,
                                                                  2,
                                                                  MidpointRounding.AwayFromZero);
                    input_gnr.PremiumFrequency = 0;
                    break;

                // einmalige Einzahlung
                case Zahlungsweise.einmalig:
                    // For einmalig the whole amount is used, rounded to cents. A Zahlungsweise
                    // matching neither case leaves amount and frequency as a new GNR_Input holds
                    // them.
                    input_gnr.CalculationBasisAmount = Math.Round(sparleistung.getBetragswert(),
                                                                  2,
                                                                  MidpointRounding.AwayFromZero);
                    input_gnr.PremiumFrequency = 3;
                    break;
            }

            // A FENTATIA share of exactly 1 means the whole plan goes into FENTATIA, whatever the fund code.
            if (anteilFENTATIAFonds == 1)
            {
                input_gnr.FENTATIACheck = true;
                input_gnr.FENTATIAFundPercentage = 100;
                input_gnr.FundSelection = FundSelection.AdvancedProtectionManagement;
            }
            else if (ValberelFund.isAPM(fendeDorsCode) &&
                        anteilFENTATIAFonds == 0)
            {
                // An APM fund code with no FENTATIA share puts the whole plan into the APM
                // standard strategy; FENTATIACheck stays unset.
                input_gnr.APMFundPercentage = 100;
                input_gnr.FundSelection = FundSelection.APMStandardStrategy;
            }
            else if (ValberelFund.isAPM(fendeDorsCode) &&
                     anteilFENTATIAFonds > 0)
            {
                // The share is a fraction and is truncated when cast to int percent. For example,
                // 0.305 gives fentatiaProz 30 and apmProz 70, so the two parts always add up to 100.
                int fentatiaProz = (int)(anteilFENTATIAFonds * 100);
                int apmProz = 100 - fentatiaProz;

                input_gnr.FENTATIACheck = true;
                input_gnr.FENTATIAFundPercentage = fentatiaProz;
                input_gnr.APMFundPercentage = apmProz;
                input_gnr.FundSelection = FundSelection.APMStandardAndFENTATIAStrategy;
            }
            else {
                // Any other case, including a non-APM code: the custom fund percentages are
                // summed, and entries with an empty key are skipped both here and when funds are
                // added.
                int fentatiaProz = (int)(anteilFENTATIAFonds * 100);
                int fondProzGesamt = 0;
                foreach (var fondPair in valberelCustomFonds)
                {
                    if (fondPair.Key.Length > 0)
                    {
                        fondProzGesamt += fondPair.Value;
                    }
                }

                // If the custom funds plus FENTATIA do not add up to exactly 100, the custom list is
                // dropped. The single fund from fendeDorsCode then takes the whole non-FENTATIA
                // remainder.
                if (fentatiaProz + fondProzGesamt != 100)
                {
                    // Example: share 0 and custom funds summing to 90 fail the check, giving
                    // CustomStategy with the fendeDorsCode fund at 100.
                    if (anteilFENTATIAFonds == 0)
                    {
                        input_gnr.FundSelection = FundSelection.CustomStategy;
                        input_gnr.Funds.Add(new Fund(ValberelFund.getFundType(fendeDorsCode),
                                                    100));
                    }
                    else {
                        // Example: share 0.2 gives fentatiaProz 20; custom funds summing to 70
                        // fail the check, so the fendeDorsCode fund gets the remaining 80.
                        int fondProzRest = 100 - fentatiaProz;

                        input_gnr.FENTATIACheck = true;
                        input_gnr.FENTATIAFundPercentage = fentatiaProz;
                        input_gnr.FundSelection = FundSelection.CustomStrategyAndFENTATIAStrategy;
                        input_gnr.Funds.Add(new Fund(ValberelFund.getFundType(fendeDorsCode),
                                                     fondProzRest));
                    }
                }
                else {
                    // The sum matches, so each non-empty custom fund is added with its own
                    // percentage. Example: share 0.2 with custom funds of 50 and 30 gives 20 + 80
                    // = 100.
                    foreach (var fondPair in valberelCustomFonds)
                    {
                        if (fondPair.Key.Length > 0)
                        {
                            input_gnr.Funds.Add(new Fund(ValberelFund.getFundType(fondPair.Key),
                                                         fondPair.Value));
                        }
                    }

                    // A zero share uses the custom strategy alone; any other share adds FENTATIA
                    // at fentatiaProz next to the custom funds.
                    if (anteilFENTATIAFonds == 0)
                    {
                        input_gnr.FundSelection = FundSelection.CustomStategy;
                    }
                    else {
                        input_gnr.FENTATIACheck = true;
                        input_gnr.FENTATIAFundPercentage = fentatiaProz;
                        input_gnr.FundSelection = FundSelection.CustomStrategyAndFENTATIAStrategy;
                    }
                }
            }

            // The guarantee period comes from the customer's scenario; the tax-saving arguments
            // are only used for the JalteBex scenario.
            input_gnr.GuaranteedPeriod = this.getRentengarantiezeit(gesamtErsparnisZuVersicherungsbeginn,
                                                                    steuerersparnisAlterseinkuenftegesetzSchnitt,
                                                                    steuerersparnisAlterseinkuenftegesetz,
                                                                    gesamtErsparnisSchnitt);
            // Escalation written as a whole-number percent string, for example 0.03 becomes 3%.
            input_gnr.IndexationRate = sparleistung.getSteigerung().ToString("0%");

            input_gnr.LifeAssured = this.fillClient(versicherungsbeginn);
            input_gnr.PolicyOwner = this.fillClient(versicherungsbeginn);
            input_gnr.PolicyStartDate = versicherungsbeginn.getDateTime();

            // Maps the contribution pattern to a premium type; a value other than fallend,
            // konstant or steigend leaves PremiumType as a new GNR_Input holds it.
            switch (beitragsvariante)
            {
                case Common_Base_Calc.Types.Enums.Beitragsvariante.fallend:
                    input_gnr.PremiumType = PremiumType.LumpSum;
                    break;
                case Common_Base_Calc.Types.Enums.Beitragsvariante.konstant:
                    input_gnr.PremiumType = PremiumType.Regular;
                    break;
                case Common_Base_Calc.Types.Enums.Beitragsvariante.steigend:
                    input_gnr.PremiumType = PremiumType.EscalationIndexationFlat;
                    break;
            }

            // The VI retirement age is passed as RetirementAgeOrTerm, and getZahlungsdauer
            // compares against the same age.
            input_gnr.RetirementAgeOrTerm = this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(Common_Base_Calc.Types.Enums.VIPA.VI);

            // With shortening requested the term is capped by getZahlungsdauer; otherwise 0 is
            // written.
            if (beitragsZahlungsdauerKuerzen)
            {
                short beitragsZahlungsdauer2 = this.getZahlungsdauer(beitragsZahlungsdauer,
                                                                     versicherungsbeginn);

                input_gnr.ShortenedPremiumPaymentTerm = beitragsZahlungsdauer2;
            }
            else {
                input_gnr.ShortenedPremiumPaymentTerm = 0;
            }

            // Single premium rounded by MathUtilsJN.round to 0 decimals.
            input_gnr.SinglePremium = MathUtilsJN.round(einmalbeitrag,
                                                        0);

            // Gross path, taken when CalcGNR_brutto is set and customerParameter is present, or
            // whenever BerechneFuerDrehscheibenApps is set. Here FundGrowthGroup follows the CRK
            // category; the other branch ends with its own fixed group.
            if ((VeryDirtyNotThreadSaveStuff.CalcGNR_brutto &&
                 customerParameter != null) ||
                (VeryDirtyNotThreadSaveStuff.BerechneFuerDrehscheibenApps))
            {
                // Growth table for the input's CRK category. The chosen rate is used as an index
                // into it, so that rate must lie within the array's bounds.
                decimal[] fundValues = VeryDirtyNotThreadSaveStuff.getFundValuesGNR(input_gnr.CRKCategory);
                // Drehscheiben apps always use rate index 3; otherwise the rate chosen for
                // printing in shared state is used.
                if (VeryDirtyNotThreadSaveStuff.BerechneFuerDrehscheibenApps)
                {
                    input_gnr.FundGrowthRate = 3;
                }
                else {
                    input_gnr.FundGrowthRate = VeryDirtyNotThreadSaveStuff.PrintOffer_GNRPlus_FundGrowthRate;
                }

                // Table entries are percent numbers. Dividing by 100 and formatting with one
                // optional decimal turns 6 into 6% and 6.3 into 6.3%.
                input_gnr.FundGrowthRateText = (fundValues[input_gnr.FundGrowthRate] / 100).ToString("0.#%"); // "6.3%"
                input_gnr.FundGrowthGroup = (int)input_gnr.CRKCategory;
            }
            else
            {
                // Computes one quote per entry of the category's growth table and publishes the
                // gross annuity and maturity values in shared state. Entries whose quote or output
                // is null stay 0.
                if (veryDirtyHackVALBEREL)
                {
                    CRKCategory crkCategory = input_gnr.CRKCategory;
                    input_gnr.FundGrowthGroup = (int)crkCategory;
                    decimal[] fundValues = VeryDirtyNotThreadSaveStuff.getFundValuesGNR(crkCategory);

                    decimal[] gnrBruttoRenten = new decimal[] { 0, 0, 0, 0 };
                    decimal[] gnrBruttoKapital = new decimal[] { 0, 0, 0, 0 };

                    for (int i = 0; i < fundValues.Length; i++)
                    {
                        // Each pass changes FundGrowthRate and its text on the same input object;
                        // both are set again below, so the loop's last values do not reach the
                        // returned input.
                        input_gnr.FundGrowthRate = i;
                        input_gnr.FundGrowthRateText = (fundValues[i] / 100).ToString("0.#%"); // "6.3%"

                        GNR_PrintOutput gnr_ = BriroBex.GNR.Calc_GNR.berechne_GNR(input_gnr,
                                                                                           (BriroBex.Common.OfferParameter)customerParameter);

                        if (gnr_.Quote != null && gnr_.Quote.Output != null)
                        {
                            gnrBruttoRenten[i] = gnr_.Quote.Output.Projected_AnnuityIndex_PremiumIndex;
                            gnrBruttoKapital[i] = gnr_.Quote.Output.MaturityValue;
                        }
                    }

                    // The growth table itself is stored as GnrBruttoRenditen, so index i refers to
                    // the same rate across returns, annuities and capital.
                    VeryDirtyNotThreadSaveStuff.GnrBruttoRenten = gnrBruttoRenten;
                    VeryDirtyNotThreadSaveStuff.GnrBruttoRenditen = fundValues;
                    VeryDirtyNotThreadSaveStuff.GnrBruttoKapital = gnrBruttoKapital;
                }

                // With customer parameters the rate index comes from the shared print setting and
                // the text from this fixed table of percents; index 1, for example, gives 4 / 100,
                // formatted as 4%.
                if (customerParameter != null)
                {
                    decimal[] fundValues = new decimal[] { 1, 4, 6, 8 };
                    input_gnr.FundGrowthRate = VeryDirtyNotThreadSaveStuff.PrintOffer_GNRPlus_FundGrowthRate;
                    input_gnr.FundGrowthRateText = (fundValues[input_gnr.FundGrowthRate] / 100).ToString("0.#%"); // "6.3%"
                }
                else {
                    // Without customer parameters the index comes from the scenario growth, which
                    // is passed as 6.0 for 0.06. The text is formatted from the fraction itself,
                    // so 0.06 gives 6%.
                    input_gnr.FundGrowthRate = CLHelper.getIndexOfRendite((double)((double)(this.getWertentwicklung(false) * 100)));
                    input_gnr.FundGrowthRateText = this.getWertentwicklung(false).ToString("0.#%"); // "6.3%"
                }

                // This is set after the branches above and replaces the FundGrowthGroup set from
                // the category in the veryDirtyHackVALBEREL branch.
                input_gnr.FundGrowthGroup = 5; // Eigene gruppe!!!

                // Publishes a numeric code for the input's CRK category in shared print state; a
                // category not listed here leaves the previous value in place.
                switch (input_gnr.CRKCategory)
                {
                    case CRKCategory.Mixed:
                        VeryDirtyNotThreadSaveStuff.PrintOffer_GNRPlus_CRKCategory = 2;
                        break;

                    case CRKCategory.Aggressive:
                        VeryDirtyNotThreadSaveStuff.PrintOffer_GNRPlus_CRKCategory = 1;
                        break;

                    case CRKCategory.Standard:
                        VeryDirtyNotThreadSaveStuff.PrintOffer_GNRPlus_CRKCategory = 3;
                        break;

                    case CRKCategory.Cautious:
                        VeryDirtyNotThreadSaveStuff.PrintOffer_GNRPlus_CRKCategory = 4;
                        break;

                    case CRKCategory.Dynamic:
                        VeryDirtyNotThreadSaveStuff.PrintOffer_GNRPlus_CRKCategory = 5;
                        break;
                }
            }

            return input_gnr;
        }

        /// <summary>
        /// Returns the payment term as short. When the VI retirement age is above 75, the term is
        /// capped so that payments end at age 75. Example: retirement age 80 and exact age 40 at
        /// start give 75 − 40 = 35, so a term of 40 becomes 35 and a term of 30 stays 30. A
        /// retirement age of 75 or less never caps.
        /// </summary>
        private short getZahlungsdauer(int beitragsZahlungsdauer,
                                       DateTimeJN versicherungsbeginn)
        {
            short beitragsZahlungsdauer2 = (short)beitragsZahlungsdauer;

            // wenn beabsichtigtes rentenalter größer 75 und Beitragsdauer größer (bis zum 75. Lebensjahr)
            // dann Zahlungsdauer = bis zum 75. Lebensjahr
            if (this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI) > 75)
            {
                int dauer_bis_75 = 75 - this.getKunde().getInteressent().getAlterExakt(versicherungsbeginn);
                if (beitragsZahlungsdauer > dauer_bis_75)
                {
                    beitragsZahlungsdauer2 = (short)dauer_bis_75;
                }
            }

            return beitragsZahlungsdauer2;
        }

        /// <summary>
        /// Returns the general value growth of the customer's scenario as a fraction, such as 0.06.
        /// The scenario's exact runtime type is compared, so a subclass of a listed type does not
        /// match; any other type yields the 0.06 default.
        /// </summary>
        private decimal getWertentwicklung(bool isGRP)
        {
            if (this.getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.DRAMEVAN.ZenveLin))
            {
                return ((EvnoTo.Model.SzenarioDaten.DRAMEVAN.ZenveLin)this.getKunde().getSzenario()).getWertentwicklung().getWertentwicklungAllgemein();
            }
            else if (this.getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.BAVCheck.BrabeTo))
            {
                return ((EvnoTo.Model.SzenarioDaten.BAVCheck.BrabeTo)this.getKunde().getSzenario()).getWertentwicklung().getWertentwicklungAllgemein();
            }
            else if (this.getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.RRP.RuerupSzenarioCL))
            {
                return ((EvnoTo.Model.SzenarioDaten.RRP.RuerupSzenarioCL)this.getKunde().getSzenario()).getWertentwicklung().getWertentwicklungAllgemein();
            }
            else if (this.getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.FenleBex.JalteBex))
            {
                return ((EvnoTo.Model.SzenarioDaten.FenleBex.JalteBex)this.getKunde().getSzenario()).getWertentwicklung().getWertentwicklungAllgemein();
            }
            else if (this.getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.ASt.AStRechnerSzenarioCL))
            {
                return ((EvnoTo.Model.SzenarioDaten.ASt.AStRechnerSzenarioCL)this.getKunde().getSzenario()).getWertentwicklung().getWertentwicklungAllgemein();
            }

            return 0.06m;
        }

        /// <summary>
        /// Returns the VI pension guarantee period from the customer's scenario, using the same
        /// exact-type checks as getWertentwicklung; any other scenario type gets 5. Only the
        /// JalteBex case uses the tax-saving arguments, which it forwards to obtain its Basisrente
        /// path.
        /// </summary>
        private int getRentengarantiezeit(decimal gesamtErsparnisZuVersicherungsbeginn,
                                          decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
                                          EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Finance.BetragDatum> steuerersparnisAlterseinkuenftegesetz,
                                          decimal gesamtErsparnisSchnitt)
        {
            if (this.getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.DRAMEVAN.ZenveLin))
            {
                return ((EvnoTo.Model.SzenarioDaten.DRAMEVAN.ZenveLin)this.getKunde().getSzenario()).getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().getRentengarantiezeitVI();
            }
            else if (this.getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.ASt.AStRechnerSzenarioCL))
            {
                return ((EvnoTo.Model.SzenarioDaten.ASt.AStRechnerSzenarioCL)this.getKunde().getSzenario()).getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrenteDirty().getRentengarantiezeitVI();
            }
            else if (this.getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.RRP.RuerupSzenarioCL))
            {
                return ((EvnoTo.Model.SzenarioDaten.RRP.RuerupSzenarioCL)this.getKunde().getSzenario()).getVersorgungsWegBasisrente().getRentengarantiezeitVI();
            }
            else if (this.getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.FenleBex.JalteBex))
            {
                // JalteBex builds its Basisrente path from the total and average tax savings, so
                // the guarantee period can differ with those inputs.
                return ((EvnoTo.Model.SzenarioDaten.FenleBex.JalteBex)this.getKunde().getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn,
                                                                                                                                                                                               steuerersparnisAlterseinkuenftegesetzSchnitt,
                                                                                                                                                                                               steuerersparnisAlterseinkuenftegesetz,
                                                                                                                                                                                               gesamtErsparnisSchnitt).getRentengarantiezeitVI();
            }
            else if (this.getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.BAVCheck.BrabeTo))
            {
                return ((EvnoTo.Model.SzenarioDaten.BAVCheck.BrabeTo)this.getKunde().getSzenario()).getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().getRentengarantiezeitVI();
            }

            return 5;
        }
    }
}
