/*
 * Builds the classic-pension result for a customer, either from the inherited calculation or from
 * an external product quote. When OBVARA is off and the variant is not Klassik, Fondsgebunden or
 * null, the code first validates the inputs. For Indexfuehrung it then runs a GNP quote, and for
 * Fondskombi an FKP quote. The quote's yearly annuity and maturity value go into the classic
 * pension input, and the quote's yearly values replace the savings series. After RentenRechner
 * runs, the per-year capital values are overwritten with the quote's fund values. The helpers read
 * the customer and scenario to fill the quote inputs, with fallbacks of 6% growth and a 5-year
 * guarantee.
 */
#region

using System;
using System.Collections.Generic;
using EvnoTo.Common;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using EvnoTo.Model.SzenarioDaten.BAVCheck;
using EvnoTo.Model.SzenarioDaten.ASt;
using EvnoTo.Model.SzenarioDaten.RRP;
using EvnoTo.Model.SzenarioDaten.FenleBex;
using SyraNor.Quotes.QuariNia;
using SyraNor.Quotes.QuariNia.Contacts;
using static SyraNor.Quotes.QuariNia.Contacts.Contact_Enums;
using SyraNor.Quotes.QuariNia.Products.FKP;
using SyraNor.Quotes.QuariNia.Products.GNP;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Financial.Types;
using ZaldeNor.Calc_Renten.OutPut;
using ZaldeNor.Zeitdaten.Output;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model;
using Common_Core.Model.SzenarioDaten;
using BriroBex.Common;
using BriroBex.FKP;
using BriroBex.GNP;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Util;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

#endregion

