/*
 * Converts an IpML quote request into the GNP calculator's input object and, after a calculation,
 * writes that calculator's results back into the same IpML document. GetQuoteInput reads the first
 * life, the policy owner, product fields, the quotation-data key/value pairs, premiums and
 * benefits. Private converters turn IpML names into GNP enum values or integer codes, and most of
 * them throw on a name they do not recognise. WriteQuoteToIpML goes the other way, turning those
 * codes back into IpML values and adding premiums, maturity values, incomes, benefits and flags.
 * The fund growth codes must agree in both directions, because GetIpmlFundGrowthRate inverts the
 * table in GetGnpFundGrowthRateCode.
 */
using System;
using System.Linq;

using SyraNor.IpML.Constants;
using SyraNor.IpML.Domain;
using SyraNor.IpML.Handler.Utility;
using SyraNor.IpML.Handler.Extension;
using SyraNor.Quotes.QuariNia;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.Products.GNP;
using CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNP.CalculationBasis;

namespace SyraNor.IpML.Handler.Products.GNP
{
    static class GNPMapper
    {
        /// <summary>
        /// Builds a fresh GNP_Input from the request in a fixed order: life and owner, then the
        /// quotation-data loop, then duration, premiums, calculation-basis amount, commission,
        /// benefits and finally funds. Later steps read fields set by earlier ones, for example the
        /// growth-rate code needs FundGrowthGroup from the loop. Any converter that meets an
        /// unknown name throws, so one bad value stops the whole mapping.
        /// </summary>
        public static GNP_Input GetQuoteInput(Domain.IpML ipml)
        {
            GNP_Input quoteInput = new GNP_Input();
            // Only the first life is mapped onto LifeAssured; PersonToClient fills the existing
            // LifeAssured object rather than replacing it.
            Person ipmlLife = IpMLUtils.GetFirstLife(ipml);
            Contact.ClientMapper.PersonToClient(ipmlLife, quoteInput.LifeAssured);
            
            Handler.Contact.ClientMapper.PopulatePolicyOwner(ipml, quoteInput.PolicyOwner);
            quoteInput.PolicyStartDate = ipml.product.policyStartDate;
            // The calculation basis is chosen here, before the loop, and decides later which
            // amount ends up in CalculationBasisAmount; an unrecognised type throws.
            quoteInput.CalculationBasis = GetGnpCalculationBasis(ipml.product.calculationBasis.type);
            // The growth rate is held in this local and turned into a code only after the loop,
            // because the code depends on FundGrowthGroup, whose key may come before or after the
            // rate in quotationData. If no rate key is present, 0 is converted.
            double fundGrowthRate = 0;
            // Every key is tested against every id, so each pair can set at most the fields of its
            // own id; if an id appears twice, the later pair overwrites the earlier one.
            foreach (KeyValue kv in ipml.product.quotationData)
            {
                if (ST_QuotationDataId.IndexWithdrawalAmount.NameIs(kv.id))
                {
                    RecalculationMode mode = RecalculationMode.RegularPremium;
                    // The mode starts as RegularPremium, so a value matching neither recalculation
                    // name leaves RegularPremium in place; the returned bool is not checked
                    // because the helper always returns true.
                    TryGetRecalculationMode(kv.value.ToString(), ref mode);
                    quoteInput.RecalculationMode = mode;
                }
                if (ST_QuotationDataId.PremiumType.NameIs(kv.id))
                {
                    // The cast requires the boxed value to be a string; an unknown premium type
                    // name throws inside GetPremiumTypeCode.
                    quoteInput.PremiumType = GetPremiumTypeCode((string)kv.value);
                }
                if (ST_QuotationDataId.IndexationRate.NameIs(kv.id))
                {
                    // An explicit cast from object unboxes, so the value must be boxed as a short;
                    // a boxed int or double would raise InvalidCastException. The same holds for
                    // the other short, int and double casts in this loop.
                    quoteInput.IndexationRate = ((short)kv.value).ToPercentString();
                }
                if (ST_QuotationDataId.ShortenedPaymentPeriodFlag.NameIs(kv.id))
                {
                    quoteInput.ShortenedPremiumPaymentTerm = (short)kv.value;
                    // Only a positive shortened term sets the check to -1; a term of 0 leaves
                    // ShortPaymentTermCheck as it was.
                    if (quoteInput.ShortenedPremiumPaymentTerm > 0)
                    {
                        quoteInput.ShortPaymentTermCheck = -1;
                    }
                }
                if (ST_QuotationDataId.InflationRate.NameIs(kv.id))
                {
                    quoteInput.InflationRate = ((short)kv.value).ToPercentString();                    
                }
                if (ST_QuotationDataId.GNPFundGrowthRate.NameIs(kv.id))
                {
                    // The rate is kept twice: as display text for the input and as the raw number
                    // that is converted to a code after the loop.
                    quoteInput.FundGrowthRateText = ((double)kv.value).ToPercentString();
                    fundGrowthRate = (double)kv.value;
                }
                if (ST_QuotationDataId.GNPFundGrowthGroup.NameIs(kv.id))
                {
                    // The group name becomes a code from 0 to 5; an unknown name throws, so a bad
                    // group fails before the growth rate is converted.
                    quoteInput.FundGrowthGroup = GetGnpFundGrowthGroupCode((string)kv.value);
                }
                if (ST_QuotationDataId.MinimumGuaranteedPeriod.NameIs(kv.id))
                {
                    quoteInput.GuaranteedPeriod = (int)kv.value;
                }
                if (ST_QuotationDataId.FENTATIAFundPercentage.NameIs(kv.id))
                {
                    quoteInput.FENTATIAFundPercentage = Convert.ToInt32((int) kv.value);
                    // Any positive FENTATIA percentage marks FENTATIA funds as present. A percentage of 0
                    // clears the flag.
                    quoteInput.HasFENTATIAFunds = quoteInput.FENTATIAFundPercentage > 0 ? true : false;
                }
                if (ST_QuotationDataId.BenefitUnitsDeferPeriod.NameIs(kv.id))
                {
                    // The benefit-unit fields set in this loop belong to BUBenefit, which is
                    // filled further from the BenefitUnit benefit after the loop, so both sources
                    // add to the same object.
                    quoteInput.BUBenefit.DeferredPeriod = CommonMapper.GetBUDeferredPeriod((short)kv.value);
                }
                if (ST_QuotationDataId.OccupationClass.NameIs(kv.id))
                {
                    quoteInput.LifeAssured.OccupationDetails.OccupationClass = (short)kv.value;
                }
                if (ST_QuotationDataId.BenefitUnitsPreclaimEscalation.NameIs(kv.id))
                {
                    // Unlike the neighbouring keys, this value is passed as text via ToString
                    // rather than unboxed, so its boxed type does not matter.
                    quoteInput.BUBenefit.PreClaimIndexation = CommonMapper.GetBUPreClaimIndexation(kv.value.ToString());
                }
                if (ST_QuotationDataId.BenefitUnitsPostClaimEscalation.NameIs(kv.id))
                {
                    quoteInput.BUBenefit.PostClaimEscalation = CommonMapper.GetBUPostClaimEscalation((short)kv.value);
                }
                if (ST_QuotationDataId.OccupationEducation.NameIs(kv.id))
                {
                    quoteInput.LifeAssured.OccupationDetails.Education = CommonMapper.GetBUEducationLevel((string)kv.value);
                }
                if (ST_QuotationDataId.OccupationDeskWork.NameIs(kv.id))
                {
                    quoteInput.LifeAssured.OccupationDetails.DeskWorkAllocation = CommonMapper.GetBUDeskWorkAllocation((string)kv.value);
                }
                if (ST_QuotationDataId.GIRAnnuityRequired.NameIs(kv.id))
                {
                    // Convert.ToBoolean accepts a boxed bool, a "True"/"False" string or a number
                    // (non-zero is true), and returns false for null.
                    quoteInput.IsGIRAnnuityRequired = Convert.ToBoolean(kv.value);
                }
            }
            // Example: group code 1 with rate 3 gives code 2, while group code 0 with the same
            // rate 3 gives code 1. If the group has no case in the switch, -1 is returned instead
            // of an exception.
            quoteInput.FundGrowthRate = GetGnpFundGrowthRateCode(fundGrowthRate, quoteInput.FundGrowthGroup);
            // A missing term means the policy runs to a retirement age: DurationCode 0 with the
            // retirement age. A present term gives DurationCode 1 with the term in years, so
            // RetirementAgeOrTerm holds an age or a number of years depending on the code.
            if (ipml.product.policyDuration.term == null)
            {
                quoteInput.DurationCode = 0;
                quoteInput.RetirementAgeOrTerm = ipml.product.policyDuration.retirementAge;
            }
            else
            {
                quoteInput.DurationCode = 1;
                quoteInput.RetirementAgeOrTerm = ipml.product.policyDuration.term.years;
            }
            // The same premium variable is reused for the single and the regular premium; each
            // lookup that returns null leaves its input fields unchanged.
            Premium premium = IpMLUtils.GetPremium(ipml, ST_ProductPremiumType.Single);
            if (premium != null)
            {
                quoteInput.SinglePremium = IpMLUtils.GetPremiumAmount(premium);
            }
            premium = IpMLUtils.GetPremium(ipml, ST_ProductPremiumType.Regular);
            if (premium != null)
            {
                // The regular premium amount is put in CalculationBasisAmount first; for the
                // Premium basis it stays there, while the other four bases overwrite it in the
                // switch below.
                quoteInput.CalculationBasisAmount = IpMLUtils.GetPremiumAmount(premium);
                quoteInput.PremiumFrequency = GetGnpPremiumFrequency(premium.frequency);
            }
            
            // Premium has no case, so for that basis the amount is the regular premium, or
            // whatever the field held if no regular premium exists. Example: basis Income with a
            // regular premium of 100 ends with the required initial income instead of 100.
            switch (quoteInput.CalculationBasis)
            {
                case CalculationBasis.Income:
                    quoteInput.CalculationBasisAmount = IpMLUtils.GetIncomeAmount(IpMLUtils.GetIncome(ipml, ST_ProductIncomeType.RequiredInitialIncome));
                    break;
                case CalculationBasis.FundBased:
                    quoteInput.CalculationBasisAmount = IpMLUtils.GetMaturityValueAmount(IpMLUtils.GetMaturityValue(ipml, ST_ProductMaturityValueType.RequiredInitialMV));
                    break;
                case CalculationBasis.MaturityAmount:
                    quoteInput.CalculationBasisAmount = IpMLUtils.GetMaturityValueAmount(IpMLUtils.GetMaturityValue(ipml, ST_ProductMaturityValueType.RequiredMV));
                    break;
                case CalculationBasis.EquityIndex:
                    quoteInput.CalculationBasisAmount = IpMLUtils.GetIncomeAmount(IpMLUtils.GetIncome(ipml, ST_ProductIncomeType.EquityIndexedAnnuity));
                    break;
            }
            // The commission id must be one of the listed values; any other throws in
            // GetGnpBrokerCommissionCode.
            quoteInput.BrokerCommissionCode = GetGnpBrokerCommissionCode(ipml.product.commissionID);

            Benefit wopBenefit = IpMLUtils.GetBenefit(ipml, ST_ProductBenefitType.WaiverOfPremium);
            if (wopBenefit != null)
            {
                // For waiver of premium only the selected flag counts; unlike the other benefits,
                // no amount is read to switch it on.
                quoteInput.WOPBenefit.HasBenefit = wopBenefit.selected;
                quoteInput.WOPBenefit.IndexationRate = CommonMapper.GetWOPIndexation(IpMLUtils.GetWOPIndexationRate(wopBenefit));
            }
            Benefit lifeCoverBenefit = IpMLUtils.GetBenefit(ipml, ST_ProductBenefitType.Life);
            if (lifeCoverBenefit != null)
            {
                quoteInput.LifeCoverBenefit.SumAssured = IpMLUtils.GetBenefitAmount(lifeCoverBenefit);
                // A benefit counts as present when it is selected or has a positive sum. Example:
                // selected false with a sum of 50,000 still gives HasBenefit true; selected false
                // with 0 gives false.
                if (lifeCoverBenefit.selected || quoteInput.LifeCoverBenefit.SumAssured > 0)
                {
                    quoteInput.LifeCoverBenefit.HasBenefit = true;
                }
                else
                {
                    quoteInput.LifeCoverBenefit.HasBenefit = false;
                }
            }
            Benefit disabilityBenefit = IpMLUtils.GetBenefit(ipml, ST_ProductBenefitType.DisabilityAnnuity);
            if (disabilityBenefit != null)
            {
                quoteInput.DisabilityBenefit.HasBenefit = disabilityBenefit.selected;
                quoteInput.DisabilityBenefit.SumAssured = IpMLUtils.GetBenefitAmount(disabilityBenefit);
                // This test replaces the selected flag set just above, so an unselected disability
                // benefit with a positive amount still ends up with HasBenefit true.
                if (disabilityBenefit.selected || quoteInput.DisabilityBenefit.SumAssured > 0.00M )
                {
                    quoteInput.DisabilityBenefit.HasBenefit = true;
                }
                else
                {
                    quoteInput.DisabilityBenefit.HasBenefit = false;
                }
                // Term is copied only when both duration and term exist; otherwise
                // DisabilityBenefit.Term keeps its earlier value.
                if (disabilityBenefit.duration != null && disabilityBenefit.duration.term != null)
                {
                    quoteInput.DisabilityBenefit.Term = disabilityBenefit.duration.term.years;
                }
            }
            Benefit criticalIllnessBenefit = IpMLUtils.GetBenefit(ipml, ST_ProductBenefitType.CriticalIllness);
            if (criticalIllnessBenefit != null)
            {
                // The critical illness sum is held as a double, so the decimal amount is converted
                // here and compared against 0 as a double.
                quoteInput.CriticalIllnessBenefit.SumAssured = (double)IpMLUtils.GetBenefitAmount(criticalIllnessBenefit);
                if (criticalIllnessBenefit.selected || quoteInput.CriticalIllnessBenefit.SumAssured > 0)
                {
                    quoteInput.CriticalIllnessBenefit.HasBenefit = true;
                }
                else
                {
                    quoteInput.CriticalIllnessBenefit.HasBenefit = false;
                }
            }
            Benefit buBenefit = IpMLUtils.GetBenefit(ipml, ST_ProductBenefitType.BenefitUnit);
            if (buBenefit != null)
            {
                // With no amount, SumAssured keeps its earlier value, which then alone decides,
                // with the selected flag, whether the benefit is present.
                if (buBenefit.amount != null)
                {
                    quoteInput.BUBenefit.SumAssured = (double)buBenefit.amount.value;
                }
                if (buBenefit.selected || quoteInput.BUBenefit.SumAssured > 0)
                {
                    quoteInput.BUBenefit.HasBenefit = true;
                }
                else
                {
                    quoteInput.BUBenefit.HasBenefit = false;
                }

                // A requested end age, when present, overrides the end age derived from the
                // benefit's duration below.
                var requestedEndAge = IpMLUtils.GetBenefitRequestedBenefitEndAge(buBenefit);
                if (buBenefit.duration != null)
                {
                    if ( buBenefit.duration.term != null )
                    {
                        // With a term, ages are counted from AgeAtCommencement. Example: term 20
                        // and age at commencement 40 give a claim end age of 60 and a maximum
                        // retirement age of 60, unless a requested end age of, say, 58 sets the
                        // claim end age to 58.
                        quoteInput.BUBenefit.ClaimEndAge = requestedEndAge.HasValue ? requestedEndAge.Value : buBenefit.duration.term.years + quoteInput.AgeAtCommencement;
                        quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge = buBenefit.duration.term.years + quoteInput.AgeAtCommencement;
                    }
                    else
                    {
                        // Without a term the benefit's retirement age is used directly, both as
                        // the fallback claim end age and as the maximum retirement age.
                        quoteInput.BUBenefit.ClaimEndAge = requestedEndAge.HasValue ? requestedEndAge.Value : buBenefit.duration.retirementAge;
                        quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge = buBenefit.duration.retirementAge;
                    }
                    // StartAge is set only when the benefit has a duration; without one, neither
                    // the ages nor the start age are touched.
                    quoteInput.BUBenefit.StartAge = quoteInput.AgeAtCommencement;
                }
            }
            // Funds must be filled before GetFundSelection, which counts them. FENTATIAFundPercentage
            // must already be set by the loop, because both the selection and the APM percentage
            // depend on it.
            quoteInput.Funds = CommonMapper.GetFundsSelected(ipml);
            quoteInput.FundSelection = GetFundSelection(ipml, quoteInput);
            // The APM percentage is worked out from the request together with the FENTATIA
            // percentage set in the loop.
            quoteInput.APMFundPercentage = CommonMapper.GetAPMFundValue(ipml, quoteInput.FENTATIAFundPercentage);
            // FENTATIACheck repeats the rule used for HasFENTATIAFunds: true only for a percentage
            // above zero.
            quoteInput.FENTATIACheck = quoteInput.FENTATIAFundPercentage > 0;
            return quoteInput;
        }

