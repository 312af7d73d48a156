/*
 * Runs a GNB pension calculation for a company-pension input and writes its figures or error texts
 * into an IOutputVALNENODatenVALBEREL. Calculate first validates the annualised saving amount, the
 * retirement age, the exact age and the whole years of the saving phase from getZeitdaten. Only if
 * that check passes does it build the input in berechneCL and call Calc_GNB. The output object is
 * the only shared state: error texts are appended to whatever text it already holds, and result
 * fields are written only when offerParameter is null.
 */
using System;
using EvnoTo.VALNENO.Service.Input;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;
using SyraNor.Quotes.QuariNia.Validation;
using EvnoTo.Common;
using BriroBex.Common;
using Common_Base.Config;
using Common_Core.Model.Adapter.Zeitdaten;
using BriroBex.GNB;
using SyraNor.Quotes.QuariNia.Products.GNB;
using BriroBex.GRP;
using Tool_Core.VALNENO.Service;
using EvnoTo.VALNENO.Service.Output;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using EvnoTo.Service.Input;
using EvnoTo.BIO.Model.SzenarioDaten;

namespace EvnoTo.VALNENO.Service
{
    public class ErmittleGNB
    {
        public static void Calculate(IInputBAVKMCLE input, Rententyp rententyp, decimal sparleistung, Partsurrender partsurrender, IOutputVALNENODatenVALBEREL outputValneno, double wertentwicklung, OfferParameter offerParameter)
        {
            // sparleistung is multiplied by 12 before the check, so a monthly 100 is validated as
            // 1200 per year.
            if (ValidityCheck.CheckGNB(sparleistung * 12, input.getRentenbeginnalter(), ErmittleBAV.getAlterExakt(input), 62,
                getZeitdaten(input.getValidVersicherungsbeginn(input.getVersicherungsbeginn()), ErmittleBAV.getRentenbeginnDatum(input.getGeburtsdatum(), input.getRentenbeginnalter())).getAnzahlGanzeJahreAnsparphase(), input.isBeitragsBefreiungBU(), input.getHatBU()) == ValidityCheck.VALIDITYERROR.None)
            {
                var valberelPrintOutput = berechneCL(input, rententyp, sparleistung, offerParameter, partsurrender, wertentwicklung);
                // With a non-null offerParameter the calculation still runs, but none of its
                // results or messages are copied into outputValneno.
                if (offerParameter == null)
                {
                    // Each input validation message is appended to the existing error text,
                    // separated by two CRLF pairs; a null or empty text starts fresh without a
                    // separator, so existing A plus message B gives A, a blank line, then B.
                    if (valberelPrintOutput != null && valberelPrintOutput.Quote != null && valberelPrintOutput != null && valberelPrintOutput.Quote.InputValidationResult != null && !valberelPrintOutput.Quote.InputValidationResult.IsValid && valberelPrintOutput.Quote.InputValidationResult.Messages != null)
                    {
                        foreach (ValidationMessage message in valberelPrintOutput.Quote.InputValidationResult.Messages)
                        {
                            String errText = string.IsNullOrEmpty(outputValneno.getErrorText()) ? "" : outputValneno.getErrorText();
                            errText = errText.Length > 0 ? errText + "\r\n\r\n" : "";
                            // This exact occupation prompt is replaced by a message saying that
                            // the chosen occupation cannot be insured in this tariff.
                            if (message.DisplayText.Equals("Bitte wählen Sie aus der Liste den Beruf der versicherten Person aus."))
                            {
                                errText += "Der gewählte Beruf ist in diesem Tarif nicht versicherbar.";
                            }
                            else
                            {
                                errText += message.DisplayText;
                            }
                         
                            outputValneno.setErrorText(errText);
                        }
                    }
                    // Output validation messages are appended the same way, after any input
                    // messages, and without any text replacement.
                    if (valberelPrintOutput != null && valberelPrintOutput.Quote != null && valberelPrintOutput != null && valberelPrintOutput.Quote.OutputValidationResult != null && !valberelPrintOutput.Quote.OutputValidationResult.IsValid && valberelPrintOutput.Quote.OutputValidationResult.Messages != null)
                    {
                        foreach (ValidationMessage message in valberelPrintOutput.Quote.OutputValidationResult.Messages)
                        {
                            String errText = string.IsNullOrEmpty(outputValneno.getErrorText()) ? "" : outputValneno.getErrorText();
                            errText = errText.Length > 0 ? errText + "\r\n\r\n" : "";
                            errText += message.DisplayText;
                            outputValneno.setErrorText(errText);
                        }
                    }
                    // Both annuity figures from the quote are multiplied by 12 before they are
                    // stored; the two capital values are stored unchanged.
                    if (valberelPrintOutput != null && valberelPrintOutput.Quote != null && valberelPrintOutput.Quote.Output != null)
                    {
                        outputValneno.setGarantierteRente(valberelPrintOutput.Quote.Output.GuaranteedAnnuity_PremiumIndex * 12);
                        outputValneno.setGarantierteKapitalauszahlung(valberelPrintOutput.Quote.Output.GuaranteedMaturityValue);
                        outputValneno.setRente(valberelPrintOutput.Quote.Output.Projected_AnnuityIndex_PremiumIndex * 12);
                        outputValneno.setKapitalauszahlung(valberelPrintOutput.Quote.Output.MaturityValue);
                        // The BU amount is taken only when the quote reports a BU benefit;
                        // otherwise it is reset to 0, so an earlier value is not kept.
                        if (valberelPrintOutput.Quote.Output.BUBenefit.HasBenefit)
                        {
                            outputValneno.setBURente((decimal)valberelPrintOutput.Quote.Output.BUBenefit.SumAssured);
                        }
                        else
                        {
                            outputValneno.setBURente(0);
                        }
                    }
                    else
                    {
                        // Without a quote output every figure is set to zero; a generic message is
                        // added only when no validation text was written before, and which message
                        // is used depends on whether a BU benefit was requested.
                        outputValneno.setGarantierteRente(0);
                        outputValneno.setGarantierteKapitalauszahlung(0);
                        outputValneno.setRente(0);
                        outputValneno.setKapitalauszahlung(0);
                        outputValneno.setBURente(0);
                        if (string.IsNullOrEmpty(outputValneno.getErrorText()))
                        {
                            if (input.getHatBU())
                            {
                                outputValneno.setErrorText("Die gewünschte Berufsunfähigkeitsrente ist in dieser Konstellation nicht möglich. Bitte verwenden Sie die Berechnungssoftware zur Ermittlung eines angepassten Versicherungsschutzes/Beitrags.");
                            }
                            else
                            {
                                outputValneno.setErrorText("Bei der Berechung ist ein Fehler aufgetreten. Bitt prüfen Sie alle Eingabeparameter.");
                            }
                        }
                    }
                }
            }
            else
            {
                // Recomputes the time data so that the whole saving years and the payments in the
                // final year can go into the error text, then flags the output as an error; the
                // calculation itself is skipped.
                var zeitdaten = getZeitdaten(input.getValidVersicherungsbeginn(input.getVersicherungsbeginn()), ErmittleBAV.getRentenbeginnDatum(input.getGeburtsdatum(), input.getRentenbeginnalter()));
                outputValneno.setErrorText(ValidityCheck.getErrorText(rententyp, input.getProduktVariante(), sparleistung * 12, 0, input.getRentenbeginnalter(), ErmittleBAV.getAlterExakt(input),
                   Beitragsvariante.JAELAUF, VIPA.NAJ, 0, false, 62, zeitdaten.getAnzahlGanzeJahreAnsparphase(), zeitdaten.getAnzahlZahlungenEndjahr(), input.isBeitragsBefreiungBU(), input.getHatBU()));
                outputValneno.setError(true);
            }
        }

