/*
 * Converts an IpML quote request into the input of the GNB quote calculator, and writes the
 * calculator's results back into the same IpML document. GetQuoteInput copies the life assured and
 * policy owner, reads the quotation-data key/value list, and then fills duration, premium, basis
 * amount, commission, waiver and BU benefit fields. Along the way it turns IpML names and
 * percentages into the calculator's integer codes and enums. WriteQuoteToIpML later reverses
 * several of these mappings with the private helpers in the second region, so each forward table
 * and its reverse table must stay in step. Any name, code or percentage the tables do not list
 * throws a plain Exception.
 */
namespace SyraNor.IpML.Handler.Products.GNB
{
    using System;

    using SyraNor.IpML.Constants;
    using SyraNor.IpML.Handler.Contact;
    using SyraNor.IpML.Handler.Validation;
    using SyraNor.IpML.Handler.Utility;
    using SyraNor.IpML.Handler.Extension;

    using SyraNor.Quotes.QuariNia.Products.GNB;

    using DOMAIN = SyraNor.IpML.Domain;
    using ENUMS = SyraNor.Quotes.QuariNia.Enums;

    /// <summary>
    /// Mapper between IpML and GNB domain.
    /// </summary>
    internal static class GNBMapper
    {
        /// <summary>
        /// Builds a calculator input for the given product id. Field order matters in a few places:
        /// the fund growth rate code waits until the whole quotation-data list has been read, and
        /// the basis amount from the regular premium can be overwritten later by the
        /// calculation-basis switch.
        /// </summary>
        public static GNB_Input GetQuoteInput(DOMAIN.IpML ipml, ENUMS.Calculator_Types productId)
        {
            // The product id passed here is checked again below to decide whether the BBG
            // indexation override applies.
            var quoteInput = new GNB_Input(productId);

            // Only the first life in the document is mapped; the policy owner is then filled by a
            // separate call.
            DOMAIN.Person life = ipml.GetFirstLife();
            life.PersonToClient(quoteInput.LifeAssured);
            ipml.PopulatePolicyOwner(quoteInput.PolicyOwner);

            quoteInput.PolicyStartDate = ipml.product.policyStartDate;
            // An unknown calculation basis name throws here, before any quotation data is read.
            quoteInput.CalculationBasis = GetGnbCalculationBasis(ipml.product.calculationBasis.type);

            // These two locals collect values from the loop that are only used after it, because
            // the entries can arrive in any order.
            bool usesBbg = false;
            double fundGrowthPercentForBbg = 0;
            
            // Each entry is checked against every id rather than with else-if. If the same id
            // appears twice, the later entry overwrites the earlier one. The casts assume a fixed
            // stored type per id: short for rates and terms, double for the fund growth rate, int
            // for the guaranteed period and string for names.
            foreach (DOMAIN.KeyValue extension in ipml.product.quotationData)
            {
                if (ST_QuotationDataId.RecalculationMode.NameIs(extension.id))
                {
                    // Starts at the enum's zero value, so a mode string that matches neither known
                    // name leaves the input set to that zero value.
                    RecalculationMode recalculationMode = 0;
                    // The boolean result is not read; the mode is taken from the ref argument
                    // whether or not a name matched.
                    var retVal = TryGetRecalculationMode(extension.value.ToString(), ref recalculationMode);
                    quoteInput.RecalculationMode = recalculationMode;
                }

                if (ST_QuotationDataId.PremiumType.NameIs(extension.id))
                {
                    quoteInput.PremiumType = GetPremiumTypeCode((string)extension.value);
                }

                if (ST_QuotationDataId.IndexationRate.NameIs(extension.id))
                {
                    // ToPercentString turns the short rate into the text form that the input's
                    // IndexationRate holds.
                    quoteInput.IndexationRate = ((short)extension.value).ToPercentString();
                }

                if (ST_QuotationDataId.Bbg.NameIs(extension.id))
                {
                    // bool.Parse accepts only "True" or "False" (case-insensitive, surrounding
                    // whitespace allowed) and throws on anything else.
                    usesBbg = bool.Parse(extension.value.ToString());
                }

                if (ST_QuotationDataId.ShortenedPremiumPaymentTerm.NameIs(extension.id))
                {
                    quoteInput.ShortenedPremiumPaymentTerm = (short)extension.value;
                    // A term of zero or less leaves the check flag as the input's constructor set
                    // it, so only a positive term switches shortened payment on.
                    if (quoteInput.ShortenedPremiumPaymentTerm > 0)
                    {
                        quoteInput.ShortenedPremiumPaymentCheck = true;
                    }
                }

                if (ST_QuotationDataId.InflationRate.NameIs(extension.id))
                {
                    quoteInput.InflationRate = ((short)extension.value).ToPercentString();
                }

                if (ST_QuotationDataId.FundGrowthRate.NameIs(extension.id))
                {
                    // The same double is kept twice: as text for display and as a number for the
                    // group-dependent code lookup after the loop.
                    quoteInput.FundGrowthRateText = ((double)extension.value).ToPercentString();
                    fundGrowthPercentForBbg = (double)extension.value;
                }

                if (ST_QuotationDataId.FundGrowthGroup.NameIs(extension.id))
                {
                    // Gives group codes 0, 2, 3 or 4, which are the cases the rate-code lookup
                    // switches on.
                    quoteInput.FundGrowthGroup = GetGnbFundGrowthGroupCode((string)extension.value);
                }

                if (ST_QuotationDataId.GuaranteedPeriod.NameIs(extension.id))
                {
                    quoteInput.GuaranteedPeriod = (int)extension.value;
                }

                if (ST_QuotationDataId.BuDeferredPeriod.NameIs(extension.id))
                {
                    // The BU deferred period, pre-claim indexation, post-claim escalation,
                    // education and desk-work values all go through CommonMapper, so other
                    // products share their tables.
                    quoteInput.BUBenefit.DeferredPeriod = CommonMapper.GetBUDeferredPeriod((short)extension.value);
                }

                //BUOccupationClass
                if (ST_QuotationDataId.BuOccupationClass.NameIs(extension.id))
                {
                    // The occupation class is stored on the life assured rather than on the BU
                    // benefit.
                    quoteInput.LifeAssured.OccupationDetails.OccupationClass = (short)extension.value;
                }

                if (ST_QuotationDataId.BUPreClaimIndexation.NameIs(extension.id))
                {
                    quoteInput.BUBenefit.PreClaimIndexation = CommonMapper.GetBUPreClaimIndexation(extension.value.ToString());
                }

                if (ST_QuotationDataId.BUPostClaimEscalation.NameIs(extension.id))
                {
                    quoteInput.BUBenefit.PostClaimEscalation = CommonMapper.GetBUPostClaimEscalation((short)extension.value);
                }

                if (ST_QuotationDataId.BuEducationLevel.NameIs(extension.id))
                {
                    quoteInput.LifeAssured.OccupationDetails.Education = CommonMapper.GetBUEducationLevel((string)extension.value);
                }
                if (ST_QuotationDataId.BuDeskWorkAllocation.NameIs(extension.id))
                {
                    quoteInput.LifeAssured.OccupationDetails.DeskWorkAllocation = CommonMapper.GetBUDeskWorkAllocation((string)extension.value);
                }
            }

            // Done after the loop so the growth rate and group can come in either order. If no
            // fund growth rate entry was present, the percent stays 0, which no group table
            // accepts, so the call throws. Example: group 4 with 1.5 gives code 2.
            quoteInput.FundGrowthRate = GetGnbFundGrowthRateCode(fundGrowthPercentForBbg, quoteInput.FundGrowthGroup);
            // Only the GNB_BBG product swaps the indexation rate for the literal "BBG", and only
            // when the Bbg flag was true. Otherwise the rate read in the loop is kept unchanged.
            if (quoteInput.ProductId.Equals(ENUMS.Calculator_Types.GNB_BBG)) // GNB-BBG
            {
                quoteInput.IndexationRate = usesBbg ? "BBG" : quoteInput.IndexationRate;
            }

            //GNB Duration
            if (ipml.product.policyDuration.term == null)
            {
                // Code 0 means the duration is a retirement age, code 1 means a term in years.
                // Both are stored in the same RetirementAgeOrTerm field. Example: a 20-year term
                // gives DurationCode 1 and RetirementAgeOrTerm 20.
                quoteInput.DurationCode = 0;
                quoteInput.RetirementAgeOrTerm = ipml.product.policyDuration.retirementAge;
            }
            else
            {
                quoteInput.DurationCode = 1;
                quoteInput.RetirementAgeOrTerm = ipml.product.policyDuration.term.years;
            }

            //GNB Premium
            DOMAIN.Premium singlePremium = ipml.GetPremium(ST_ProductPremiumType.GNB_PremiumSingle);
            // A missing single premium leaves SinglePremium at whatever the input's constructor
            // set.
            if (singlePremium != null)
            {
                quoteInput.SinglePremium = singlePremium.GetPremiumAmount();
            }

            //GNB Regular Premium
            DOMAIN.Premium regularPremium = ipml.GetPremium(ST_ProductPremiumType.GNB_PremiumRegular);
            if (regularPremium != null)
            {
                // This amount only survives for a calculation basis that the switch below has no
                // case for, such as Funding; every listed basis overwrites it.
                quoteInput.CalculationBasisAmount = regularPremium.GetPremiumAmount();
                // The frequency name becomes a code from 0 to 3, and an unknown name throws.
                quoteInput.PremiumFrequency = GetGnbPremiumFrequency(regularPremium.frequency);
            }

            // Picks the source of CalculationBasisAmount from the basis mapped earlier. Income
            // bases read an income entry, and the two maturity bases read a maturity value entry.
            // Premiums, for example, takes the maximum maturity value.
            switch (quoteInput.CalculationBasis)
            {
                case CalculationBasis.MaturityValueMaintainCurrentPremiumOriginalLifestyle:
                    quoteInput.CalculationBasisAmount = ipml.GetIncome(ST_ProductIncomeType.GNB_IncomeStart).GetIncomeAmount();
                    break;
                case CalculationBasis.MaturityValueAchieveTargetIncomeofLikeDesiredLifestyle:
                    quoteInput.CalculationBasisAmount = ipml.GetIncome(ST_ProductIncomeType.GNB_IncomeTarget).GetIncomeAmount();
                    break;
                case CalculationBasis.MaturityValue:
                    quoteInput.CalculationBasisAmount = ipml.GetMaturityValue(ST_ProductMaturityValueType.GNB_MaturityValueRequired).GetMaturityValueAmount();
                    break;
                case CalculationBasis.Premiums:
                    quoteInput.CalculationBasisAmount = ipml.GetMaturityValue(ST_ProductMaturityValueType.GNB_MaturityValueMax).GetMaturityValueAmount();
                    break;
                case CalculationBasis.IncomeStepUp:
                    quoteInput.CalculationBasisAmount = ipml.GetIncome(ST_ProductIncomeType.GNB_IncomeStartStepUp).GetIncomeAmount();
                    break;
            }

            //GNB BrokerCommission
            quoteInput.BrokerCommissionCode = GetGnbBrokerCommissionCode(ipml.product.commissionID);

            // GNB - WAIVER OF PREMIUM
            DOMAIN.Benefit wop = ipml.GetBenefit(ST_ProductBenefitType.GNB_WOP);
            if (wop != null)
            {
                // The waiver is switched on only from its selected flag. Its indexation goes
                // through the shared CommonMapper table.
                quoteInput.WOPBenefit.HasBenefit = wop.selected;
                quoteInput.WOPBenefit.IndexationRate = CommonMapper.GetWOPIndexation(wop.GetWOPIndexationRate());
                
            }

            //BU
            DOMAIN.Benefit bu = ipml.GetBenefit(ST_ProductBenefitType.BU);

            if (bu != null)
            {
                // With no amount, SumAssured keeps its prior value, which the next test then
                // reads.
                if (bu.amount != null)
                    quoteInput.BUBenefit.SumAssured = (double)bu.amount.value;

            
                // The benefit counts as present if it was selected or has a positive sum assured.
                // A sum assured alone is enough even when the benefit was not selected.
                if (bu.selected || quoteInput.BUBenefit.SumAssured > 0)
                    quoteInput.BUBenefit.HasBenefit = true;
                else
                    quoteInput.BUBenefit.HasBenefit = false;


                // A requested end age, when present, takes priority for the claim end age. The
                // maximum retirement age ignores it and always comes from the duration.
                int? endAge = bu.GetBenefitRequestedBenefitEndAge();
                if (bu.duration.term != null)
                {
                    //BUClaimEndAge             
                    quoteInput.BUBenefit.ClaimEndAge = endAge ?? bu.duration.term.years + quoteInput.AgeAtCommencement;
                    // With a term, ages are computed from age at commencement. Example: term 25
                    // and commencement age 40 give 65 for both fields when no end age is
                    // requested.
                    quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge = bu.duration.term.years + quoteInput.AgeAtCommencement;
                }
                else
                {
                    //BUClaimEndAge
                    quoteInput.BUBenefit.ClaimEndAge = endAge ?? bu.duration.retirementAge;
                    // Without a term, the duration's retirement age is used directly.
                    quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge = bu.duration.retirementAge;
                }
                //BUStartAge
                quoteInput.BUBenefit.StartAge = quoteInput.AgeAtCommencement;

            }

            // The returned input has not been calculated yet; WriteQuoteToIpML later reads it back
            // through the quote's Input.
            return quoteInput;
        }