        /// <summary>
        /// Writes the quote back into the IpML document. All result fields are written only when
        /// Output exists; validation results are written in either case, so a failed calculation
        /// still reports its messages.
        /// </summary>
        public static void WriteQuoteToIpML(GNP_Quote quote, Domain.IpML ipml)
        {            
            if (quote.Output != null)
            {
                // Premiums are written according to the input's premium type: Both writes regular
                // and single, Regular or Single writes just that one.
                if (quote.Input.PremiumType == PremiumType.Both 
                    || quote.Input.PremiumType == PremiumType.Regular)
                {
                    // The integer frequency is turned back into an IpML frequency; a code outside
                    // 0 to 3 throws.
                    IpMLUtils.AddPremium(ipml, ST_ProductPremiumType.Regular, GetIpmlPremiumFrequency(quote.Input.PremiumFrequency), quote.Output.RegularPremium);
                }
                if (quote.Input.PremiumType == PremiumType.Both
                    || quote.Input.PremiumType == PremiumType.Single)
                {
                    // A single premium carries no frequency, so null is passed.
                    IpMLUtils.AddPremium(ipml, ST_ProductPremiumType.Single, null, quote.Output.SinglePremium);
                }
                
                // Only this maturity value carries the growth rate, rebuilt from the group and
                // rate codes. A rate code of -1 from an unlisted group throws here because
                // GetIpmlFundGrowthRate knows no such code.
                IpMLUtils.AddMaturityValue(ipml, ST_ProductMaturityValueType.ProjectedMVPremiumIndex, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, 
                    quote.Output.MaturityValue, true, GetIpmlFundGrowthRate(quote.Input.FundGrowthGroup, quote.Input.FundGrowthRate));
                
                IpMLUtils.AddMaturityValue(ipml, ST_ProductMaturityValueType.FundBasedMV, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, quote.Output.FundRateFENTATIAGuar);
                
                IpMLUtils.AddMaturityValue(ipml, ST_ProductMaturityValueType.GuaranteedMVPremiumIndex, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, quote.Output.MaturityValue_Guaranteed_PremiumIndexed);
                
                IpMLUtils.AddMaturityValue(ipml, ST_ProductMaturityValueType.GuaranteedMVPremiumLevel, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, quote.Output.MaturityValue_Guaranteed_PremiumLevel);
                
                IpMLUtils.AddMaturityValue(ipml, ST_ProductMaturityValueType.ProjectedMVPremiumLevel, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, quote.Output.MaturityValue_Projected_PremiumLevel);
                
                IpMLUtils.AddIncome(ipml, ST_ProductIncomeType.ProjectedAnnuityPremiumIndex, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, quote.Output.Projected_AnnuityLevel_PremiumIndex);
                IpMLUtils.AddIncome(ipml, ST_ProductIncomeType.AnnuityIndexPremiumIndexation, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, quote.Output.Projected_AnnuityIndex_PremiumIndex);

                IpMLUtils.AddIncome(ipml, ST_ProductIncomeType.GuaranteedAnnuityPremiumLevel, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, quote.Output.GuaranteedAnnuity_PremiumLevel);

                IpMLUtils.AddIncome(ipml, ST_ProductIncomeType.ProjectedAnnuityPremiumLevel, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, quote.Output.Projected_AnnuityLevel_PremiumLevel);
                IpMLUtils.AddIncome(ipml, ST_ProductIncomeType.AnnuityIndexPremiumLevel, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, quote.Output.Projected_AnnuityIndex_PremiumLevel);

                IpMLUtils.AddIncome(ipml, ST_ProductIncomeType.FundBasedAnnuity, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, quote.Output.AnnuityRateFENTATIAGuar);
                IpMLUtils.AddIncome(ipml, ST_ProductIncomeType.GuaranteedMaturingIncome, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, quote.Output.projectedAnnuity_GIR);

                // Waiver of premium is written with a zero amount; only its presence and the
                // indexation value are passed.
                IpMLUtils.AddBenefit(ipml, ST_ProductBenefitType.WaiverOfPremium, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, 0m, quote.Output.WOPBenefit.HasBenefit, true, null,
                    null, null, null, null, CommonMapper.GetWOPIndexationValue(quote.Input.WOPBenefit.IndexationRate));

                // For life, disability and critical illness, an absent benefit is written with an
                // amount of 0 whatever sum the output holds.
                IpMLUtils.AddBenefit(ipml, ST_ProductBenefitType.Life, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, 
                    quote.Output.LifeCoverBenefit.HasBenefit ? quote.Output.LifeCoverBenefit.SumAssured : 0m,
                    quote.Output.LifeCoverBenefit.HasBenefit, true);

                IpMLUtils.AddBenefit(ipml, ST_ProductBenefitType.DisabilityAnnuity, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary,
                    quote.Output.DisabilityBenefit.HasBenefit ? quote.Output.DisabilityBenefit.SumAssured : 0m,
                    quote.Output.DisabilityBenefit.HasBenefit, true, quote.Input.DisabilityBenefit.Term);

                IpMLUtils.AddBenefit(ipml, ST_ProductBenefitType.CriticalIllness, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary,
                    quote.Output.CriticalIllnessBenefit.HasBenefit ? (decimal) quote.Output.CriticalIllnessBenefit.SumAssured : 0m,
                    quote.Output.CriticalIllnessBenefit.HasBenefit, true);

                // Unlike the three benefits above, the benefit-unit sum is written as given, even
                // when HasBenefit is false. The coverage end age is worked out from the input's
                // benefit and the life assured.
                IpMLUtils.AddBenefit(ipml, ST_ProductBenefitType.BenefitUnit, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.Primary, (decimal)quote.Output.BUBenefit.SumAssured,
                    quote.Output.BUBenefit.HasBenefit, true, null, quote.Input.BUBenefit.CoverageEndAge(quote.Input.LifeAssured), null, null, quote.Input.BUBenefit.ClaimEndAge, null);

                // Both flags come from the calculation output and are written as quotation data so
                // the caller can read them back by id.
                IpMLUtils.AddQuotationData(ipml, ST_QuotationDataId.IsRecalculationInvoked, quote.Output.IsRecalculationInvoked);
                IpMLUtils.AddQuotationData(ipml, ST_QuotationDataId.IsValidGIRAnnuity, quote.Output.isValidGIRAnnuity);
                // Each value is paired with its Specified flag set to true so that it counts as
                // present in the document, following the XmlSerializer convention of xxxSpecified
                // fields.
                ipml.product.guaranteedAnnuityFactor = quote.Output.GAF10K;
                ipml.product.guaranteedAnnuityFactorSpecified = true;
                ipml.product.policyEndDate = quote.Input.MaturityDate;
                ipml.product.policyEndDateSpecified = true;
            }
            Validation.ValidationResultMapper.WriteValidationResults(quote, ipml);
        }

