/*
 * Changes the capital-product calculation for private retirement type FV when the product variant
 * is not Standard or Premium; every other case goes to the base mapper. For those variants it runs
 * an external GNP or FKP quote, but only if the validity check returns no error text. It builds a
 * VersorgungswegeInput with tax settings from the customer's tax service and uses the quote's
 * maturity value as the return rate. The quote's yearly values are appended as savings, the KLV
 * calculator runs, and the yearly capital values in its output are then overwritten with the
 * quote's fund values. getWertentwicklung supplies the growth rate to both quote builders and to
 * the fund-value lookup.
 */
using ZaldeNor.Zeitdaten.Output;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Interfaces;
using Common_Base_Calc.Types.Personendaten;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.Adapter.Steuer;
using System;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Calc_Kapitalanlagen.OutPut;
using ZaldeNor.Calc_Financial.Types;
using System.Collections.Generic;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvnoTo.Model.SzenarioDaten;
using EvraRia.Util;
using SyraNor.Quotes.QuariNia;
using SyraNor.Quotes.QuariNia.Products.GNP;
using SyraNor.Quotes.QuariNia.Products.FKP;
using BriroBex.GNP;
using SyraNor.Quotes.QuariNia.Contacts;
using BriroBex.Common;
using BriroBex.FKP;
using GNP = SyraNor.Quotes.QuariNia.Products.GNP;
using FKP = SyraNor.Quotes.QuariNia.Products.FKP;