        /// <summary>
        /// Builds the GNB_Input step by step and returns the calculator's print output;
        /// customerParameter is cast to OfferParameter at the end, so null passes through but any
        /// other type throws.
        /// </summary>
        private static GNB_PrintOutput berechneCL(IInputBAVKMCLE input, Rententyp rententyp, decimal sparleistung, object customerParameter, Partsurrender partsurrender, double wertentwicklung)
        {
            // Default client with no occupation and with the smoker flag set to false; it is
            // replaced below when a premium waiver or a BU benefit needs the occupation class.
            var client = BriroBex.Common.CLHelper.generateClient(false,
                ErmittleBAV.getAlterExakt(input), input.getGeschlecht(), false, false, string.Empty, string.Empty, string.Empty, input.getGeburtsdatum(), null, null, string.Empty, -1, -1, false, null, string.Empty, string.Empty,
                SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.DeskworkAllocation.Empty, SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.Level0, 67);

            GNB_Input gnbInput = new GNB_Input(SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GNB);

            if (input.isBeitragsBefreiungBU() || input.getHatBU())
            {
                OccupationList berufsListeVALBEREL = new OccupationList();
                OccupationList.OccupationBU berufClassVALBEREL = berufsListeVALBEREL.getOccupationBU(input.getBerufKey());
                // The BU class is derived from the occupation looked up by key, together with the
                // education level and the desk-work share.
                int berufClasseBU = OccupationList.getBerufClassBU(berufClassVALBEREL, input.getEducationLevel(), input.getDeskWorkAllocation());

                client = BriroBex.Common.CLHelper.generateClient(false,
                    ErmittleBAV.getAlterExakt(input), input.getGeschlecht(), input.isSmoker(), false, string.Empty, string.Empty, string.Empty, input.getGeburtsdatum(), null, null, berufClassVALBEREL.Name, berufClasseBU, berufClassVALBEREL.Gefahrenstoffe, input.isVerheiratet(), input.getBerufsgruppe(), string.Empty, string.Empty,
                    input.getDeskWorkAllocation(), input.getEducationLevel(), input.getMaxRetirenmentAge());
            }


            // The product-specific input replaces the default GNB one before any field is set, so
            // every assignment below lands on the object that is actually calculated; other
            // pension types keep the plain GNB input.
            switch (rententyp)
            {
                case Rententyp.ARV_Fix: gnbInput = new GNB_Input(SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GNB_ARV_Fix); break;
                case Rententyp.ARV_Dyn: gnbInput = new GNB_Input(SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GNB_ARV_Dyn); break;
            }
            gnbInput.BrokerCommissionCode = MapperParrtsurrenderCommissonOptionsVALBEREL.Map(partsurrender);
            gnbInput.CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNB.CalculationBasis.Premium_Led_B;
            // Rounded to two decimals with midpoints away from zero, so 100.125 becomes 100.13.
            gnbInput.CalculationBasisAmount = Math.Round(sparleistung, 2, MidpointRounding.AwayFromZero);
            gnbInput.FundGrowthRate = CLHelper.getIndexOfRendite(wertentwicklung);
            // The percent value is divided by 100 and formatted with at most one decimal, so 2.5
            // becomes 0.025 and prints as 2.5% in the current culture's notation.
            gnbInput.FundGrowthRateText = (wertentwicklung / 100).ToString("0.#%");
            gnbInput.GuaranteedPeriod = input.getRentengarantiezeit();
            // Only a dynamic of exactly 0.0175 is sent as "BBG"; any other value is formatted as a
            // whole percent, so 0.03 gives "3%".
            if (input.getBeitragsDynamik() == new decimal(0.0175))
            {
                gnbInput.IndexationRate = "BBG";
            }
            else
            {
                gnbInput.IndexationRate = input.getBeitragsDynamik().ToString("0%");
            }
            gnbInput.LifeAssured = client;
            gnbInput.PolicyOwner = client;
            gnbInput.PolicyStartDate = input.getValidVersicherungsbeginn(input.getVersicherungsbeginn()).getDateTime();
            gnbInput.PremiumType = SyraNor.Quotes.QuariNia.Products.GNB.PremiumType.Monthly;
            gnbInput.RetirementAgeOrTerm = input.getRentenbeginnalter();
            // BU benefit fields are filled only when the premium waiver is also selected; with
            // getHatBU alone, the waiver is off and no BU benefit is configured.
            if (input.isBeitragsBefreiungBU())
            {
                gnbInput.WOPBenefit.HasBenefit = true;
                gnbInput.WOPBenefit.IndexationRate = input.getWOPIndexation();

                if (input.getHatBU())
                {
                    gnbInput.BUBenefit.HasBenefit = true;
                    // StartAge is read from the input's AgeAtCommencement after LifeAssured and
                    // PolicyStartDate have been assigned above.
                    gnbInput.BUBenefit.StartAge = gnbInput.AgeAtCommencement;
                    gnbInput.BUBenefit.ClaimEndAge = input.getClaimEndAge();
                    gnbInput.BUBenefit.DeferredPeriod = input.getDeferredPeriod();
                    gnbInput.BUBenefit.PostClaimEscalation = input.getPostClaimEscalation();
                    gnbInput.BUBenefit.PreClaimIndexation = input.getPreClaimIndexation();
                    gnbInput.RecalculationMode = RecalculationMode.GuaranteedSumAssured;
                    gnbInput.BUBenefit.SumAssured = input.getAmountBU();
                }
            }
            else
            {
                gnbInput.WOPBenefit.HasBenefit = false;
            }
            return Calc_GNB.berechne_GNB(gnbInput, (OfferParameter)customerParameter);
        }
       

        /// <summary>
        /// Derives time data for the saving phase from the contract start and the pension start
        /// date, using the configured number of saving years and monthly payment.
        /// </summary>
        private static IOutputZeitdaten getZeitdaten(EvraRia.Util.DateTimeJN versicherungsbeginn, EvraRia.Util.DateTimeJN rentenbeginnDatum)
        {
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(versicherungsbeginn, rentenbeginnDatum, ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.MONATLICH);
            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);
            return zeitdatenService.getOutputZeitdaten();
        }
    }
}