        /// <summary>
        /// Classifies the fund choice from three facts: a FENTATIA percentage above zero, APM chosen,
        /// and the count of selected funds. Any combination not listed returns null. For example, a
        /// FENTATIA percentage of 0, no APM and no funds gives null.
        /// </summary>
        private static FundSelection? GetFundSelection(Domain.IpML ipml, GNP_Input quoteInput)
        {
            // With FENTATIA and APM both chosen, this result applies whatever the fund count is.
            if (quoteInput.FENTATIAFundPercentage > 0 && CommonMapper.IsFundAPM(ipml))
            {
                return FundSelection.BothSelectedFundAPMOnly; 
            }
            else if (quoteInput.FENTATIAFundPercentage > 0 && !CommonMapper.IsFundAPM(ipml))
            {
                // A FENTATIA percentage above zero without APM gives this result no matter how
                // many funds are selected.
                return FundSelection.FundSelectedNoAPM;
            }
            else if (quoteInput.FENTATIAFundPercentage == 0 && CommonMapper.IsFundAPM(ipml) && quoteInput.Funds.Count() <= 0)
            {
                // With no FENTATIA share and APM chosen, the fund count decides between APM only
                // here and APM with a fund selection below.
                return FundSelection.AllocateAPMOnly;
            }
            else if (quoteInput.FENTATIAFundPercentage == 0 && !CommonMapper.IsFundAPM(ipml) && quoteInput.Funds.Count() > 0)
            {
                // No FENTATIA share, no APM and at least one fund selected.
                return FundSelection.AllocateFundSelection;
            }
            else if (quoteInput.FENTATIAFundPercentage == 0 && CommonMapper.IsFundAPM(ipml) && quoteInput.Funds.Count() > 0)
            {
                return FundSelection.FundSelectionWithAPM;
            }
            else
            {
                // Also reached for a negative FENTATIA percentage, which is neither above nor
                // equal to zero.
                return null;
            }
        }