namespace EvnoTo.Calc_Mapper
{
    /// <summary>
    ///   Mapper für Versorgugsweg Klassische Rente-Rechner
    /// </summary>
    public class Calc_VersorgungswegKlassRV_Mapper : Common_Core.Model.Calc_Mapper.Calc_VersorgungswegKlassRV_Mapper
    {
        /// <summary>
        /// The order of steps matters here. The quote has to run before fillKlassischeRVInput,
        /// because its annuity and maturity value are inputs to it. RentenRechner has to run before
        /// the capital-value loop, because that loop edits the calculator's own output. Any other
        /// variant, or any case with OBVARA on, returns the base result unchanged.
        /// </summary>
        public override VersorgungswegeOutput berechneKlassRV(VIPA vipa, Betrag sparleistung,
                                                              decimal zinsAnsparphase, decimal zinsLeistungsphase,
                                                              decimal rentensteigerung, int rentensteigerungsfreieJahre,
                                                              DateTimeJN rentenbeginnjahr,
                                                              bool bruttorenteIstBekannt,
                                                              decimal bruttorenteBekanntRentenbeginnjahr,
                                                              bool kapitalwertRentenBeginnjahrIstBekannt,
                                                              decimal kapitalwertRentenBeginnjahrBekannt,
                                                              decimal verwaltungskostenSatz, decimal abschlusskostenSatz,
                                                              int anzahlVerteiljahre, Zahlungsweise zahlungsweise,
                                                              decimal ausgabeaufschlagSatz, ProduktVariante? produktVariante,
                                                              int beitragsZahlungsdauer, decimal einmalbeitrag, Beitragsvariante beitragsvariante,
                                                              decimal fentatiaAnteil, bool fentatiaAnteilVorhanden,
                                                              bool berechneOBVARA, DateTimeJN versicherungsbeginn,
                                                              object customerParameter, bool beitragsZahlungsdauerKuerzen,
                                                              SetzungAnsparjahre setzungsansparjahre,
                                                              IOutputZeitdaten zeitdatenAnsparphase,
                                                              bool sparleistungFuerAlleJahreGegeben,
                                                              IListJN<BetragDatum> sparleistungAlleJahre,
                                                              decimal gesamtersparnis,
                                                              IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
                                                              decimal gesamtErsparnisSchnitt,
                                                              decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
                                                              string fendeDorsCode, MapJN<string, int> valberelCustomFonds)
        {
            // Forcing is done on a local copy, so the base call at the end still receives the
            // caller's original berechneOBVARA and not the forced value.
            bool mitOBVARABerechnen = berechneOBVARA;
            // The negated condition means: OBVARA is forced on for Klassik, Fondsgebunden and a null
            // variant, so those always go to the base calculation at the end.
            if (!(produktVariante != ProduktVariante.Klassik && produktVariante != ProduktVariante.Fondsgebunden))
            {
                mitOBVARABerechnen = true;
            }

            if (!mitOBVARABerechnen)
            {
                // Both quote outputs are created even though at most one quote runs. The loops
                // below can then test the Quote of either one without a null output object, and a
                // variant without a quote simply sees no valid result.
                GNP_PrintOutput gnpPrintOutput = new GNP_PrintOutput();
                FKP_PrintOutput fkpPrintOutput = new FKP_PrintOutput();

                // This year count bounds both loops below. It is also the highest 1-based year
                // index read from the quote, so a quote with fewer years than this would be read
                // past its end.
                short anzahlJahreAnsparphase = (short)zeitdatenAnsparphase.getAnzahlJahreAnsparphase();
                // Both values stay 0 when validation fails or the variant has no quote, such as
                // ChancenFonds. In that case the classic calculation receives zero as its annuity
                // and capital value.
                decimal annuityIndex = 0;
                decimal finalRentBenefitAmount = 0;

                // An empty error text means the inputs passed. The check uses the index-based rent
                // type and the insured person's retirement age. It also uses the exact age at
                // policy start, the earliest subsidised retirement age, the whole saving years and
                // the payments in the final year. Any error text skips the quote, so every yearly
                // value further down becomes 0.
                if (StringUtilJN.isNullOrEmpty(ValidityCheck.getErrorText(Rententyp.indexBasiert,
                                                                           produktVariante, sparleistung.getBetragswert(),
                                                                           einmalbeitrag,
                                                                           this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Versicherter),
                                                                           this.getKunde().getInteressent().getAlterExakt(versicherungsbeginn),
                                                                           beitragsvariante, VIPA.Versicherter,
                                                                           fentatiaAnteil, fentatiaAnteilVorhanden, this.getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterPrivateRente(),
                                                                           zeitdatenAnsparphase.getAnzahlGanzeJahreAnsparphase(),
                                                                           zeitdatenAnsparphase.getAnzahlZahlungenEndjahr(),
                                                                           false, false)))
                {
                    // Only these two variants produce a quote. Every other variant leaves the
                    // annuity and maturity value at 0.
                    switch (produktVariante)
                    {
                        case ProduktVariante.Indexfuehrung:
                            {
                                gnpPrintOutput = berechneGNP(sparleistung,
                                                           zahlungsweise, versicherungsbeginn,
                                                           beitragsvariante,
                                                           beitragsZahlungsdauer,
                                                           beitragsZahlungsdauerKuerzen,
                                                           einmalbeitrag, customerParameter,
                                                           fentatiaAnteil, gesamtersparnis,
                                                           steuerersparnisAlterseinkuenftegesetzSchnitt,
                                                           steuerersparnisAlterseinkuenftegesetz,
                                                           gesamtErsparnisSchnitt,
                                                           fendeDorsCode, valberelCustomFonds);

                                // The projected annuity index is multiplied by 12 before use, so a
                                // quote value of 150 becomes 1800.
                                annuityIndex = gnpPrintOutput.Quote.Output.Projected_AnnuityIndex_PremiumIndex * 12;
                                // The maturity value becomes the capital value handed to the
                                // classic calculation as the known figure at retirement start.
                                finalRentBenefitAmount = gnpPrintOutput.Quote.Output.MaturityValue;
                                break;
                            }
                        case ProduktVariante.Fondskombi:
                            {
                                fkpPrintOutput = berechneFKP(einmalbeitrag, versicherungsbeginn, customerParameter,
                                                           gesamtersparnis,
                                                           steuerersparnisAlterseinkuenftegesetzSchnitt,
                                                           steuerersparnisAlterseinkuenftegesetz,
                                                           gesamtErsparnisSchnitt,
                                                           fentatiaAnteil,
                                                           fendeDorsCode, valberelCustomFonds);
                                // The FKP quote uses the same scaling: an indexed annuity value of
                                // 200 becomes 2400.
                                annuityIndex = fkpPrintOutput.Quote.Output.IndexedAnnuityValue * 12;
                                finalRentBenefitAmount = fkpPrintOutput.Quote.Output.MaturityValue;
                                break;
                            }
                    }
                }

                VersorgungswegeInput apiDRAMEVANData = new VersorgungswegeInput();
                // fillKlassischeRVInput returns the filled input, which replaces the empty object
                // passed in. The fifth argument is the constant 0.01 instead of the
                // rentensteigerung parameter. annuityIndex and finalRentBenefitAmount are each
                // preceded by true, and the remaining arguments are passed through.
                apiDRAMEVANData = this.fillKlassischeRVInput(vipa,
                                                        sparleistung,
                                                        zinsAnsparphase, zinsLeistungsphase,
                                                        0.01m,
                                                        rentensteigerungsfreieJahre,
                                                        apiDRAMEVANData,
                                                        rentenbeginnjahr,
                                                        true,
                                                        annuityIndex, true,
                                                        finalRentBenefitAmount,
                                                        verwaltungskostenSatz,
                                                        abschlusskostenSatz, anzahlVerteiljahre,
                                                        zahlungsweise, ausgabeaufschlagSatz,
                                                        einmalbeitrag, beitragsZahlungsdauer,
                                                        versicherungsbeginn, setzungsansparjahre,
                                                        zeitdatenAnsparphase, sparleistungFuerAlleJahreGegeben,
                                                        sparleistungAlleJahre, gesamtersparnis,
                                                        steuerersparnisAlterseinkuenftegesetz,
                                                        gesamtErsparnisSchnitt,
                                                        steuerersparnisAlterseinkuenftegesetzSchnitt);

                // The flag is switched on so the calculator takes its savings from the list filled
                // below. New entries are added after whatever the list already holds.
                apiDRAMEVANData.getPersonVI().setSparleistungFuerAlleJahreGegeben(true);
                // One entry is added per saving year and dated policy-start year plus ii. The
                // quote is read with the 1-based year index ii + 1, so ii = 0 reads quote year 1,
                // dated in the start year.
                for (int ii = 0; ii < anzahlJahreAnsparphase; ii++)
                {
                    switch (produktVariante)
                    {
                        case ProduktVariante.Indexfuehrung:
                            {
                                // A missing or invalid quote still adds a 0 entry for the year, so
                                // the list length stays equal to the number of saving years.
                                if (gnpPrintOutput.Quote != null && gnpPrintOutput.Quote.OutputValidationResult.IsValid)
                                {
                                    apiDRAMEVANData.getPersonVI().getSparleistungAlleJahre().add(new BetragDatum(gnpPrintOutput.Quote.Output[(short)(ii + 1)], versicherungsbeginn.getYear() + ii));
                                }
                                else
                                {
                                    apiDRAMEVANData.getPersonVI().getSparleistungAlleJahre().add(new BetragDatum(0, versicherungsbeginn.getYear() + ii));
                                }
                                break;
                            }
                        case ProduktVariante.Fondskombi:
                            {
                                if (fkpPrintOutput.Quote != null && fkpPrintOutput.Quote.OutputValidationResult.IsValid)
                                {
                                    apiDRAMEVANData.getPersonVI().getSparleistungAlleJahre().add(new BetragDatum(fkpPrintOutput.Quote.Output[(short)(ii + 1)], versicherungsbeginn.getYear() + ii));
                                }
                                else
                                {
                                    apiDRAMEVANData.getPersonVI().getSparleistungAlleJahre().add(new BetragDatum(0, versicherungsbeginn.getYear() + ii));
                                }
                                break;
                            }
                        // ChancenFonds never gets a quote, so all of its yearly savings are 0.
                        // Variants not listed here add no entries at all.
                        case ProduktVariante.ChancenFonds:
                            {
                                apiDRAMEVANData.getPersonVI().getSparleistungAlleJahre().add(new BetragDatum(0, versicherungsbeginn.getYear() + ii));
                                break;
                            }
                    }
                }

                // The classic pension calculator runs on the filled input. Its capital values for
                // the saving years are then replaced in place on the returned output.
                VersorgungswegeOutput apiDRAMEVANOutput = RentenRechner.getKlassischeRV(apiDRAMEVANData);

                //ueberschreibe Kapitalwerte ansparphase: Kapitalwerte Jahre:
                OutputEndKapitalwertEinerZahlungsreihe temp = apiDRAMEVANOutput.getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre();

                // Year ii of the capital-value series is overwritten for each saving year. The
                // series therefore needs at least anzahlJahreAnsparphase entries, or get(ii)
                // fails.
                for (int ii = 0; ii < anzahlJahreAnsparphase; ii++)
                {
                    // The growth fraction is turned into percent first, so 0.06 becomes 6.0, and
                    // then into the quote's rate index. That index selects the fund-value row, and
                    // ii + 1 selects the year. The value is the same on every pass.
                    short fundGrowthRateGroup1Index = (short)CLHelper.getIndexOfRendite((double)(this.getWertentwicklung(false) * 100));
                    switch (produktVariante)
                    {
                        case ProduktVariante.Indexfuehrung:
                            {
                                if (gnpPrintOutput.Quote != null && gnpPrintOutput.Quote.OutputValidationResult.IsValid)
                                {
                                    // A valid GNP quote supplies the fund value for this year.
                                    // Otherwise the year's capital value is set to 0.
                                    temp.getAlleJahre().get(ii).setKapitalwert(gnpPrintOutput.Quote.Output.get_FundValues(fundGrowthRateGroup1Index, (short)(ii + 1)));
                                }
                                else
                                {
                                    temp.getAlleJahre().get(ii).setKapitalwert(0);
                                }
                                break;
                            }
                        case ProduktVariante.Fondskombi:
                            {
                                if (fkpPrintOutput.Quote != null && fkpPrintOutput.Quote.OutputValidationResult.IsValid)
                                {
                                    temp.getAlleJahre().get(ii).setKapitalwert(fkpPrintOutput.Quote.Output.get_FundValues(fundGrowthRateGroup1Index, (short)(ii + 1)));
                                }
                                else
                                {
                                    temp.getAlleJahre().get(ii).setKapitalwert(0);
                                }
                                break;
                            }
                        case ProduktVariante.ChancenFonds:
                            {
                                // As with the savings, ChancenFonds has no quote, so its capital
                                // values are all zeroed.
                                temp.getAlleJahre().get(ii).setKapitalwert(0);
                                break;
                            }
                    }
                }
                // The returned object is the calculator's output, including the overwritten
                // capital values.
                return apiDRAMEVANOutput;
            }