namespace EvnoTo.Calc_Mapper
{
    public class Calc_Kapitalprodukte_Mapper : Common_Core.Model.Calc_Mapper.Calc_Kapitalprodukte_Mapper
    {
        public override VersorgungswegeOutput berechneKapitalprodukt(VIPA? vipa, Betrag sparleistung, decimal einmalBeitrag, decimal zinsAnsparphase, decimal zinsLeistungsphase, decimal rentensteigerung, decimal faktorSofortSteuerabschlag, decimal basiszinsVorabpauschale, decimal wkPauschaleBasiszins, decimal satzTeilfreistellung, Rententyp rententyp, EvraRia.Util.DateTimeJN rentenbeginnjahr, EvraRia.Util.DateTimeJN versicherungsbeginn, EvraRia.Collection.Interfaces.IListJN<BetragDatum> sparleistungallejahre, bool sparleistungFuerAlleJahreGegeben, bool thesErtragjaNein, bool kapitalwertRentenBeginnjahrIstBekannt, decimal kapitalwertRentenBeginnjahrBekannt, decimal verwaltungskostenSatz, decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, decimal ausgabeaufschlagSatz, int beitragsZahlungsdauer, ProduktVariante? produktVariante, Rententyp rententypPrivate, Beitragsvariante beitragsvariante, decimal fentatiaAnteil, bool fentatiaAnteilVorhanden, bool beitragsZahlungsdauerKuerzen, SetzungAnsparjahre setzungsansparjahre, IOutputZeitdaten zeitdatenAnsparphase, decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt)
        {
            // Only private retirement type FV can take the quote path; any other type goes
            // straight to the base calculation at the end.
            if (rententypPrivate == Rententyp.FV)
            {

                // A null produktVariante also passes this test. It then matches no case in the
                // switches below, so rendite stays 0 and no yearly values are added or
                // overwritten. The same holds for any variant without a case.
                if (produktVariante != ProduktVariante.Standard && produktVariante != ProduktVariante.Premium)
                {
                    // Both outputs are created up front so the loops below can read Quote
                    // whichever variant ran, or when validation blocked the quote. The loops turn
                    // a null or invalid Quote into zeros.
                    GNP_PrintOutput calcGNPResultOutput = new GNP_PrintOutput();
                    FKP_PrintOutput calcFKPResultOutput = new FKP_PrintOutput();

                    // This year count drives both loops, the savings loop and the capital-value
                    // loop, so both cover the same years.
                    short jahreAnsparphase = (short)zeitdatenAnsparphase.getAnzahlJahreAnsparphase();


                    decimal rendite = 0;
                    // The check always uses Rententyp.AV and VIPA.V, whatever rententyp and vipa
                    // were passed in. Only an empty error text runs a quote; otherwise rendite
                    // stays 0.
                    if (StringUtilJN.isNullOrEmpty(ValidityCheck.getErrorText(Rententyp.AV, produktVariante, sparleistung.getBetragswert(), einmalBeitrag, getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.V), getKunde().getInteressent().getAlter(), beitragsvariante, VIPA.V, fentatiaAnteil, fentatiaAnteilVorhanden, getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterPrivateRente(), zeitdatenAnsparphase.getAnzahlGanzeJahreAnsparphase(), zeitdatenAnsparphase.getAnzahlZahlungenEndjahr(), false, false)))
                    {
                        switch (produktVariante)
                        {
                            case ProduktVariante.GNP_PV:
                                calcGNPResultOutput = berechneGNP(sparleistung, zahlungsweise, versicherungsbeginn, beitragsvariante, beitragsZahlungsdauer, beitragsZahlungsdauerKuerzen, einmalBeitrag, fentatiaAnteil);
                                // GRP has no case here, so for GRP rendite stays 0.
                                rendite = calcGNPResultOutput.Quote.Output.MaturityValue;
                                break;
                            case ProduktVariante.FKP_GAR:
                                calcFKPResultOutput = berechneFKP(einmalBeitrag, versicherungsbeginn, fentatiaAnteil);
                                rendite = calcFKPResultOutput.Quote.Output.MaturityValue;
                                break;
                        }
                    }

                    VersorgungswegeInput input = new VersorgungswegeInput();

                    // The tax input is built from the current customer. Its flat withholding tax
                    // rate becomes the overall deduction rate of the calculation.
                    IInputSteuer inputSteuer = new Common_Core.Model.Adapter.Steuer.InputSteuer(getKunde());


                    SteuerService steuerService = new SteuerService(inputSteuer);
                    decimal abgeltungsteuersatz = steuerService.getOutput().getAbgeltungsteuersatz();

                    input.setAbschlagsSteuersatzGesamt(abgeltungsteuersatz);
                    input.setFaktorSofortSteuerabschlag(faktorSofortSteuerabschlag);
                    input.setBasiszinsVorabpauschale(basiszinsVorabpauschale);
                    input.setWkPauschaleBasiszins(wkPauschaleBasiszins);
                    input.setSatzTeilfreistellung(satzTeilfreistellung);
                    input.setRententyp(rententyp);
                    input.setThesaurierenderFonds(thesErtragjaNein);

                    // input is reassigned from the return value, and all later calls work on the
                    // returned object. rendite from the quote is handed over here.
                    input = fillKapitalproduktInput(vipa, sparleistung, einmalBeitrag,
                    zinsAnsparphase, zinsLeistungsphase, rentensteigerung, input, rentenbeginnjahr, versicherungsbeginn,
                    sparleistungallejahre, sparleistungFuerAlleJahreGegeben,
                    true, rendite, verwaltungskostenSatz, abschlusskostenSatz,
                    anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz, beitragsZahlungsdauer,
                    setzungsansparjahre, zeitdatenAnsparphase, gesamtersparnis,
                    steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt,
                    steuerersparnisAlterseinkuenftegesetzSchnitt);

                    // Set after fillKapitalproduktInput, so it is true whatever that call stored.
                    input.getPersonVI().setSparleistungFuerAlleJahreGegeben(true);

                    //SparAnsparphase
                    for (int i = 0; i < jahreAnsparphase; i++)
                    {
                        // Appends one entry per savings year to the list filled above. Quote
                        // outputs are indexed from 1: at i = 0, year 1 of the quote is dated in
                        // the policy start year.
                        switch (produktVariante)
                        {
                            case ProduktVariante.GNP_PV:
                            if (calcGNPResultOutput.Quote != null && calcGNPResultOutput.Quote.OutputValidationResult.IsValid == true)
                            {
                                // Example: with a start year of 2030 and i = 2, Output[3] is
                                // stored with the year 2032.
                                input.getPersonVI().getSparleistungAlleJahre().add(new BetragDatum(calcGNPResultOutput.Quote.Output[(short)(i + 1)], versicherungsbeginn.getYear() + i));
                            }
                            else
                            {
                                input.getPersonVI().getSparleistungAlleJahre().add(new BetragDatum(0, versicherungsbeginn.getYear() + i));
                            }
                            break;
                            case ProduktVariante.FKP_GAR:
                            if (calcFKPResultOutput.Quote != null && calcFKPResultOutput.Quote.OutputValidationResult.IsValid == true)
                            {
                                input.getPersonVI().getSparleistungAlleJahre().add(new BetragDatum(calcFKPResultOutput.Quote.Output[(short)(i + 1)], versicherungsbeginn.getYear() + i));
                            }
                            else
                            {
                                input.getPersonVI().getSparleistungAlleJahre().add(new BetragDatum(0, versicherungsbeginn.getYear() + i));

                            }
                            break;
                            case ProduktVariante.GRP:
                            // GRP never runs a quote, so every year gets a zero amount.
                            input.getPersonVI().getSparleistungAlleJahre().add(new BetragDatum(0, versicherungsbeginn.getYear() + i));
                            break;
                        }

                    }

                    // Runs the KLV calculator on the assembled input. Its capital values are then
                    // replaced in place below.
                    VersorgungswegeOutput output = KapitalanlagenRechner.getKLV(input);

                    // The year list is overwritten by position i, which assumes it holds at least
                    // jahreAnsparphase entries.
                    OutputEndKapitalwertEinerZahlungsreihe kapitalwerte = output.getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre();

                    for (int i = 0; i < jahreAnsparphase; i++)
                    {
                        // The growth rate is scaled to percent before the lookup, for example 0.06
                        // becomes 6.0. The value is the same in every iteration.
                        short fremdindex = (short)CLHelper.getIndexOfRendite(Convert.ToDouble(getWertentwicklung(false) * 100));

                        switch (produktVariante)
                        {
                            case ProduktVariante.GNP_PV:
                            if (calcGNPResultOutput.Quote != null && calcGNPResultOutput.Quote.OutputValidationResult.IsValid == true) { 
                            // Reads the fund value for the growth-rate index and quote year i + 1,
                            // matching the 1-based indexing of the savings loop.
                            kapitalwerte.getAlleJahre().get(i).setKapitalwert(calcGNPResultOutput.Quote.Output.get_FundValues(fremdindex, (short)(i + 1)));
                        }
                        else
                            {
                                kapitalwerte.getAlleJahre().get(i).setKapitalwert(0);
                            }
                            break;
                            case ProduktVariante.FKP_GAR:
                            if (calcFKPResultOutput.Quote != null && calcFKPResultOutput.Quote.OutputValidationResult.IsValid == true)
                            {
                                kapitalwerte.getAlleJahre().get(i).setKapitalwert(calcFKPResultOutput.Quote.Output.get_FundValues(fremdindex, (short)(i + 1)));
                            }
                            else
                            {
                                kapitalwerte.getAlleJahre().get(i).setKapitalwert(0);
                            }
                            break;
                            case ProduktVariante.GRP:
                            // GRP capital values are zeroed for every savings year.
                            kapitalwerte.getAlleJahre().get(i).setKapitalwert(0);
                            break;
                        }

                    }


                    return output;
                }
            }