        #region Enum convert GNP

        /// <summary>
        /// Turns a recalculation name into a RecalculationMode through the ref argument and returns
        /// true in every case. Names matching neither known type leave mode as the caller set it,
        /// so the caller's default decides the outcome.
        /// </summary>
        public static bool TryGetRecalculationMode(string recalculationMode, ref RecalculationMode mode)
        {
            if (recalculationMode.Equals(ST_QuotationDataCalculationType.AssuredCompanyRecalc.EnumName()))
            {
                mode = RecalculationMode.RegularPremium;
            }
            else if (recalculationMode.Equals(ST_QuotationDataCalculationType.AssuredCompanyWithdrawal.EnumName()))
            {
                mode = RecalculationMode.SinglePremium;
            }
            return true;
        }

        /// <summary>
        /// Maps the IpML calculation basis name to the GNP enum. The starting value Premium is
        /// never returned unchanged, because every unmatched name throws.
        /// </summary>
        private static CalculationBasis GetGnpCalculationBasis(String calculationBasisName)
        {
            CalculationBasis calculationBasis = CalculationBasis.Premium;
            if (ST_ProductCalculationBasisType.DesiredPremium.NameIs(calculationBasisName))
            {
                calculationBasis = CalculationBasis.Premium;
            }
            else if (ST_ProductCalculationBasisType.RequiredInitialIncome.NameIs(calculationBasisName))
            {
                calculationBasis = CalculationBasis.Income;
            }
            else if (ST_ProductCalculationBasisType.RequiredInitialMV.NameIs(calculationBasisName))
            {
                calculationBasis = CalculationBasis.FundBased;
            }
            else if (ST_ProductCalculationBasisType.RequiredMV.NameIs(calculationBasisName))
            {
                calculationBasis = CalculationBasis.MaturityAmount;
            }
            else if (ST_ProductCalculationBasisType.EquityIndex.NameIs(calculationBasisName))
            {
                calculationBasis = CalculationBasis.EquityIndex;
            }
            else
            {
                throw new Exception("Invalid GNP_P Calculation Basis: " + calculationBasisName);
            }
            return calculationBasis;
        }