            // Variants with OBVARA enabled, and Klassik and Fondsgebunden always, use the standard
            // classic pension calculation with every original argument.
            return base.berechneKlassRV(vipa, sparleistung, zinsAnsparphase, zinsLeistungsphase,
                                        rentensteigerung, rentensteigerungsfreieJahre, rentenbeginnjahr,
                                        bruttorenteIstBekannt, bruttorenteBekanntRentenbeginnjahr,
                                        kapitalwertRentenBeginnjahrIstBekannt, kapitalwertRentenBeginnjahrBekannt,
                                        verwaltungskostenSatz, abschlusskostenSatz, anzahlVerteiljahre,
                                        zahlungsweise, ausgabeaufschlagSatz, produktVariante,
                                        beitragsZahlungsdauer, einmalbeitrag, beitragsvariante,
                                        fentatiaAnteil, fentatiaAnteilVorhanden, berechneOBVARA, versicherungsbeginn,
                                        customerParameter, beitragsZahlungsdauerKuerzen, setzungsansparjahre,
                                        zeitdatenAnsparphase, sparleistungFuerAlleJahreGegeben,
                                        sparleistungAlleJahre, gesamtersparnis,
                                        steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt,
                                        steuerersparnisAlterseinkuenftegesetzSchnitt,
                                        fendeDorsCode, valberelCustomFonds);
        }

