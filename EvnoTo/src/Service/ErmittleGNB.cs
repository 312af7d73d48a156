/*
 * Calculates guaranteed and projected pensions, lump sums and disability benefit for a GNB tariff.
 * It first checks the input with ValidityCheck. When the check passes, berechneCL builds a client
 * and a product input and calls Calc_GNB.berechne_GNB. Without an OfferParameter, the validation
 * messages and the result are copied into the output. With an OfferParameter, the output is left
 * unchanged. When the input check fails, only an error text built from the same data is written.
 * getZeitdaten supplies the number of whole saving years for both the check and the error text.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Base.Config;
using BriroBex.Common;
using SyraNor.Quotes.QuariNia.Contacts;
using EvnoTo.BIO.Model.SzenarioDaten;
using BriroBex.GNB;
using EvnoTo.Service.Input;
using ZaldeNor.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using ZaldeNor.Zeitdaten.Output;
using EvnoTo.Service.Output;

namespace EvnoTo.Service
{
    public class ErmittleGNB
    {
        /// <summary>
        /// Minimum product age passed both to the validity check and to the error text.
        /// </summary>
        private const int MIN_PRODUCT_AGE = 62;

        public static void Calculate(IInputBAVLeistung input, OfferParameter offerParameter, IOutputBAVLeistung outputBav)
        {
            // The monthly premium is annualised by multiplying by 12 before checking (for example,
            // 150 becomes 1800). Only the result NO_ERROR leads to a real calculation.
            if (ValidityCheck.CheckGNB(input.getProduktbeitrag() * 12, input.getRentenbeginnalter(), input.getAlterExakt(), MIN_PRODUCT_AGE, getZeitdaten(input.getVersicherungsbeginn(), input.getRentenbeginnDatum()).getAnzahlGanzeJahreAnsparphase(), input.isBeitragsBefreiungBU(),input.getParametersBU().getHatBU()) == ValidityCheck.VALIDITYERROR.NO_ERROR)
            {
                // The quote is computed even when an OfferParameter is given, although its result
                // is then not copied into the output.
                SyraNor.Quotes.QuariNia.Products.GNB.GNB_PrintOutput quoteCL = berechneCL(input, offerParameter);

                // With an OfferParameter present, no amounts and no error text are written here at
                // all.
                if (offerParameter == null)
                {
                    // Input validation messages are appended to any error text already in the
                    // output, including text set before this call.
                    if (quoteCL != null && quoteCL.Quote != null && quoteCL != null && quoteCL.Quote.InputValidationResult != null && !quoteCL.Quote.InputValidationResult.IsValid && quoteCL.Quote.InputValidationResult.Messages != null)
                    {
                        foreach (var vm in quoteCL.Quote.InputValidationResult.Messages)
                        {
                            // Each message is separated from the previous one by a blank line. For
                            // example, existing "A" plus message "B" gives "A\r\n\r\nB", and the
                            // first message gets no leading separator.
                            string outputError = String.IsNullOrEmpty(outputBav.getErrorText()) ? "" : outputBav.getErrorText();
                            outputError = outputError + (outputError.Length > 0 ? "\r\n\r\n" : "");

                            // Spezielle Texte umwandeln, denn der Kunde muss das nicht sehen.
                            if (vm.DisplayText.Equals("Bitte wählen Sie aus der Liste den Beruf der versicherten Person aus."))
                            {
                                // Replaces the list-selection prompt for the occupation with a
                                // message about the tariff.
                                outputError = outputError + "Der gewählte Beruf ist in diesem Tarif nicht versicherbar.";
                            }
                            else
                            {
                                outputError = outputError + vm.DisplayText;
                            }

                            outputBav.setErrorText(outputError);
                        }
                    }
                    // Output validation messages are appended after the input messages, using the
                    // same separator rule.
                    if (quoteCL != null && quoteCL.Quote != null && quoteCL != null && quoteCL.Quote.OutputValidationResult != null && !quoteCL.Quote.OutputValidationResult.IsValid && quoteCL.Quote.OutputValidationResult.Messages != null)
                    {
                        foreach (var vm in quoteCL.Quote.OutputValidationResult.Messages)
                        {
                            string outputError = String.IsNullOrEmpty(outputBav.getErrorText()) ? "" : outputBav.getErrorText();
                            outputError = outputError + (outputError.Length > 0 ? "\r\n\r\n" : "");
                            outputError = outputError + vm.DisplayText;
                            outputBav.setErrorText(outputError);
                        }
                    }

                    // Abschlusstest: es wurde nur validiert
                    if (quoteCL != null && quoteCL.Quote != null && quoteCL.Quote.Output != null)
                    {
                        // The monthly pension amounts are multiplied by 12 to give yearly figures,
                        // while the lump sums are taken unchanged.
                        outputBav.setGarantierteRente(quoteCL.Quote.Output.GuaranteedAnnuity_PremiumIndex * 12);
                        outputBav.setGarantierteKapitalauszahlung(quoteCL.Quote.Output.GuaranteedMaturityValue);
                        outputBav.setRente(quoteCL.Quote.Output.Projected_AnnuityIndex_PremiumIndex * 12);
                        outputBav.setKapitalauszahlung(quoteCL.Quote.Output.MaturityValue);

                        // The disability benefit sum is used only when the result reports a
                        // benefit; otherwise it is set to 0.
                        if (quoteCL.Quote.Output.BUBenefit.HasBenefit)
                        {
                            outputBav.setBURente((decimal)quoteCL.Quote.Output.BUBenefit.SumAssured);
                        }
                        else
                        {
                            outputBav.setBURente(0);
                        }
                    }
                    else
                    {
                        // Fehler beim Ergebnis - gebe 0 als Rente zurück
                        outputBav.setGarantierteRente(0);
                        // All amounts are set to zero so that no earlier value remains.
                        outputBav.setGarantierteKapitalauszahlung(0);
                        outputBav.setRente(0);
                        outputBav.setKapitalauszahlung(0);
                        outputBav.setBURente(0);

                        // A general message is added only when no validation message was
                        // collected, and its wording depends on whether a disability pension was
                        // requested.
                        if (String.IsNullOrEmpty(outputBav.getErrorText()))
                        {
                            if (input.getParametersBU().getHatBU())
                            {
                                outputBav.setErrorText("Die gewünschte Berufsunfähigkeitsrente ist in dieser Konstellation nicht möglich. Bitte verwenden Sie die Berechnungssoftware zur Ermittlung eines angepassten Versicherungsschutzes/Beitrags.");
                            }
                            else
                            {
                                outputBav.setErrorText("Bei der Berechung ist ein Fehler aufgetreten. Bitt prüfen Sie alle Eingabeparameter.");
                            }
                        }
                    }
                }
                else
                {
                    // Es wird gesteuert von aussen, Error muss nicht gesetzt werden
                }
            }
            else
            {
                // The time data is recomputed because the check above did not keep it.
                IOutputZeitdaten zeitDaten = getZeitdaten(input.getVersicherungsbeginn(), input.getRentenbeginnDatum());
                // Overwrites the error text instead of appending to it, and passes fixed values
                // for the contribution variant, VIPA and the remaining numeric arguments.
                outputBav.setErrorText(ValidityCheck.getErrorText(input.getRententyp(), input.getProduktVariante(), input.getProduktbeitrag()* 12, 0, input.getRentenbeginnalter(), input.getAlterExakt(), Beitragsvariante.JAEHRLICHE_KONSTANTE_BEITRAGSZAHLUNG_NW, VIPA.KEINE, 0, false, MIN_PRODUCT_AGE, zeitDaten.getAnzahlGanzeJahreAnsparphase(), zeitDaten.getAnzahlZahlungenEndjahr(), input.isBeitragsBefreiungBU(),input.getParametersBU().getHatBU()));
            }
        }

        /// <summary>
        /// Builds the client and product input from the BAV input and returns the calculator
        /// result. customerParameter is cast to OfferParameter, so it must be null or of that type.
        /// </summary>
        private static SyraNor.Quotes.QuariNia.Products.GNB.GNB_PrintOutput berechneCL(IInputBAVLeistung input, Object customerParameter)
        {
            // Bildung der Parameter   
            SyraNor.Quotes.QuariNia.Contacts.Client risikoperson = null;

            // Occupation data is needed whenever disability cover is involved, either as a pension
            // or as a premium waiver.
            if (input.getParametersBU().getHatBU() || input.isBeitragsBefreiungBU())
            {
                OccupationList occupationList = new OccupationList();
                // The occupation is looked up by its key, and its class is then derived from
                // education level and desk-work share.
                OccupationList.OccupationBU occupationBU = occupationList.getOccupationBU(input.getParametersBU().getBerufKey());
                int Beruf_id = OccupationList.getBerufClassBU(occupationBU, input.getParametersBU().getEducationLevel(), input.getParametersBU().getDeskWorkAllocation());

                risikoperson = CLHelper.generateClient(false, input.getAlterExakt(), input.getGeschlecht(), input.getParametersBU().isSmoker(), false,
                    "", "", "", input.getGeburtsdatum(), null, null, occupationBU.Name, Beruf_id, occupationBU.Gefahrenstoffe, input.getParametersBU().isVerheiratet(), input.getParametersBU().getBerufsgruppe(), "", "", 
                    input.getParametersBU().getDeskWorkAllocation(), input.getParametersBU().getEducationLevel(), input.getParametersBU().getMaxRetirenmentAge());
            }
            else
            {
                // Without disability cover, a neutral client is built with no occupation, ids -1,
                // desk work NA, education NONE and age 67.
                risikoperson = CLHelper.generateClient(false, input.getAlterExakt(), input.getGeschlecht(), false, false, "", "", "", input.getGeburtsdatum(), null, null, "", -1, -1, false, null, "", "", 
                    SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.DeskworkAllocation.NA,
                    SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.NONE, 67);
            }

            SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input inputCL = null;
            // Maps SOFORT to Deferred_Guaranteed_Annuity, ZEITRENTE to
            // Immediate_Guaranteed_Annuity, and every other pension type to the return-of-premium
            // annuity.
            switch (input.getRententyp())
            {
                case Rententyp.SOFORT:
                    inputCL = new SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input(SyraNor.Quotes.QuariNia.Enums.Calculator_Types.Deferred_Guaranteed_Annuity);
                    break;
                case Rententyp.ZEITRENTE:
                    inputCL = new SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input(SyraNor.Quotes.QuariNia.Enums.Calculator_Types.Immediate_Guaranteed_Annuity);
                    break;
                default:
                    inputCL = new SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input(SyraNor.Quotes.QuariNia.Enums.Calculator_Types.Guaranteed_Return_of_Premium_Annuity);
                    break;
            }

            inputCL.BrokerCommissionCode = EvnoTo.Common.MapperParrtsurrenderCommissonOptionsVALBEREL.Map(input.getPartsurrender());
            inputCL.CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNB.CalculationBasis.PremiumToTargetAmountATRate;
            // The premium is rounded to cents with ties away from zero, so 100.125 becomes 100.13.
            inputCL.CalculationBasisAmount = Math.Round(input.getProduktbeitrag(), 2, MidpointRounding.AwayFromZero);
            
            // The growth rate is a fraction turned into percent for the index lookup, so 0.03
            // becomes 3.0. The text format "0.#%" renders 0.03 as "3%" and 0.035 as "3.5%".
            inputCL.FundGrowthRate = CLHelper.getIndexOfRendite((double)input.getWertentwicklung().getWertentwicklungAllgemein() * 100);
            inputCL.FundGrowthRateText = input.getWertentwicklung().getWertentwicklungAllgemein().ToString("0.#%");
            inputCL.GuaranteedPeriod = input.getRentengarantiezeit();
            // Only a dynamic rate of exactly 0.0175 is sent as the code "BBG".
            if (input.getBeitragsDynamik() == (decimal)0.0175)
            {
                inputCL.IndexationRate = "BBG";
            }
            else
            {
                // Any other rate is formatted as a whole percent, so 0.03 becomes "3%".
                inputCL.IndexationRate = input.getBeitragsDynamik().ToString("0%");
            }
            // The same client is used as both the insured person and the policy owner.
            inputCL.LifeAssured = risikoperson;
            inputCL.PolicyOwner = risikoperson;
            inputCL.PolicyStartDate = input.getVersicherungsbeginn().getDateTime();
            inputCL.PremiumType = SyraNor.Quotes.QuariNia.Products.GNB.PremiumType.Regular;
            inputCL.RetirementAgeOrTerm = input.getRentenbeginnalter();

            // Disability cover is attached only inside the premium-waiver branch. A disability
            // pension without a waiver therefore reaches the calculator with only the client's
            // occupation data.
            if (input.isBeitragsBefreiungBU())
            {
                inputCL.WOPBenefit.HasBenefit = true;
                inputCL.WOPBenefit.IndexationRate = input.getParametersBU().getWOPIndexation();

                if (input.getParametersBU().getHatBU())
                {
                    inputCL.BUBenefit.HasBenefit = true;
                    // The start age is taken from the input object's own AgeAtCommencement, and
                    // the claim end age equals the retirement age.
                    inputCL.BUBenefit.StartAge = inputCL.AgeAtCommencement;
                    inputCL.BUBenefit.ClaimEndAge = input.getRentenbeginnalter();
                    inputCL.BUBenefit.DeferredPeriod = input.getParametersBU().getDeferredPeriod();
                    inputCL.BUBenefit.PostClaimEscalation = input.getParametersBU().getPostClaimEscalation();

                    inputCL.BUBenefit.PreClaimIndexation = input.getParametersBU().getPreClaimIndexation();
                    inputCL.RecalculationMode = SyraNor.Quotes.QuariNia.Products.GNB.RecalculationMode.WOPOnly;
                    inputCL.BUBenefit.SumAssured = input.getParametersBU().getAmountBU();
                }
            }
            else
            {
                // Explicitly turns off the waiver so no default from the input object remains.
                inputCL.WOPBenefit.HasBenefit = false;
            }

            return Calc_GNB.berechne_GNB(inputCL, (OfferParameter)customerParameter);
        }

        private static IOutputZeitdaten getZeitdaten(EvraRia.Util.DateTimeJN versicherungsbeginn, EvraRia.Util.DateTimeJN rentenbeginnDatum)
        {
            // Time data uses yearly payment and the configured saving-years setting; its whole
            // saving years and payments in the final year feed the check and the error text.
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(
                versicherungsbeginn,
                rentenbeginnDatum,
                ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
                Zahlungsweise.JAEHRLICH);

            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);
            return zeitdatenService.getOutputZeitdaten();
        }
    }
}