        /// <summary>
        /// Maps the premium type name to Regular, Single or Both; any other name throws, so the
        /// starting Regular is only a placeholder.
        /// </summary>
        private static PremiumType GetPremiumTypeCode(String premiumTypeName)
        {
            PremiumType premiumTypeCode =  PremiumType.Regular;
            if (ST_QuotationDataPremiumType.Regular.NameIs(premiumTypeName))
            {
                premiumTypeCode = PremiumType.Regular;
            }
            else if (ST_QuotationDataPremiumType.Single.NameIs(premiumTypeName))
            {
                premiumTypeCode = PremiumType.Single;
            }
            else if(ST_QuotationDataPremiumType.Both.NameIs(premiumTypeName))
            {
                premiumTypeCode = PremiumType.Both;
            }
            else
            {
                throw new Exception("Invalid GNP_P Premium Type: " + premiumTypeName);
            }
            return premiumTypeCode;
        }

        /// <summary>
        /// Gives Annually 0, Semiannually 1, Quarterly 2 and Monthly 3; any other frequency throws.
        /// GetIpmlPremiumFrequency reverses this table.
        /// </summary>
        private static int GetGnpPremiumFrequency(String premiumFrequencyName)
        {
            int premiumFrequencyCode = -1;
            if (ST_Frequency.Annually.NameIs(premiumFrequencyName))
            {
                premiumFrequencyCode = 0;
            }
            else if (ST_Frequency.Semiannually.NameIs(premiumFrequencyName))
            {
                premiumFrequencyCode = 1;
            }
            else if (ST_Frequency.Quarterly.NameIs(premiumFrequencyName))
            {
                premiumFrequencyCode = 2;
            }
            else if (ST_Frequency.Monthly.NameIs(premiumFrequencyName))
            {
                premiumFrequencyCode = 3;
            }
            else
            {
                throw new Exception("Invalid GNP_P Premium Frequency: " + premiumFrequencyName);
            }
            return premiumFrequencyCode;
        }
        /// <summary>
        /// Maps a growth percentage to a code with one fixed table: 1.5 to 0, 4 to 1, 6 to 2 and 8
        /// to 3. Matching is by exact double equality, so the percentage must equal one of these
        /// values exactly; anything else throws.
        /// </summary>
        private static int GetGnpFundGrowthRateCode(double fundGrowthPercent)
        {
            int fundGrowthRateCode = -1;
            if (fundGrowthPercent == 1.5)
            {
                fundGrowthRateCode = 0;
            }
            else if (fundGrowthPercent == 4)
            {
                fundGrowthRateCode = 1;
            }
            else if (fundGrowthPercent == 6)
            {
                fundGrowthRateCode = 2;
            }
            else if (fundGrowthPercent == 8)
            {
                fundGrowthRateCode = 3;
            }
            else
            {
                throw new Exception("Invalid GNP_P Fund Growth Rate: " + fundGrowthPercent.ToString());
            }
            return fundGrowthRateCode;
        }
        