        /// <summary>
        /// Builds a quote client from the customer's prospect data: exact age at policy start,
        /// gender, smoker status, title, names, birth date, address and contact data. The other
        /// arguments are fixed: two false flags, empty strings, -1 twice, high desk-work
        /// allocation, secondary education and 67. Each quote calls this twice with identical
        /// arguments, once for the insured person and once for the policy owner.
        /// </summary>
        private Client fillClient(DateTimeJN versicherungsbeginn)
        {
            Client client = CLHelper.generateClient(false, this.getKunde().getInteressent().getAlterExakt(versicherungsbeginn),
                this.getKunde().getInteressent().getGeschlecht(), this.getKunde().getInteressent().isRaucher(), false,
                this.getKunde().getInteressent().getTitel(), this.getKunde().getInteressent().getVorname(), this.getKunde().getInteressent().getName(),
                this.getKunde().getInteressent().getGeburtsdatum(), this.getKunde().getAdresse(),
                this.getKunde().getKontaktdaten(), string.Empty, -1, -1, this.getKunde().isVerheiratet(),
                this.getKunde().getInteressent().getBerufsgruppe(), string.Empty, string.Empty, DeskworkAllocation.High, EducationLevels.Secondary, 67);

            return client;
        }

        /// <summary>
        /// Fills a GNP_Input from the regular premium, fund split, growth rate, guarantee period,
        /// clients, premium type, retirement age, payment term and single premium. It then calls
        /// Calc_GNP, passing only the parameter object whose type matches.
        /// </summary>
        private GNP_PrintOutput berechneGNP(Betrag sparleistung, Zahlungsweise zahlungsweise, DateTimeJN versicherungsbeginn, Beitragsvariante beitragsvariante, int beitragsZahlungsdauer,
                                            bool beitragsZahlungsdauerKuerzen, decimal einmalbeitrag, object customerParameter, decimal fentatiaAnteil,
                                            decimal gesamtErsparnisZuVersicherungsbeginn,
                                            decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
                                            IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
                                            decimal gesamtErsparnisSchnitt,
                                            string fendeDorsCode, MapJN<string, int> valberelCustomFonds)
        {
            GNP_Input GNPData = new GNP_Input();
            GNPData.CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNP.CalculationBasis.RegularPremiumAmount; //calculationBasis

            //calculationBasisAmount from sparleistung & zahlungsweise
            switch (zahlungsweise)
            {
                case Zahlungsweise.monatlich:
                    // sparleistung is taken as a yearly amount. For monthly payment it is divided
                    // by 12 and rounded to cents with midpoints away from zero, so 1000 becomes
                    // 83.33. Any other Zahlungsweise leaves both the amount and the frequency
                    // unset.
                    GNPData.CalculationBasisAmount = Math.Round(sparleistung.getBetragswert() / 12, 2, MidpointRounding.AwayFromZero);
                    GNPData.PremiumFrequency = (int)SyraNor.Quotes.QuariNia.Products.GNP.PremiumFrequency.Monthly;
                    break;
                case Zahlungsweise.jaehrlich:
                    GNPData.CalculationBasisAmount = Math.Round(sparleistung.getBetragswert(), 2, MidpointRounding.AwayFromZero);
                    GNPData.PremiumFrequency = (int)SyraNor.Quotes.QuariNia.Products.GNP.PremiumFrequency.Yearly;
                    break;
            }

            // Fund split rules: a share of exactly 1 means all FENTATIA; an APM fund code with a share
            // of 0 means all APM; APM with a share above 0 splits between FENTATIA and APM; anything
            // else uses custom funds.
            if (fentatiaAnteil == Decimal.One)
            {
                GNPData.FENTATIACheck = true;
                GNPData.FENTATIAFundPercentage = 100;
                GNPData.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.FENTATIA;
            }
            else if (ValberelFund.isAPM(fendeDorsCode) && fentatiaAnteil == 0)
            {
                GNPData.APMFundPercentage = 100;
                GNPData.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.APM;
            }
            else if (ValberelFund.isAPM(fendeDorsCode) && fentatiaAnteil > 0)
            {
                // The cast to int truncates, so a share of 0.355 gives 35% FENTATIA and 65% APM.
                int fentatiaPercentage = (int)(fentatiaAnteil * 100);
                int apmPercentage = 100 - fentatiaPercentage;
                GNPData.FENTATIACheck = true;
                GNPData.FENTATIAFundPercentage = fentatiaPercentage;
                GNPData.APMFundPercentage = apmPercentage;
                GNPData.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.FentatiaApm;
            }
            else
            {
                int fentatiaPercentage = (int)(fentatiaAnteil * 100);
                int customFundPercentage = 0;

                // Only entries with a non-empty key count toward the total. The same filter is
                // applied when the funds are added below, so the sum and the added funds always
                // match.
                foreach (KeyValuePair<string, int> kvp in valberelCustomFonds)
                {
                    if (kvp.Key.Length > 0)
                    {
                        customFundPercentage += kvp.Value;
                    }
                }

                // If FENTATIA plus the custom funds do not add up to exactly 100, the custom list is
                // ignored and the single fendeDorsCode fund takes the rest.
                if ((fentatiaPercentage + customFundPercentage) != 100)
                {
                    if (fentatiaAnteil == 0)
                    {
                        GNPData.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.Custom;
                        // With no FENTATIA share, the whole 100% goes to the single fund mapped
                        // from fendeDorsCode.
                        GNPData.Funds.Add(new Fund(ValberelFund.getFundType(fendeDorsCode), 100));
                    }
                    else
                    {
                        // FENTATIA keeps its share and the fund from fendeDorsCode takes the rest, so
                        // FENTATIA 30 leaves 70.
                        int remainingPercentage = 100 - fentatiaPercentage;
                        GNPData.FENTATIACheck = true;
                        GNPData.FENTATIAFundPercentage = fentatiaPercentage;
                        GNPData.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.FentatiaCustom;
                        GNPData.Funds.Add(new Fund(ValberelFund.getFundType(fendeDorsCode), remainingPercentage));
                    }
                }
                else
                {
                    // The custom percentages add up to 100 together with FENTATIA, so they are passed
                    // on one fund each, skipping empty keys.
                    foreach (KeyValuePair<string, int> kvp in valberelCustomFonds)
                    {
                        if (kvp.Key.Length > 0)
                        {
                            GNPData.Funds.Add(new Fund(ValberelFund.getFundType(kvp.Key), kvp.Value));
                        }
                    }

                    if (fentatiaAnteil == 0)
                    {
                        GNPData.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.Custom;
                    }
                    else
                    {
                        GNPData.FENTATIACheck = true;
                        GNPData.FENTATIAFundPercentage = fentatiaPercentage;
                        GNPData.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.FentatiaCustom;
                    }
                }
            }

            // GNP always uses growth group 4. The rate index comes from the growth in percent, so
            // 0.06 becomes 6.0.
            GNPData.FundGrowthGroup = 4;
            GNPData.FundGrowthRate = CLHelper.getIndexOfRendite((double)(this.getWertentwicklung(false) * 100));
            // The "0.#%" format multiplies by 100 and keeps at most one decimal, so 0.06 shows as
            // 6% and 0.065 as 6.5%.
            GNPData.FundGrowthRateText = this.getWertentwicklung(false).ToString("0.#%");
            GNPData.GuaranteedPeriod = this.getRentengarantiezeit(
                                            gesamtErsparnisZuVersicherungsbeginn,
                                            steuerersparnisAlterseinkuenftegesetzSchnitt,
                                            steuerersparnisAlterseinkuenftegesetz,
                                            gesamtErsparnisSchnitt);
            // The yearly premium increase is sent as whole-percent text, so 0.03 becomes "3%".
            GNPData.IndexationRate = sparleistung.getSteigerung().ToString("0%");
            GNPData.LifeAssured = this.fillClient(versicherungsbeginn);
            GNPData.PolicyOwner = this.fillClient(versicherungsbeginn);
            GNPData.PolicyStartDate = versicherungsbeginn.getDateTime();
            switch (beitragsvariante)
            {
                case Beitragsvariante.ZahlungBisVertragsende:
                    GNPData.PremiumType = SyraNor.Quotes.QuariNia.Products.GNP.PremiumType.UntilPolicyEnd;
                    break;
                case Beitragsvariante.ZahlungsdauerVariabel:
                    GNPData.PremiumType = SyraNor.Quotes.QuariNia.Products.GNP.PremiumType.UntilRetirement;
                    break;
                case Beitragsvariante.ZahlungsdauerFestgelegt:
                    GNPData.PremiumType = SyraNor.Quotes.QuariNia.Products.GNP.PremiumType.Fixed;
                    break;
            }
            GNPData.RetirementAgeOrTerm = this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Versicherter); // should not be 0
            short beitragsZahlDauer = (short)beitragsZahlungsdauer;