            // Passes every argument on unchanged, rententypPrivate in its own slot.
            return base.berechneKapitalprodukt(vipa, sparleistung, einmalBeitrag, zinsAnsparphase, zinsLeistungsphase, rentensteigerung, faktorSofortSteuerabschlag, basiszinsVorabpauschale, wkPauschaleBasiszins, satzTeilfreistellung, rententyp, rentenbeginnjahr, versicherungsbeginn, sparleistungallejahre, sparleistungFuerAlleJahreGegeben, thesErtragjaNein, kapitalwertRentenBeginnjahrIstBekannt, kapitalwertRentenBeginnjahrBekannt, verwaltungskostenSatz, abschlusskostenSatz, anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz, beitragsZahlungsdauer, produktVariante, rententypPrivate, beitragsvariante, fentatiaAnteil, fentatiaAnteilVorhanden, beitragsZahlungsdauerKuerzen, setzungsansparjahre, zeitdatenAnsparphase, gesamtersparnis, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt);
        }

        /// <summary>
        /// Builds a quote client from the current customer's personal, address and contact data,
        /// using the exact age at policy start. The remaining arguments are fixed values. Each
        /// quote builder calls it twice, once for the insured person and once for the policy owner.
        /// </summary>
        private Client fillClient(EvraRia.Util.DateTimeJN versicherungsbeginn)
        {
            return CLHelper.generateClient(false, getKunde().getInteressent().getAlterExakt(versicherungsbeginn), getKunde().getInteressent().getGeschlecht(), getKunde().getInteressent().isRaucher(), false, getKunde().getInteressent().getTitel(), getKunde().getInteressent().getVorname(), getKunde().getInteressent().getName(), getKunde().getInteressent().getGeburtsdatum(), getKunde().getAdresse(), getKunde().getKontaktdaten(), string.Empty, -1, -1, getKunde().isVerheiratet(), getKunde().getInteressent().getBerufsgruppe(), string.Empty, string.Empty, Contact_Enums.DeskworkAllocation.NotSpecified, Contact_Enums.EducationLevels.NotSpecified, 67);
        }
        /// <summary>
        /// Fills a GNP quote input from the savings amount, payment frequency, contribution type,
        /// payment term, single premium and FENTATIA share, then runs Calc_GNP. The result supplies
        /// the maturity value and the yearly values that the main method reads.
        /// </summary>
        private GNP_PrintOutput berechneGNP(Betrag sparleistung, Zahlungsweise zahlungsweise, EvraRia.Util.DateTimeJN versicherungsbeginn, Beitragsvariante beitragsvariante, int beitragsZahlungsdauer, bool beitragsZahlungsdauerKuerzen, decimal einmalbeitrag, decimal fentatiaAnteil)
        {
            GNP_Input calcGNPInput = new GNP_Input();
            calcGNPInput.CalculationBasis = GNP.CalculationBasis.GuaranteeRegularPremium;

            switch (zahlungsweise)
            {
                case Zahlungsweise.M:
                    // The yearly amount is split into twelve monthly amounts, for example 1000 /
                    // 12 = 83.333… rounds to 83.33. Frequencies other than M and J leave the
                    // amount and PremiumFrequency at their defaults.
                    calcGNPInput.CalculationBasisAmount = Math.Round(sparleistung.getBetragswert() / 12, 2, MidpointRounding.AwayFromZero);
                    calcGNPInput.PremiumFrequency = 0;
                    break;
                case Zahlungsweise.J:
                    calcGNPInput.CalculationBasisAmount = Math.Round(sparleistung.getBetragswert(), 2, MidpointRounding.AwayFromZero);
                    calcGNPInput.PremiumFrequency = 3;
                    break;
                default:
                    break;
            }

            // The fund code is fixed and the allocation map is always empty, so fondSumme is 0 and
            // the model-fund branch is reached only when fentatiaAnteil is 1, which the first branch
            // already takes.
            string fonds = "XSEIE";
            MapJN<string, int> dict = new MapJN<string, int>();


            // fentatiaAnteil is a fraction from 0 to 1; branch order matters, because full FENTATIA must win
            // before the APM checks.
            if (fentatiaAnteil == 1)
            {
                //  100 % fentatia
                calcGNPInput.FENTATIACheck = true;
                calcGNPInput.FENTATIAFundPercentage = 100;
                calcGNPInput.FundSelection = GNP.FundSelection.FENTATIA;
            }
            else if (EvnoTo.Common.ValberelFund.isAPM(fonds) && fentatiaAnteil == 0)
            {
                //  100% APM
                calcGNPInput.APMFundPercentage = 100;
                calcGNPInput.FundSelection = GNP.FundSelection.APM;
            }
            else if (EvnoTo.Common.ValberelFund.isAPM(fonds) && fentatiaAnteil > 0)
            {
                //  Mischform mit APM
                int fentatiaAnteilInt = (int)(fentatiaAnteil * 100);
                // The cast truncates, for example 0.355 gives 35 % FENTATIA and 65 % APM.
                int apmAnteil = 100 - fentatiaAnteilInt;
                calcGNPInput.FENTATIACheck = true;
                calcGNPInput.FENTATIAFundPercentage = fentatiaAnteilInt;
                calcGNPInput.APMFundPercentage = apmAnteil;
                calcGNPInput.FundSelection = GNP.FundSelection.UWPAPM;
            }
            else
            {
                //  Fonds-Logiken
                int fentatiaAnteilInt = (int)(fentatiaAnteil * 100);
                int fondSumme = 0;

                foreach (KeyValuePair<string, int> kvp in dict)
                {
                    if (kvp.Key.Length > 0)
                    {
                        fondSumme += kvp.Value;
                    }
                }

                // Truncation matters here too: 0.999 gives 99, which lands in the mixed branch
                // with 1 % fund, for example.
                if (fentatiaAnteilInt + fondSumme != 100)
                {
                    //  Pauschale Fondsallokation 
                    if (fentatiaAnteil == 0)
                    {
                        //  100 % Fonds
                        calcGNPInput.FundSelection = GNP.FundSelection.Partial;
                        // The fund type comes from the fixed fund code, at a 100 % share.
                        calcGNPInput.Funds.Add(new Fund(EvnoTo.Common.ValberelFund.getFundType(fonds), 100));
                    }
                    else
                    {
                        //  Mischform fentatia
                        int fondsAnteilInt = 100 - fentatiaAnteilInt;
                        calcGNPInput.FENTATIACheck = true;
                        calcGNPInput.FENTATIAFundPercentage = fentatiaAnteilInt;
                        calcGNPInput.FundSelection = GNP.FundSelection.AdvisorDefinedFENTATIA;
                        calcGNPInput.Funds.Add(new Fund(EvnoTo.Common.ValberelFund.getFundType(fonds), fondsAnteilInt));
                    }


                }
                else
                {
                    /// Mischform fonds & fentatia aus fentatia-datenbank aka "Modellfonds"
                    foreach (KeyValuePair<string, int> kvp in dict)
                    {
                        if (kvp.Key.Length > 0)
                        {
                            // Only entries with a non-empty key become funds.
                            calcGNPInput.Funds.Add(new Fund(EvnoTo.Common.ValberelFund.getFundType(kvp.Key), kvp.Value));
                        }
                    }
                    if (fentatiaAnteil == 0)
                    {
                        calcGNPInput.FundSelection = GNP.FundSelection.Partial;
                    }
                    else
                    {
                        calcGNPInput.FENTATIACheck = true;
                        calcGNPInput.FENTATIAFundPercentage = fentatiaAnteilInt;
                        calcGNPInput.FundSelection = GNP.FundSelection.AdvisorDefinedFENTATIA;
                    }

                }

            }

            // GNP uses growth group 4; the FKP builder uses 1.
            calcGNPInput.FundGrowthGroup = 4;
            // The growth rate is looked up as an index, for example 6.0 for 0.06, and passed
            // together with its text form.
            calcGNPInput.FundGrowthRate = CLHelper.getIndexOfRendite(Convert.ToDouble(getWertentwicklung(false) * 100));
            // The format "0.#%" gives 0.06 as "6%" and 0.065 as "6.5%", using the current
            // culture's decimal sign.
            calcGNPInput.FundGrowthRateText = getWertentwicklung(false).ToString("0.#%");
            // The yearly increase is formatted as a whole percent, for example 0.03 becomes "3%".
            calcGNPInput.IndexationRate = sparleistung.getSteigerung().ToString("0%");
            calcGNPInput.LifeAssured = fillClient(versicherungsbeginn);
            calcGNPInput.PolicyOwner = fillClient(versicherungsbeginn);
            calcGNPInput.PolicyStartDate = versicherungsbeginn.getDateTime();

            // Contribution variants without a case leave PremiumType at its default.
            switch (beitragsvariante)
            {
                case Beitragsvariante.Berechnungsbeitrag:
                    calcGNPInput.PremiumType = GNP.PremiumType.Fixed;
                    break;
                case Beitragsvariante.GarantierterBeitrag:
                    calcGNPInput.PremiumType = GNP.PremiumType.Guaranteed;
                    break;
                case Beitragsvariante.TargetPremium:
                    calcGNPInput.PremiumType = GNP.PremiumType.Target;
                    break;
                default:
                    break;
            }
            calcGNPInput.RetirementAgeOrTerm = getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.V);