        /// <summary>
        /// Chooses the table by group code, then matches the percentage by exact equality. Codes 0
        /// to 3 are used in every group; group 4 also maps 3 percent to code 5. An unmatched
        /// percentage in a listed group throws, while a group code without a case returns -1.
        /// </summary>
        private static int GetGnpFundGrowthRateCode(double fundGrowthPercent, int groupCode)
        {
            int fundGrowthRateCode = -1;
            switch (groupCode)
            {
                case 0:
                    if (fundGrowthPercent == 2.54)
                    {
                        fundGrowthRateCode = 0;
                    }
                    else if (fundGrowthPercent == 3)
                    {
                        fundGrowthRateCode = 1;
                    }
                    else if (fundGrowthPercent == 6)
                    {
                        fundGrowthRateCode = 2;
                    }
                    else if (fundGrowthPercent == 9)
                    {
                        fundGrowthRateCode = 3;
                    }
                    else
                    {
                        throw new Exception("Invalid GNP_P Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                case 1:
                    if (fundGrowthPercent == 1)
                    {
                        fundGrowthRateCode = 0;
                    }
                    else if (fundGrowthPercent == 2)
                    {
                        fundGrowthRateCode = 1;
                    }
                    else if (fundGrowthPercent == 3)
                    {
                        fundGrowthRateCode = 2;
                    }
                    else if (fundGrowthPercent == 4)
                    {
                        fundGrowthRateCode = 3;
                    }
                    else
                    {
                        throw new Exception("Invalid GNP_P Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                case 2:
                    if (fundGrowthPercent == 0)
                    {
                        fundGrowthRateCode = 0;
                    }
                    else if (fundGrowthPercent == 2)
                    {
                        fundGrowthRateCode = 1;
                    }
                    else if (fundGrowthPercent == 4)
                    {
                        fundGrowthRateCode = 2;
                    }
                    else if (fundGrowthPercent == 5)
                    {
                        fundGrowthRateCode = 3;
                    }
                    else
                    {
                        throw new Exception("Invalid GNP_P Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                case 3:
                    if (fundGrowthPercent == 0)
                    {
                        fundGrowthRateCode = 0;
                    }
                    else if (fundGrowthPercent == 2)
                    {
                        fundGrowthRateCode = 1;
                    }
                    else if (fundGrowthPercent == 5)
                    {
                        fundGrowthRateCode = 2;
                    }
                    else if (fundGrowthPercent == 6)
                    {
                        fundGrowthRateCode = 3;
                    }
                    else
                    {
                        throw new Exception("Invalid GNP_P Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                case 5:
                    if (fundGrowthPercent == 0.5)
                    {
                        fundGrowthRateCode = 0;
                    }
                    else if (fundGrowthPercent == 1)
                    {
                        fundGrowthRateCode = 1;
                    }
                    else if (fundGrowthPercent == 1.5)
                    {
                        fundGrowthRateCode = 2;
                    }
                    else if (fundGrowthPercent == 2)
                    {
                        fundGrowthRateCode = 3;
                    }
                    else
                    {
                        throw new Exception("Invalid GNP_P Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                case 4:
                    if (fundGrowthPercent == 1)
                    {
                        fundGrowthRateCode = 0;
                    }
                    else if (fundGrowthPercent == 4)
                    {
                        fundGrowthRateCode = 1;
                    }
                    else if (fundGrowthPercent == 6)
                    {
                        fundGrowthRateCode = 2;
                    }
                    else if (fundGrowthPercent == 8)
                    {
                        fundGrowthRateCode = 3;
                    }
                    else if (fundGrowthPercent == 3)
                    {
                        fundGrowthRateCode = 5;
                    }
                    else
                    {
                        throw new Exception("Invalid GNP_P Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                  
            }
            return fundGrowthRateCode;
        }

        /// <summary>
        /// Gives GICFixedTerm 0, SixtyFourDay 1, MonthlyInterest 2, MonthlyFixedRate 3,
        /// MonthlyAppreciation 4 and AnnualInterest 5. These numbers select the tables in both
        /// growth-rate converters; an unknown name throws.
        /// </summary>
        private static int GetGnpFundGrowthGroupCode(string groupName)
        {
            int fundGrowthGroupCode = -1;
            if (ST_QuotationDataFundGrowthGroup.GICFixedTerm.NameIs(groupName))
            {
                fundGrowthGroupCode = 0;
            }
            else if (ST_QuotationDataFundGrowthGroup.SixtyFourDay.NameIs(groupName))
            {
                fundGrowthGroupCode = 1;
            }
            else if (ST_QuotationDataFundGrowthGroup.MonthlyInterest.NameIs(groupName))
            {
                fundGrowthGroupCode = 2;
            }
            else if (ST_QuotationDataFundGrowthGroup.MonthlyFixedRate.NameIs(groupName))
            {
                fundGrowthGroupCode = 3;
            }
            else if (ST_QuotationDataFundGrowthGroup.MonthlyAppreciation.NameIs(groupName))
            {
                fundGrowthGroupCode = 4;
            }
            else if (ST_QuotationDataFundGrowthGroup.AnnualInterest.NameIs(groupName))
            {
                fundGrowthGroupCode = 5;
            }
            else
            {
                throw new Exception("Invalid GNP_P Fund Growth Group: " + groupName);
            }
            return fundGrowthGroupCode;

        }

        /// <summary>
        /// Every listed commission id maps to the option of the same meaning. No path returns the
        /// starting NoCommission, because any id without its own branch throws.
        /// </summary>
        private static CommissionOptions GetGnpBrokerCommissionCode(CommissionIDType surrenderCommission)
        {
            CommissionOptions brokerComissionType = CommissionOptions.NoCommission;
            if (surrenderCommission == CommissionIDType.ModifiedLevel)
            {
                brokerComissionType = CommissionOptions.ModifiedLevel;
            }
            else if (surrenderCommission == CommissionIDType.Level10Year)
            {
                brokerComissionType = CommissionOptions.Level10Year;
            }
            else if (surrenderCommission == CommissionIDType.Level15Year)
            {
                brokerComissionType = CommissionOptions.Level15Year;
            }
            else if (surrenderCommission == CommissionIDType.Level20Year)
            {
                brokerComissionType = CommissionOptions.Level20Year;
            }
            else if (surrenderCommission == CommissionIDType.AutomaticPremiumLoan)
            {
                brokerComissionType = CommissionOptions.AutomaticPremiumLoan;
            }
            else if (surrenderCommission == CommissionIDType.AutomaticPremiumLoanWithIndexation)
            {
                brokerComissionType = CommissionOptions.AutomaticPremiumLoanWithIndexation;
            }
            else if (surrenderCommission == CommissionIDType.ModifiedGrading)
            {
                brokerComissionType = CommissionOptions.ModifiedGrade;
            }
            else if (surrenderCommission == CommissionIDType.ModifiedGrading5Year)
            {
                brokerComissionType = CommissionOptions.ModifiedGrade5Year;
            }
            else
            {
                throw new Exception("Invalid GNP_P Commission Surrender: " + surrenderCommission.ToString());
            }
            return brokerComissionType;
        }

        /// <summary>
        /// Turns the selected flag into 1 for true and 0 for false; the starting -1 is always
        /// replaced.
        /// </summary>
        private static int GetGnpWOPCode(bool wopSelected)
        {
            int wopCode = -1;
            if (wopSelected)
            {
                wopCode = 1;
            }
            else
            {
                wopCode = 0;
            }
            return wopCode;
        }

        #endregion

        #region Enum convert IpML
        /// <summary>
        /// Reverses GetGnpPremiumFrequency: 0 Annually, 1 Semiannually, 2 Quarterly, 3 Monthly; any
        /// other code throws.
        /// </summary>
        private static ST_Frequency GetIpmlPremiumFrequency(int premiumFrequencyCode)
        {
            ST_Frequency premiumFrequency = ST_Frequency.Annually;
            if (premiumFrequencyCode == 0)
            {
                premiumFrequency = ST_Frequency.Annually;
            }
            else if (premiumFrequencyCode == 1)
            {
                premiumFrequency = ST_Frequency.Semiannually;
            }
            else if (premiumFrequencyCode == 2)
            {
                premiumFrequency = ST_Frequency.Quarterly;
            }
            else if (premiumFrequencyCode == 3)
            {
                premiumFrequency = ST_Frequency.Monthly;
            }
            else
            {
                throw new Exception("Invalid GNP_P Premium Frequency Code: " + premiumFrequencyCode.ToString());
            }
            return premiumFrequency;
        }
        #endregion

        /// <summary>
        /// Reverses the group-based table of GetGnpFundGrowthRateCode, giving back the percentage
        /// for a group and rate code. Example: group 4 with rate code 5 gives 3, and group 0 with
        /// code 0 gives 2.54. An unknown group, including -1, or an unknown rate code throws.
        /// </summary>
        private static double GetIpmlFundGrowthRate(int groupCode, int growthRateCode)
        {
            double fundGrowthRate = 0;
            if (groupCode == 0)
            {
                if (growthRateCode == 0)
                {
                    fundGrowthRate = 2.54;
                }
                else if (growthRateCode == 1)
                {
                    fundGrowthRate = 3;
                }
                else if (growthRateCode == 2)
                {
                    fundGrowthRate = 6;
                }
                else if (growthRateCode == 3)
                {
                    fundGrowthRate = 9;
                }
                else
                {
                    throw new Exception("Invalid GNP_P Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else if (groupCode == 1)
            {
                if (growthRateCode == 0)
                {
                    fundGrowthRate = 1;
                }
                else if (growthRateCode == 1)
                {
                    fundGrowthRate = 2;
                }
                else if (growthRateCode == 2)
                {
                    fundGrowthRate = 3;
                }
                else if (growthRateCode == 3)
                {
                    fundGrowthRate = 4;
                }
                else
                {
                    throw new Exception("Invalid GNP_P Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else if (groupCode == 2)
            {
                if (growthRateCode == 0)
                {
                    fundGrowthRate = 0;
                }
                else if (growthRateCode == 1)
                {
                    fundGrowthRate = 2;
                }
                else if (growthRateCode == 2)
                {
                    fundGrowthRate = 4;
                }
                else if (growthRateCode == 3)
                {
                    fundGrowthRate = 5;
                }
                else
                {
                    throw new Exception("Invalid GNP_P Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else if (groupCode == 3)
            {
                if (growthRateCode == 0)
                {
                    fundGrowthRate = 0;
                }
                else if (growthRateCode == 1)
                {
                    fundGrowthRate = 2;
                }
                else if (growthRateCode == 2)
                {
                    fundGrowthRate = 5;
                }
                else if (growthRateCode == 3)
                {
                    fundGrowthRate = 6;
                }
                else
                {
                    throw new Exception("Invalid GNP_P Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else if (groupCode == 4)
            {
                if (growthRateCode == 0)
                {
                    fundGrowthRate = 1;
                }
                else if (growthRateCode == 1)
                {
                    fundGrowthRate = 4;
                }
                else if (growthRateCode == 2)
                {
                    fundGrowthRate = 6;
                }
                else if (growthRateCode == 3)
                {
                    fundGrowthRate = 8;
                }
                else if (growthRateCode == 5)
                {
                    fundGrowthRate = 3;
                }
                else
                {
                    throw new Exception("Invalid GNP_P Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else if (groupCode == 5)
            {
                if (growthRateCode == 0)
                {
                    fundGrowthRate = 0.5;
                }
                else if (growthRateCode == 1)
                {
                    fundGrowthRate = 1;
                }
                else if (growthRateCode == 2)
                {
                    fundGrowthRate = 1.5;
                }
                else if (growthRateCode == 3)
                {
                    fundGrowthRate = 2;
                }
                else
                {
                    throw new Exception("Invalid GNP_P Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else
            {
                throw new Exception("Invalid GNP_P Fund Growth Group Code: " + groupCode.ToString());
            }
            return fundGrowthRate;
        }
    }
}