            // When the retirement age is over 75, the payment term is capped so payments end by
            // age 75. A customer aged 40 with 40 requested years gets 35. The cap only reaches the
            // quote when shortening is requested below.
            if (this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Versicherter) > 75)
            {
                int tmp_beitragszahldauer_bis_75 = 75 - this.getKunde().getInteressent().getAlterExakt(versicherungsbeginn);
                if (beitragsZahlungsdauer > tmp_beitragszahldauer_bis_75)
                {
                    beitragsZahlDauer = (short)tmp_beitragszahldauer_bis_75;
                }
            }

            // Without shortening, 0 is sent, and the capped term above is dropped.
            if (beitragsZahlungsdauerKuerzen)
            {
                GNPData.ShortenedPremiumPaymentTerm = beitragsZahlDauer;
            }
            else
            {
                GNPData.ShortenedPremiumPaymentTerm = 0;
            }
            // The single premium goes to the quote rounded to 0 decimal places.
            GNPData.SinglePremium = MathUtilsJN.round(einmalbeitrag, 0);

            OfferParameter offerCustomerParameter = null;
            ProposalParameter proposalCustomerParameter = null;

            // Both parameters stay null unless customerParameter has the matching type. Calc_GNP
            // receives whichever one applies.
            if (customerParameter is OfferParameter)
            {
                offerCustomerParameter = (OfferParameter)customerParameter;
            }

            if (customerParameter is ProposalParameter)
            {
                proposalCustomerParameter = (ProposalParameter)customerParameter;
            }

            return Calc_GNP.berechne_GNP(GNPData, offerCustomerParameter, proposalCustomerParameter);
        }

        /// <summary>
        /// Fills an FKP_Input from the growth rate, guarantee period, clients, retirement age,
        /// single premium and fund split. Unlike GNP, no regular premium, frequency, premium type
        /// or payment term is set here.
        /// </summary>
        private FKP_PrintOutput berechneFKP(decimal einmalbeitrag, DateTimeJN versicherungsbeginn, object customerParameter,
                                            decimal gesamtErsparnisZuVersicherungsbeginn,
                                            decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
                                            IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
                                            decimal gesamtErsparnisSchnitt,
                                            decimal fentatiaAnteil, string fendeDorsCode, MapJN<string, int> valberelCustomFonds)
        {
            FKP_Input FKPData = new FKP_Input();

            // The growth is read once into a local, so the adjustment below reaches the group
            // choice, the rate index and the text alike. For example, 0.01 becomes 0.02, goes to
            // Group1 and shows as "2%", while 0.05 stays in Group0.
            decimal wertentwicklung = getWertentwicklung(false);

            // A growth of 1% is raised to 2% before the group is chosen, so it is treated as a
            // Group1 rate.
            if (wertentwicklung == 0.01m)
            {
                wertentwicklung = 0.02m;
            }

            // Exactly 2, 4, 6 or 8% use the Group1 index table; every other rate uses Group0.
            if (wertentwicklung == 0.02m || wertentwicklung == 0.04m || wertentwicklung == 0.06m || wertentwicklung == 0.08m)
            {
                FKPData.FundGrowthGroup = (int)FundGrowthRateGroupType.Group1;
                FKPData.FundGrowthRate = CLHelper.getIndexOfRenditeFKPGroup1((double)(wertentwicklung * 100));
            }
            else
            {
                FKPData.FundGrowthGroup = (int)FundGrowthRateGroupType.Group0;
                FKPData.FundGrowthRate = CLHelper.getIndexOfRenditeFKPGroup0((double)(wertentwicklung * 100));
            }

            FKPData.FundGrowthRateText = wertentwicklung.ToString("0.#%");
            FKPData.GuaranteedPeriod =
                this.getRentengarantiezeit(gesamtErsparnisZuVersicherungsbeginn,
                    steuerersparnisAlterseinkuenftegesetzSchnitt,
                    steuerersparnisAlterseinkuenftegesetz,
                    gesamtErsparnisSchnitt);
            FKPData.LifeAssured = this.fillClient(versicherungsbeginn);
            FKPData.PolicyOwner = this.fillClient(versicherungsbeginn);
            FKPData.PolicyStartDate = versicherungsbeginn.getDateTime();
            FKPData.RetirementAgeOrTerm = this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Versicherter);
            FKPData.SinglePremium = MathUtilsJN.round(einmalbeitrag, 0);

            // The fund split follows the same rules and percentages as in berechneGNP, applied to
            // the FKP types.
            if (fentatiaAnteil == Decimal.One)
            {
                FKPData.FENTATIACheck = true;
                FKPData.FENTATIAFundPercentage = 100;
                FKPData.FundSelection = SyraNor.Quotes.QuariNia.Products.FKP.FundSelection.FENTATIA;
            }
            else if (ValberelFund.isAPM(fendeDorsCode) && fentatiaAnteil == 0)
            {
                FKPData.APMFundPercentage = 100;
                FKPData.FundSelection = SyraNor.Quotes.QuariNia.Products.FKP.FundSelection.APM;
            }
            else if (ValberelFund.isAPM(fendeDorsCode) && fentatiaAnteil > 0)
            {
                int fentatiaPercentage = (int)(fentatiaAnteil * 100);
                int apmPercentage = 100 - fentatiaPercentage;

                FKPData.FENTATIACheck = true;
                FKPData.FENTATIAFundPercentage = fentatiaPercentage;
                FKPData.APMFundPercentage = apmPercentage;
                FKPData.FundSelection = SyraNor.Quotes.QuariNia.Products.FKP.FundSelection.FentatiaApm;
            }
            else
            {
                int fentatiaPercentage = (int)(fentatiaAnteil * 100);
                int customFundPercentage = 0;

                foreach (KeyValuePair<string, int> kvp in valberelCustomFonds)
                {
                    if (kvp.Key.Length > 0)
                    {
                        customFundPercentage += kvp.Value;
                    }
                }

                if ((fentatiaPercentage + customFundPercentage) != 100)
                {
                    if (fentatiaAnteil == 0)
                    {
                        FKPData.FundSelection = SyraNor.Quotes.QuariNia.Products.FKP.FundSelection.Custom;
                        FKPData.Funds.Add(new Fund(ValberelFund.getFundType(fendeDorsCode), 100));
                    }
                    else
                    {
                        int remainingPercentage = 100 - fentatiaPercentage;
                        FKPData.FENTATIACheck = true;
                        FKPData.FENTATIAFundPercentage = fentatiaPercentage;
                        FKPData.FundSelection = SyraNor.Quotes.QuariNia.Products.FKP.FundSelection.FentatiaCustom;
                        FKPData.Funds.Add(new Fund(ValberelFund.getFundType(fendeDorsCode), remainingPercentage));
                    }
                }
                else
                {
                    foreach (KeyValuePair<string, int> kvp in valberelCustomFonds)
                    {
                        if (kvp.Key.Length > 0)
                        {
                            FKPData.Funds.Add(new Fund(ValberelFund.getFundType(kvp.Key), kvp.Value));
                        }
                    }

                    if (fentatiaAnteil == 0)
                    {
                        FKPData.FundSelection = SyraNor.Quotes.QuariNia.Products.FKP.FundSelection.Custom;
                    }
                    else
                    {
                        FKPData.FENTATIACheck = true;
                        FKPData.FENTATIAFundPercentage = fentatiaPercentage;
                        FKPData.FundSelection = SyraNor.Quotes.QuariNia.Products.FKP.FundSelection.FentatiaCustom;
                    }
                }
            }

            // The growth rate type is set to Group1 in every case, separately from the
            // FundGrowthGroup chosen above.
            FKPData.FundGrowthRateType = SyraNor.Quotes.QuariNia.Products.FKP.GrowthRateGroupType.Group1;

            // customerParameter must be an OfferParameter or null, because the direct cast throws
            // InvalidCastException for any other type.
            return Calc_FKP.berechne_FKP(FKPData, (OfferParameter)customerParameter);
        }

        /// <summary>
        /// Returns the guaranteed pension period held by the current scenario's classic pension
        /// path. The comparisons use exact runtime types, so a subclass of these scenarios does not
        /// match and falls through to the default of 5.
        /// </summary>
        private int getRentengarantiezeit(decimal gesamtErsparnisZuVersicherungsbeginn,
                                          decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
                                          IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
                                          decimal gesamtErsparnisSchnitt)
        {
            // For these scenarios the period is read from the recommended pension products.
            if (this.getKunde().getSzenario().GetType() == typeof(ZenveLin))
            {
                return ((ZenveLin)this.getKunde().getSzenario()).getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().getRentengarantiezeitVI();
            }
            if (this.getKunde().getSzenario().GetType() == typeof(AStRechnerSzenarioCL))
            {
                // For this scenario the path comes from the single-premium recommendation.
                return ((AStRechnerSzenarioCL)this.getKunde().getSzenario()).getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteDirty().getRentengarantiezeitVI();
            }
            if (this.getKunde().getSzenario().GetType() == typeof(RuerupSzenarioCL))
            {
                return ((RuerupSzenarioCL)this.getKunde().getSzenario()).getVersorgungswegKlassischeRente().getRentengarantiezeitVI();
            }
            if (this.getKunde().getSzenario().GetType() == typeof(JalteBex))
            {
                // Only the FenleBex scenario uses the savings and tax figures to find its classic
                // pension path.
                return ((JalteBex)this.getKunde().getSzenario()).getVersorgungswegKlassischeRente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).getRentengarantiezeitVI();
            }
            if (this.getKunde().getSzenario().GetType() == typeof(BrabeTo))
            {
                // The BAV scenario reads the period from its BAV product recommendation.
                return ((BrabeTo)this.getKunde().getSzenario()).getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente().getRentengarantiezeitVI();
            }
            // Any other scenario type gets a 5-year guarantee period.
            return 5;
        }

        /// <summary>
        /// Returns the general growth rate as a fraction, where 0.06 means 6%. The value comes from
        /// the scenario when it implements IWertentwicklung, and is 0.06 otherwise. Both quote
        /// builders and the capital-value loop depend on this fraction form.
        /// </summary>
        private decimal getWertentwicklung(bool isGRP)
        {
            if (this.getKunde().getSzenario() is EvnoTo.Common.IF.IWertentwicklung)
            {
                EvnoTo.Common.IF.IWertentwicklung szenario2 = (EvnoTo.Common.IF.IWertentwicklung)this.getKunde().getSzenario();
                return szenario2.getWertentwicklung().getWertentwicklungAllgemein();
            }
            return 0.06m;
        }
    }
}