            short besParDauer = (short)beitragsZahlungsdauer;
            // When the retirement age is above 75, the payment term is capped at 75 minus the
            // exact age at start. For example, age 40 with term 37 gives maxDauer 35, so 35 is
            // used.
            if (getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.V) > 75)
            {
                int maxDauer = 75 - getKunde().getInteressent().getAlterExakt(versicherungsbeginn);
                if (beitragsZahlungsdauer > maxDauer)
                {
                    besParDauer = (short)maxDauer;
                }
            }

            // The capped term is only sent when shortening is requested; otherwise 0 is sent.
            if (beitragsZahlungsdauerKuerzen)
            {
                calcGNPInput.ShortenedPremiumPaymentTerm = besParDauer;
            }
            else
            {
                calcGNPInput.ShortenedPremiumPaymentTerm = 0;
            }

            // Set again after the fund branches, so it always equals the truncated FENTATIA share,
            // including the 100 % case.
            calcGNPInput.FENTATIAFundPercentage = (int)(fentatiaAnteil * 100);
            // The single premium is rounded to whole units before it is sent.
            calcGNPInput.SinglePremium = MathUtilsJN.round(einmalbeitrag, 0);

            // Both offer and proposal parameters are passed as null.
            OfferParameter offParam = null;
            ProposalParameter propParam = null;
            GNP_PrintOutput calcGNPResultOutput = Calc_GNP.berechne_GNP(calcGNPInput, offParam, propParam);

            return calcGNPResultOutput;
        }

        /// <summary>
        /// Fills an FKP quote input, which takes a single premium only, together with client data
        /// and growth rate, then runs Calc_FKP. It uses the same FENTATIA, APM and fund branching
        /// as the GNP builder.
        /// </summary>
        private FKP_PrintOutput berechneFKP(decimal einmalbeitrag, EvraRia.Util.DateTimeJN versicherungsbeginn, decimal fentatiaAnteil)
        {
            FKP_Input calcFKPInput = new FKP_Input();
            calcFKPInput.FundGrowthGroup = 1;
            // Same growth-rate index as in the GNP input, for example 6.0 for 0.06.
            calcFKPInput.FundGrowthRate = CLHelper.getIndexOfRendite(Convert.ToDouble(getWertentwicklung(false) * 100));
            calcFKPInput.FundGrowthRateText = getWertentwicklung(false).ToString("0.#%");
            calcFKPInput.LifeAssured = fillClient(versicherungsbeginn);
            calcFKPInput.PolicyOwner = fillClient(versicherungsbeginn);
            calcFKPInput.PolicyStartDate = versicherungsbeginn.getDateTime();
            calcFKPInput.RetirementAgeOrTerm = getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.V);
            calcFKPInput.SinglePremium = MathUtilsJN.round(einmalbeitrag, 0);

            string fonds = "XSEIE";
            MapJN<string, int> dict = new MapJN<string, int>();

            if (fentatiaAnteil == 1)
            {
                //  100 % fentatia
                calcFKPInput.FENTATIACheck = true;
                calcFKPInput.FENTATIAFundPercentage = 100;
                calcFKPInput.FundSelection = FKP.FundSelection.FENTATIA;
            }
            else if (EvnoTo.Common.ValberelFund.isAPM(fonds) && fentatiaAnteil == 0)
            {
                //  100% APM
                calcFKPInput.APMFundPercentage = 100;
                calcFKPInput.FundSelection = FKP.FundSelection.APM;
            }
            else if (EvnoTo.Common.ValberelFund.isAPM(fonds) && fentatiaAnteil > 0)
            {
                //  Mischform mit APM
                int fentatiaAnteilInt = (int)(fentatiaAnteil * 100);
                int apmAnteil = 100 - fentatiaAnteilInt;
                calcFKPInput.FENTATIACheck = true;
                calcFKPInput.FENTATIAFundPercentage = fentatiaAnteilInt;
                calcFKPInput.APMFundPercentage = apmAnteil;
                calcFKPInput.FundSelection = FKP.FundSelection.UWPAPM;
            }
            else
            {
                //  Fonds-Logiken
                int fentatiaAnteilInt = (int)(fentatiaAnteil * 100);
                int fondSumme = 0;

                foreach (KeyValuePair<string, int> kvp in dict)
                {
                    if (kvp.Key.Length > 0)
                    {
                        fondSumme += kvp.Value;
                    }
                }

                // As in the GNP builder, fondSumme stays 0, so only a truncated share of exactly
                // 100 skips this branch, and that share is already taken by the first branch.
                if (fentatiaAnteilInt + fondSumme != 100)
                {
                    //  Pauschale Fondsallokation 
                    if (fentatiaAnteil == 0)
                    {
                        //  100 % Fonds
                        calcFKPInput.FundSelection = FKP.FundSelection.Partial;
                        calcFKPInput.Funds.Add(new Fund(EvnoTo.Common.ValberelFund.getFundType(fonds), 100));
                    }
                    else
                    {
                        //  Mischform fentatia
                        int fondsAnteilInt = 100 - fentatiaAnteilInt;
                        calcFKPInput.FENTATIACheck = true;
                        calcFKPInput.FENTATIAFundPercentage = fentatiaAnteilInt;
                        calcFKPInput.FundSelection = FKP.FundSelection.AdvisorDefinedFENTATIA;
                        calcFKPInput.Funds.Add(new Fund(EvnoTo.Common.ValberelFund.getFundType(fonds), fondsAnteilInt));
                    }


                }
                else
                {
                    /// Mischform fonds & fentatia aus fentatia-datenbank aka "Modellfonds"
                    foreach (KeyValuePair<string, int> kvp in dict)
                    {
                        if (kvp.Key.Length > 0)
                        {
                            calcFKPInput.Funds.Add(new Fund(EvnoTo.Common.ValberelFund.getFundType(kvp.Key), kvp.Value));
                        }
                    }
                    if (fentatiaAnteil == 0)
                    {
                        calcFKPInput.FundSelection = FKP.FundSelection.Partial;
                    }
                    else
                    {
                        calcFKPInput.FENTATIACheck = true;
                        calcFKPInput.FENTATIAFundPercentage = fentatiaAnteilInt;
                        calcFKPInput.FundSelection = FKP.FundSelection.AdvisorDefinedFENTATIA;
                    }

                }

            }

            // Assigns the same group 1 already set at the start.
            calcFKPInput.FundGrowthGroup = 1;
            FKP_PrintOutput calcFKPResultOutput = Calc_FKP.berechne_FKP(calcFKPInput);

            return calcFKPResultOutput;
        }
        /// <summary>
        /// Compares the exact runtime type of the customer's scenario against five types and
        /// returns that scenario's general growth rate. Subclasses of these types do not match
        /// because GetType() is compared with ==. The isGRP argument does not change the result.
        /// </summary>
        private decimal getWertentwicklung(bool isGRP)
        {
            if (getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.DRAMEVAN.ZenveLin))
            {
                Wertentwicklung rendite = ((EvnoTo.Model.SzenarioDaten.DRAMEVAN.ZenveLin)getKunde().getSzenario()).getWertentwicklung();
                return rendite.getWertentwicklungAllgemein();
            }
            else if (getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.BAVCheck.BrabeTo))
            {
                Wertentwicklung rendite = ((EvnoTo.Model.SzenarioDaten.BAVCheck.BrabeTo)getKunde().getSzenario()).getWertentwicklung();
                return rendite.getWertentwicklungAllgemein();
            }
            else if (getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.RRP.RuerupSzenarioCL))
            {
                Wertentwicklung rendite = ((EvnoTo.Model.SzenarioDaten.RRP.RuerupSzenarioCL)getKunde().getSzenario()).getWertentwicklung();
                return rendite.getWertentwicklungAllgemein();
            }
            else if (getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.FenleBex.JalteBex))
            {
                Wertentwicklung rendite = ((EvnoTo.Model.SzenarioDaten.FenleBex.JalteBex)getKunde().getSzenario()).getWertentwicklung();
                return rendite.getWertentwicklungAllgemein();
            }
            else if (getKunde().getSzenario().GetType() == typeof(EvnoTo.Model.SzenarioDaten.ASt.AStRechnerSzenarioCL))
            {
                Wertentwicklung rendite = ((EvnoTo.Model.SzenarioDaten.ASt.AStRechnerSzenarioCL)getKunde().getSzenario()).getWertentwicklung();
                return rendite.getWertentwicklungAllgemein();
            }
            else
            {
                // Any other scenario type falls back to a 6 % growth rate.
                return 0.06m;
            }
        }
    }
}