        /// <summary>
        /// Write mapped outputs to the ipml product.
        /// </summary>
        /// <param name="quote">
        /// The quote from which to source the data to write.
        /// </param>
        /// <param name="ipml">
        /// The ipml to which to write the data from the quote.
        /// </param>
        public static void WriteQuoteToIpML(GNB_Quote quote, DOMAIN.IpML ipml)
        {
            // With no output, nothing is written except the validation results at the end.
            if (quote.Output != null) // Take processed result from QuariNia
            {
                // PremiumType.Both matches both tests, so both a regular and a single premium
                // entry are added. The frequency code is turned back into its IpML name, and an
                // unknown code throws.
                if (quote.Input.PremiumType == PremiumType.regularPremium || quote.Input.PremiumType == PremiumType.Both)
                    ipml.AddPremium(ST_ProductPremiumType.GNB_PremiumRegular, GetIpmlPremiumFrequency(quote.Input.PremiumFrequency), quote.Output.RegularPremium);
                if (quote.Input.PremiumType == PremiumType.singlePremium || quote.Input.PremiumType == PremiumType.Both)
                    ipml.AddPremium(ST_ProductPremiumType.GNB_PremiumSingle, null, quote.Output.SinglePremium);

                // The fund growth percent is rebuilt from the group and rate codes. Example: group
                // 2, code 0 gives 2.54. The extra true argument is passed only on this maturity
                // value.
                ipml.AddMaturityValue(ST_ProductMaturityValueType.MaturityOnAggregatedPerformance, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.neither, quote.Output.MaturityValue, true, GetIpmlFundGrowthPercent(quote.Input.FundGrowthGroup, quote.Input.FundGrowthRate));
                ipml.AddMaturityValue(ST_ProductMaturityValueType.MaturityOnGuaranteeIndexedOnly, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.neither, quote.Output.GuaranteedMaturityValue);
                ipml.AddMaturityValue(ST_ProductMaturityValueType.GNB_MaturityValueNoIndex, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.neither, quote.Output.MaturityValue_Guaranteed_PremiumLevel);
                ipml.AddMaturityValue(ST_ProductMaturityValueType.GNB_MaturityValueProj, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.neither, quote.Output.MaturityValue_Projected_PremiumLevel);
                
                // All six income entries and four maturity entries are tied to the life assured's
                // client reference with type neither.
                ipml.AddIncome(ST_ProductIncomeType.GNB_Income, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.neither, quote.Output.Projected_AnnuityLevel_PremiumIndex);
                ipml.AddIncome(ST_ProductIncomeType.GNB_IncomeIndex, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.neither, quote.Output.AnnuityRateFENTATIAGuar);
                ipml.AddIncome(ST_ProductIncomeType.GNB_IncomeIndexProj, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.neither, quote.Output.Projected_AnnuityIndex_PremiumIndex);
                ipml.AddIncome(ST_ProductIncomeType.GNB_IncomeGuaranteedPremium, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.neither, quote.Output.GuaranteedAnnuity_PremiumLevel);
                ipml.AddIncome(ST_ProductIncomeType.GNB_IncomeNoIndexProj, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.neither, quote.Output.Projected_AnnuityLevel_PremiumLevel);
                ipml.AddIncome(ST_ProductIncomeType.GNB_IncomeProj, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.neither, quote.Output.Projected_AnnuityIndex_PremiumLevel);
                
                // HasBenefit here comes from the calculator output, while the indexation is
                // rebuilt from the input's waiver settings.
                ipml.AddBenefit(ST_ProductBenefitType.GNB_WOP, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.neither, quote.Output.Bus_WOP_Prem, quote.Output.WOPBenefit.HasBenefit,
                    outputSelected: true,
                    wopIndexation: CommonMapper.GetWOPIndexationValue(quote.Input.WOPBenefit.IndexationRate)
                    );

                // The BU sum assured is cast to decimal. The coverage end age is computed from the
                // life assured, and the claim end age is the value set in GetQuoteInput.
                ipml.AddBenefit(ST_ProductBenefitType.BU, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.neither, (decimal)quote.Output.BUBenefit.SumAssured, quote.Output.BUBenefit.HasBenefit,
                    outputSelected: true,
                    retirementAge: quote.Input.BUBenefit.CoverageEndAge(quote.Input.LifeAssured),
                    claimEndAge: quote.Input.BUBenefit.ClaimEndAge); // length of claim payment

                // Records whether the calculator ran a recalculation.
                ipml.AddQuotationData(ST_QuotationDataId.isRecalculationmode, quote.Output.IsRecalculationInvoked);
                //Guaranteed Annuity factor
                ipml.product.guaranteedAnnuityFactor = quote.Output.GAF10K;
                // Each value written to the product has its Specified flag set, so the field is
                // emitted.
                ipml.product.guaranteedAnnuityFactorSpecified = true;
                ipml.product.policyEndDate = quote.Input.MaturityDate;
                ipml.product.policyEndDateSpecified = true;
            }

            // Runs whether or not there was output, so validation messages reach the document even
            // for a failed calculation.
            quote.WriteValidationResults(ipml);
        }

        /// <summary>
        /// Maps the recalculation mode name from the IpML quotation data to a recalculation mode.
        /// </summary>
        public static bool TryGetRecalculationMode(string recalculationMode, ref RecalculationMode mode)
        {
                // Uses string.Equals, so the match is ordinal and case-sensitive, unlike the
                // NameIs checks used elsewhere. A null string throws here.
                if (recalculationMode.Equals(ST_QuotationDataCalculationType.Guaranteed.EnumName()))
                {
                    mode = RecalculationMode.Guaranteed;
                }
                else if (recalculationMode.Equals(ST_QuotationDataCalculationType.Recalculate.EnumName()))
                {
                    // A name that matches neither mode leaves the caller's mode untouched.
                    mode = RecalculationMode.Recalculate;
                }
            
            // Returns true in every case, so the result carries no information about whether a
            // name matched.
            return true;
        }
        #region IpML to GNB

        private static CalculationBasis GetGnbCalculationBasis(string calculationBasisName)
        {
            // The starting value is replaced in every branch that does not throw, so it is never
            // returned as a default.
            CalculationBasis enumCalculationBasisName = CalculationBasis.MaturityValueMaintainCurrentPremiumOriginalLifestyle;
            if (ST_ProductCalculationBasisType.GNB_MaturityValueMaintainCurrentPremiumOriginalLifestyle.NameIs(calculationBasisName))
            {
                enumCalculationBasisName = CalculationBasis.MaturityValueMaintainCurrentPremiumOriginalLifestyle;
            }
            else if (ST_ProductCalculationBasisType.GNB_IncomeStartStepUp.NameIs(calculationBasisName))
            {
                enumCalculationBasisName = CalculationBasis.IncomeStepUp;
            }
            else if (ST_ProductCalculationBasisType.GNB_IncomeTarget.NameIs(calculationBasisName))
            {
                enumCalculationBasisName = CalculationBasis.MaturityValueAchieveTargetIncomeofLikeDesiredLifestyle;
            }
            else if (ST_ProductCalculationBasisType.GNB_MaturityValueRequired.NameIs(calculationBasisName))
            {
                enumCalculationBasisName = CalculationBasis.MaturityValue;
            }
            else if (ST_ProductCalculationBasisType.GNB_MaturityValueMax.NameIs(calculationBasisName))
            {
                // The maximum maturity value basis maps to Premiums, which pairs with the switch
                // in GetQuoteInput that reads GNB_MaturityValueMax for it.
                enumCalculationBasisName = CalculationBasis.Premiums;
            }
            else if (ST_ProductCalculationBasisType.GNB_Custom.NameIs(calculationBasisName))
            {
                // The custom basis maps to Funding, for which GetQuoteInput has no amount case.
                enumCalculationBasisName = CalculationBasis.Funding;
            }
            else
            {
                // Anything unlisted, including null, ends here unless NameIs matches it.
                throw new Exception("Invalid GNB Calculation Basis: " + calculationBasisName);
            }

            return enumCalculationBasisName;
        }
        private static PremiumType GetPremiumTypeCode(string premiumTypeName)
        {
            // Unknown names throw rather than fall back to this starting value.
            PremiumType premiumCode = PremiumType.regularPremium;

            if (ST_QuotationDataPremiumType.regularPremium.NameIs(premiumTypeName))
            {
                premiumCode = PremiumType.regularPremium;
            }
            else if (ST_QuotationDataPremiumType.singlePremium.NameIs(premiumTypeName))
            {
                premiumCode = PremiumType.singlePremium;
            }
            else if (ST_QuotationDataPremiumType.both.NameIs(premiumTypeName))
            {
                premiumCode = PremiumType.Both;
            }
            else
            {
                throw new Exception("Invalid GRP Premium Type: " + premiumTypeName);
            }
            return premiumCode;
        }
        /// <summary>
        /// Gives monthly 0, quarterly 1, half-yearly 2 and annual 3. GetIpmlPremiumFrequency is the
        /// exact reverse and must be changed with it.
        /// </summary>
        private static int GetGnbPremiumFrequency(string premiumFrequencyName)
        {
            int premiumFrequencyCode = -1;
            if (ST_Frequency.monthly.NameIs(premiumFrequencyName))
            {
                premiumFrequencyCode = 0;
            }
            else if (ST_Frequency.quarterly.NameIs(premiumFrequencyName))
            {
                premiumFrequencyCode = 1;
            }
            else if (ST_Frequency.halfYearly.NameIs(premiumFrequencyName))
            {
                premiumFrequencyCode = 2;
            }
            else if (ST_Frequency.annual.NameIs(premiumFrequencyName))
            {
                premiumFrequencyCode = 3;
            }
            else
            {
                throw new Exception("Invalid GNB Premium Frequency: " + premiumFrequencyName);
            }
            return premiumFrequencyCode;
        }
        /// <summary>
        /// A fixed table with no group: 1.5, 4, 6 and 8 give codes 0 to 3. Values are compared with
        /// ==, so the input must equal the literal exactly.
        /// </summary>
        private static int GetGnbFundGrowthRateCode(double fundGrowthPercent)
        {
            int fundGrowthRateCode = -1;
            if (fundGrowthPercent == 1.5)
            {
                fundGrowthRateCode = 0;
            }
            else if (fundGrowthPercent == 4.0)
            {
                fundGrowthRateCode = 1;
            }
            else if (fundGrowthPercent == 6.0)
            {
                fundGrowthRateCode = 2;
            }
            else if (fundGrowthPercent == 8.0)
            {
                fundGrowthRateCode = 3;
            }
            else
            {
                throw new Exception("Invalid GNB Fund Growth Rate: " + fundGrowthPercent.ToString());
            }
            return fundGrowthRateCode;
        }
        /// <summary>
        /// Maps a percent to a rate code within a fund growth group. The same percent gives
        /// different codes in different groups: 3 gives 5 in the default group, 1 in BBG and 2 in
        /// SFBG. A group outside 0, 2, 3 and 4 has no case and returns -1 without throwing.
        /// </summary>
        private static int GetGnbFundGrowthRateCode(double fundGrowthPercent, int groupCode)
        {
            int fundGrowthRateCode = -1;

            switch (groupCode)
            {
                case 0://defaultGroup
                    // The default group accepts 1, 4, 6, 8 and 3. The 3 percent entry uses code 5,
                    // and the reverse table maps 5 back to 3.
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
                        throw new Exception("Invalid GNB Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                case 2://BBG
                    // Exact double comparison, so 2.54 must arrive as that same double value. The
                    // reverse table returns 2.540 for code 0.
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
                        throw new Exception("Invalid GNB Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                case 3://SFBG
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
                        throw new Exception("Invalid GNB Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                case 4://IGM
                    // IGM is the only group with fractional steps: 0.5, 1.0, 1.5 and 2 give codes
                    // 0 to 3.
                    if (fundGrowthPercent == 0.5)
                    {
                        fundGrowthRateCode = 0;
                    }
                    else if (fundGrowthPercent == 1.0)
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
                        throw new Exception("Invalid GNB Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
            }

            return fundGrowthRateCode;
        }
        /// <summary>
        /// Group codes skip 1: default 0, BBG 2, SFBG 3, IGM 4. Both rate tables switch on these
        /// numbers.
        /// </summary>
        private static int GetGnbFundGrowthGroupCode(string groupName)
        {
            int groupCode = -1;

            if (ST_QuotationDataFundGrowthGroup.defaultGroup.NameIs(groupName))
            {
                groupCode = 0;
            }
            else if (ST_QuotationDataFundGrowthGroup.BBG.NameIs(groupName))
            {
                groupCode = 2;
            }
            else if (ST_QuotationDataFundGrowthGroup.SFBG.NameIs(groupName))
            {
                groupCode = 3;
            }
            else if (ST_QuotationDataFundGrowthGroup.IGM.NameIs(groupName))
            {
                groupCode = 4;
            }
            else
            {
                throw new Exception("Invalid GNB Fund Growth Group: " + groupName);
            }

            return groupCode;
        }
        /// <summary>
        /// Each domain commission id maps to the calculator option of the same name; an id not
        /// listed throws with its name in the message.
        /// </summary>
        private static ENUMS.CommissionOptions GetGnbBrokerCommissionCode(DOMAIN.CommissionIDType surrenderCommission)
        {
            ENUMS.CommissionOptions brokerCommissionCode = ENUMS.CommissionOptions.None;
            if (surrenderCommission == DOMAIN.CommissionIDType.None)
            {
                brokerCommissionCode = ENUMS.CommissionOptions.None;
            }
            else if (surrenderCommission == DOMAIN.CommissionIDType.FrenchCanalOnly)
            {
                brokerCommissionCode = ENUMS.CommissionOptions.FrenchCanalOnly;
            }
            else if (surrenderCommission == DOMAIN.CommissionIDType.BONUS2HighYear2to10)
            {
                brokerCommissionCode = ENUMS.CommissionOptions.BONUS2HighYear2to10;
            }
            else if (surrenderCommission == DOMAIN.CommissionIDType.BONUS30A15B55)
            {
                brokerCommissionCode = ENUMS.CommissionOptions.BONUS30A15B55;
            }
            else if (surrenderCommission == DOMAIN.CommissionIDType.BONUS30A30B40)
            {
                brokerCommissionCode = ENUMS.CommissionOptions.BONUS30A30B40;
            }
            else if (surrenderCommission == DOMAIN.CommissionIDType.BONUS30A10B50)
            {
                brokerCommissionCode = ENUMS.CommissionOptions.BONUS30A10B50;
            }
            else if (surrenderCommission == DOMAIN.CommissionIDType.BONUS30A10B45b)
            {
                brokerCommissionCode = ENUMS.CommissionOptions.BONUS30A10B45b;
            }
            else if (surrenderCommission == DOMAIN.CommissionIDType.BONUS30A15B80)
            {
                brokerCommissionCode = ENUMS.CommissionOptions.BONUS30A15B80;
            }
            else if (surrenderCommission == DOMAIN.CommissionIDType.BONUS30A25B60)
            {
                brokerCommissionCode = ENUMS.CommissionOptions.BONUS30A25B60;
            }
            else
            {
                throw new Exception("Invalid GNB Commission Surrender: " + surrenderCommission.ToString());
            }
            return brokerCommissionCode;
        }
        /// <summary>
        /// Gives 1 for selected and 0 otherwise. GetIpmlWOPFlag is its reverse.
        /// </summary>
        private static int GetGnbWOPCode(bool wopSelected)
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

        #region GNB to IpML

        /// <summary>
        /// The reverse of GetGnbPremiumFrequency. Example: code 2 gives halfYearly. Codes outside 0
        /// to 3 throw.
        /// </summary>
        private static ST_Frequency GetIpmlPremiumFrequency(int premiumFrequencyCode)
        {
            ST_Frequency premiumFrequencyName = ST_Frequency.monthly;
            if (premiumFrequencyCode == 0)
            {
                premiumFrequencyName = ST_Frequency.monthly;
            }
            else if (premiumFrequencyCode == 1)
            {
                premiumFrequencyName = ST_Frequency.quarterly;
            }
            else if (premiumFrequencyCode == 2)
            {
                premiumFrequencyName = ST_Frequency.halfYearly;
            }
            else if (premiumFrequencyCode == 3)
            {
                premiumFrequencyName = ST_Frequency.annual;
            }
            else
            {
                throw new Exception("Invalid GNB Premium Frequency Code: " + premiumFrequencyCode.ToString());
            }
            return premiumFrequencyName;
        }
        /// <summary>
        /// Accepts only 1 for true and 0 for false; any other code throws.
        /// </summary>
        private static bool GetIpmlWOPFlag(int wopCode)
        {
            bool wopFlag = false;
            if (wopCode == 1)
            {
                wopFlag = true;
            }
            else if (wopCode == 0)
            {
                wopFlag = false;
            }
            else
            {
                throw new Exception("Invalid GNB WOP Code: " + wopCode.ToString());
            }

            return wopFlag;
        }
        /// <summary>
        /// The reverse of the two-argument rate code lookup: a group and a code give back the
        /// percent written to the IpML maturity value. Example: group 3 with code 1 gives 2.
        /// </summary>
        private static double GetIpmlFundGrowthPercent(int groupCode, int fundGrowtRateCode)
        {
            double fundGrowthPercent = 0;

            switch (groupCode)
            {
                case 0://defaultGroup
                    if (fundGrowtRateCode == 0)
                    {
                        fundGrowthPercent = 1;
                    }
                    else if (fundGrowtRateCode == 5)
                    {
                        fundGrowthPercent = 3;
                    }
                    else if (fundGrowtRateCode == 1)
                    {
                        fundGrowthPercent = 4;
                    }
                    else if (fundGrowtRateCode == 2)
                    {
                        fundGrowthPercent = 6;
                    }
                    else if (fundGrowtRateCode == 3)
                    {
                        fundGrowthPercent = 8;
                    }
                    else
                    {
                        throw new Exception("Invalid GNB Fund Growth Rate Code: " + fundGrowtRateCode.ToString());
                    }
                    break;
                case 2://BBG
                    if (fundGrowtRateCode == 0)
                    {
                        fundGrowthPercent = 2.540;
                    }
                    else if (fundGrowtRateCode == 1)
                    {
                        fundGrowthPercent = 3;
                    }
                    else if (fundGrowtRateCode == 2)
                    {
                        fundGrowthPercent = 6;
                    }
                    else if (fundGrowtRateCode == 3)
                    {
                        fundGrowthPercent = 9;
                    }
                    else
                    {
                        throw new Exception("Invalid GNB Fund Growth Rate Code: " + fundGrowtRateCode.ToString());
                    }
                    break;
                case 3://SFBG
                    if (fundGrowtRateCode == 0)
                    {
                        fundGrowthPercent = 1;
                    }
                    else if (fundGrowtRateCode == 1)
                    {
                        fundGrowthPercent = 2;
                    }
                    else if (fundGrowtRateCode == 2)
                    {
                        fundGrowthPercent = 3;
                    }
                    else if (fundGrowtRateCode == 3)
                    {
                        fundGrowthPercent = 4;
                    }
                    else
                    {
                        throw new Exception("Invalid GNB Fund Growth Rate Code: " + fundGrowtRateCode.ToString());
                    }
                    break;
                case 4://IGM
                    if (fundGrowtRateCode == 0)
                    {
                        fundGrowthPercent = 0.5;
                    }
                    else if (fundGrowtRateCode == 1)
                    {
                        fundGrowthPercent = 1;
                    }
                    else if (fundGrowtRateCode == 2)
                    {
                        fundGrowthPercent = 1.5;
                    }
                    else if (fundGrowtRateCode == 3)
                    {
                        fundGrowthPercent = 2;
                    }
                    else
                    {
                        throw new Exception("Invalid GNB Fund Growth Rate Code: " + fundGrowtRateCode.ToString());
                    }
                    break;
                default:
                    // Unlike the forward lookup, which returns -1 for an unknown group, an unknown
                    // group here throws.
                    throw new Exception("Invalid GNB Fund Growth Rate Code: " + fundGrowtRateCode.ToString());
            }
            return fundGrowthPercent;
        }

        #endregion
    }
}
