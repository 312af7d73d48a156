/*
 * Converts a quote between the IpML document model and the SKV quoting engine's input and output
 * objects, in both directions. GetQuoteInput reads lives, owner, dates, basis, term, premium,
 * quotation data, commission and benefits from the IpML document into a new SKV_Input.
 * WriteQuoteToIpML writes the calculated premium, calculated benefits, duration and end date from
 * an SKV_Quote back into an existing ipml.product, then adds validation results. WriteInputToIpML
 * rebuilds the holders and a fresh product from an SKV input. The private helpers translate
 * between named IpML codes and SKV integer codes, and each throws an Exception for a value outside
 * its known set.
 */
using System;
using SyraNor.IpML.Constants;
using SyraNor.IpML.Domain;
using SyraNor.IpML.Handler.Contact;
using SyraNor.IpML.Handler.Extension;
using SyraNor.IpML.Handler.Utility;
using SyraNor.IpML.Handler.Validation;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.Products.SKV;
using Product = SyraNor.IpML.Domain.Product;

namespace SyraNor.IpML.Handler.Products.SKV
{
    /// <summary>
    /// The class is static and holds no state, so every method works only on the arguments passed
    /// to it.
    /// </summary>
    internal static class SKVMapper
    {
        #region Mapper To SKV_Quote Methods

        /// <summary>
        /// The steps run in a fixed order and the first unknown code stops the whole build with an
        /// exception. Benefit flags such as Life1LLDB are only ever set to 1 here and never to 0,
        /// so an unselected benefit keeps whatever value SKV_Input starts with.
        /// </summary>
        public static SKV_Input GetQuoteInput(Domain.IpML ipml)
        {
            // WholeOfLife becomes 1 for a lifelong duration and 0 otherwise. PolicyTerm is forced
            // to 0 when the duration is lifelong or the basis code is 2, so a term of 15 years
            // reaches SKV only when the duration is not lifelong and the basis is something other
            // than 2.
            var input = new SKV_Input();

            // Life1
            var life1 = ipml.GetFirstLife();
            // PersonToClient fills the target object it is given, which here is the LifeAssured1
            // instance already inside input.
            life1.PersonToClient(input.LifeAssured1);
            
            // Life2
            var life2 = ipml.GetSecondLife();
            // For a single-life quote life2 is null. It is still passed on here, and IsDualLife is
            // set from exactly this null check.
            life2.PersonToClient(input.LifeAssured2);
            
            // Policy Owner
            ipml.PopulatePolicyOwner(input.PolicyOwner);

            // Is dual life
            input.IsDualLife = life2 != null;

            // Policy Start Date
            input.PolicyStartDate = ipml.product.policyStartDate;

            // Basis Code
            input.CalculationBasis = GetSkvCalculationBasis(ipml.product.calculationBasis.type);

            // Set Whole of Life flag
            if (ipml.product.policyDuration.lifeLong)
                input.WholeOfLife = 1;
            else
                input.WholeOfLife = 0;

            // Plan Term
            if (input.CalculationBasis == 2 || ipml.product.policyDuration.lifeLong)
                input.PolicyTerm = 0;
            else
                input.PolicyTerm = ipml.product.policyDuration.term.years;

            // Premium Amount and Frequency
            var premium = ipml.GetPremium(ST_ProductPremiumType.PLANPREMIUM);
            // When there is no plan premium, CalculationBasisAmount and PremiumFrequency keep
            // their defaults. A frequency name that GetSkvPremiumFrequency does not know throws.
            if (premium != null)
            {
                input.CalculationBasisAmount = premium.GetPremiumAmount();
                input.PremiumFrequency = GetSkvPremiumFrequency(premium.frequency);
            }

            // Quotation Data
            foreach (var quotationData in ipml.product.quotationData)
            {
                // Every entry is checked against every id, so an entry matching none of them is
                // ignored and a repeated id leaves the last value. Each value is unboxed with a
                // cast that must match its stored type exactly, otherwise an InvalidCastException
                // is thrown.
                if (GeneralExtension.NameIs(ST_QuotationDataId.SKV_LIFE_1_COVER_OPTION, quotationData.id))
                    input.Life1CoverOption = GetSkvCoverOption((string)quotationData.value);
                if (GeneralExtension.NameIs(ST_QuotationDataId.SKV_LIFE_2_COVER_OPTION, quotationData.id))
                    input.Life2CoverOption = GetSkvCoverOption((string)quotationData.value);
                // The value must be a boxed short, and only 0 or 3 are accepted.
                if (GeneralExtension.NameIs(ST_QuotationDataId.SKV_INDEXATION_RATE, quotationData.id))
                    input.IndexationRateCode = GetSkvIndexationRateCode((short)quotationData.value);
                // Convert.ToInt32 rounds a double to the nearest integer, with ties going to the
                // even one, so 2.5 becomes 2 and 3.5 becomes 4.
                if (GeneralExtension.NameIs(ST_QuotationDataId.SKV_LIFE_1_TOTAL_BENEFIT_RATIO, quotationData.id))
                    input.Life1TotalBenefitsRatio = Convert.ToInt32((double)quotationData.value);
                if (GeneralExtension.NameIs(ST_QuotationDataId.SKV_LIFE_2_TOTAL_BENEFIT_RATIO, quotationData.id))
                    input.Life2TotalBenefitsRatio = Convert.ToInt32((double)quotationData.value);
                // This runs after PersonToClient has filled LifeAssured1, so the occupation class
                // written here is the one that stays.
                if (GeneralExtension.NameIs(ST_QuotationDataId.SKV_LIFE_1_OCCUPATION_CLASS, quotationData.id))
                    input.LifeAssured1.OccupationDetails.OccupationClass = (short)quotationData.value;
                // The LifeAssured2 class is written whenever the id is present, even for a
                // single-life quote.
                if (GeneralExtension.NameIs(ST_QuotationDataId.SKV_LIFE_2_OCCUPATION_CLASS, quotationData.id))
                    input.LifeAssured2.OccupationDetails.OccupationClass = (short)quotationData.value;
            }

            // Commissions
            input.BrokerCommissionCode = GetSkvBrokerCommissionCode(ipml.product.commissionID);

            {
                // Life1 Life Cover
                var benefit = ipml.GetBenefit(ST_ProductBenefitType.DD, life1);
                // The benefit variable is reused for every lookup below. Each ratio goes through
                // Convert.ToInt32 before it is stored.
                input.Life1LifeCoverRatio = Convert.ToInt32(benefit.GetBenefitRatio());
                input.Life1SumAssuredLifeCover = benefit.GetBenefitAmount();
                {
                    // Life1 Serious Illness Cover
                    benefit = ipml.GetBenefit(ST_ProductBenefitType.CI, life1);
                    // The serious illness cover for life1 maps to ratio and amount the same way as
                    // life cover.
                    input.Life1SeriousIllnessRatio = Convert.ToInt32(benefit.GetBenefitRatio());
                    input.Life1SumAssuredSeriousIllness = benefit.GetBenefitAmount();
                    {
                        // Life1 LLDB
                        benefit = ipml.GetBenefit(ST_ProductBenefitType.LLDB, life1);
                        // Life1LLDB is set only when a benefit is found and marked selected.
                        if (benefit != null && benefit.selected)
                            input.Life1LLDB = 1;
                        {
                            // Life1 CDB
                            benefit = ipml.GetBenefit(ST_ProductBenefitType.CDB, life1);
                            // The selected flag decides only Life1CDB.
                            if (benefit != null && benefit.selected)
                                input.Life1CDB = 1;
                            // The sum assured is copied whatever the selected flag says, so an
                            // unselected CDB still passes on its amount.
                            input.Life1SumAssuredCDB = benefit.GetBenefitAmount();
                            {
                                // Life1 WOP
                                benefit = ipml.GetBenefit(ST_ProductBenefitType.WOP);
                                if (benefit != null && benefit.selected)
                                    input.Life1WOP = 1;
                                {
                                    // Life2 Life Cover
                                    benefit = ipml.GetBenefit(ST_ProductBenefitType.DD, life2);
                                    // The lookup above uses life2, which is null for a single-life
                                    // quote. These Life2 fields are written whatever IsDualLife
                                    // says.
                                    input.Life2LifeCoverRatio = Convert.ToInt32(benefit.GetBenefitRatio());
                                    input.Life2SumAssuredLifeCover = benefit.GetBenefitAmount();
                                    {
                                        // Life2 Serious Illness Cover
                                        benefit = ipml.GetBenefit(ST_ProductBenefitType.CI, life2);
                                        // Life2 serious illness cover maps the same way as Life1.
                                        input.Life2SeriousIllnessRatio = Convert.ToInt32(benefit.GetBenefitRatio());
                                        input.Life2SumAssuredSeriousIllness = benefit.GetBenefitAmount();
                                        {
                                            // Life2 LLDB
                                            benefit = ipml.GetBenefit(ST_ProductBenefitType.LLDB, life2);
                                            // Life2LLDB follows the same selected rule as
                                            // Life1LLDB.
                                            if (benefit != null && benefit.selected)
                                                input.Life2LLDB = 1;
                                            {
                                                // Life2 CDB
                                                benefit = ipml.GetBenefit(ST_ProductBenefitType.CDB, life2);
                                                if (benefit != null && benefit.selected)
                                                    input.Life2CDB = 1;
                                                // As with Life1, the amount is copied whether or not
                                                // the CDB is selected.
                                                input.Life2SumAssuredCDB = benefit.GetBenefitAmount();

                                                // This innermost return is the only exit from the
                                                // method on the success path.
                                                return input;
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }

        #endregion

        #region Map from SKV_Quote to IpML

        /// <summary>
        /// Results are written only when the quote has output. Validation results are written in
        /// every case.
        /// </summary>
        public static void WriteQuoteToIpML(SKV_Quote quote, Domain.IpML ipml)
        {
            // The premium is stored as a CALCULATIONBASIS premium, using the input's frequency
            // code mapped back to an IpML frequency. An unknown code throws before any benefit is
            // added.
            if (quote.Output != null)
            {
                //Premium
                ipml.AddPremium(ST_ProductPremiumType.CALCULATIONBASIS, GetIpmlPremiumFrequency(quote.Input.PremiumFrequency), quote.Output.CalculatedPremium);

                //Dynamic Benefits
                ipml.AddBenefit(ST_ProductBenefitType.CALCULATED_DD, quote.Input.LifeAssured1.ClientReference, ST_LifeAssuredType.LIFE1, quote.Output.Life1SumAssuredLifeCover);
                // The amounts come from the output, while the selected flags below come from the
                // input codes. GetIpmlBenefitFlag accepts only 0 or 1.
                ipml.AddBenefit(ST_ProductBenefitType.CALCULATED_CI, quote.Input.LifeAssured1.ClientReference, ST_LifeAssuredType.LIFE1, quote.Output.Life1SumAssuredSeriousIllness);
                ipml.AddBenefit(ST_ProductBenefitType.CALCULATED_CDB, quote.Input.LifeAssured1.ClientReference, ST_LifeAssuredType.LIFE1, quote.Output.Life1SumAssuredCDB, selected: GetIpmlBenefitFlag(quote.Input.Life1CDB), outputSelected: true);
                // LLDB is added with outputSelected set, just as CDB is.
                ipml.AddBenefit(ST_ProductBenefitType.CALCULATED_LLDB, quote.Input.LifeAssured1.ClientReference, ST_LifeAssuredType.LIFE1, quote.Output.Life1SumAssuredLLDB, selected: GetIpmlBenefitFlag(quote.Input.Life1LLDB), outputSelected: true);

                // Life2 calculated benefits are added only for a dual-life quote. A single-life
                // document therefore gets four LIFE1 calculated benefits plus WOP.
                if (quote.Input.IsDualLife)
                {
                    ipml.AddBenefit(ST_ProductBenefitType.CALCULATED_DD, quote.Input.LifeAssured2.ClientReference, ST_LifeAssuredType.LIFE2, quote.Output.Life2SumAssuredLifeCover);
                    ipml.AddBenefit(ST_ProductBenefitType.CALCULATED_CI, quote.Input.LifeAssured2.ClientReference, ST_LifeAssuredType.LIFE2, quote.Output.Life2SumAssuredSeriousIllness);
                    ipml.AddBenefit(ST_ProductBenefitType.CALCULATED_CDB, quote.Input.LifeAssured2.ClientReference, ST_LifeAssuredType.LIFE2, quote.Output.Life2SumAssuredCDB, selected: GetIpmlBenefitFlag(quote.Input.Life2CDB), outputSelected: true);
                    ipml.AddBenefit(ST_ProductBenefitType.CALCULATED_LLDB, quote.Input.LifeAssured2.ClientReference, ST_LifeAssuredType.LIFE2, quote.Output.Life2SumAssuredLLDB, selected: GetIpmlBenefitFlag(quote.Input.Life2LLDB), outputSelected: true);
                }

                // WOP is added last, always under life1's reference, with an amount of 0. Its
                // selection comes from Life1WOP.
                ipml.AddBenefit(ST_ProductBenefitType.CALCULATED_WOP, quote.Input.LifeAssured1.ClientReference, ST_LifeAssuredType.LIFE1, 0, selected: GetIpmlBenefitFlag(quote.Input.Life1WOP), outputSelected: true);

                // Policy Duration
                if(quote.Output.MinPremiumWholeOfLifeCheck || quote.Output.WOLBothCheck)
                {
                    // If either output check is true, the duration is replaced with a lifelong
                    // one. Otherwise, if the input has no whole-of-life cover, a term duration is
                    // built. When both checks are false and HasWholeOfLifeCover is true, the
                    // existing duration is left untouched.
                    var wholeOfLife = new Duration {lifeLongSpecified = true, lifeLong = true};

                    ipml.product.policyDuration = wholeOfLife;
                }
                else if (!quote.Input.HasWholeOfLifeCover)
                {
                    // lifeLongSpecified is set to true in both branches, alongside the lifeLong
                    // value.
                    var yearTerm = new Duration { lifeLongSpecified = true, lifeLong = false, term = new Term() };
                    // The term comes from the engine's output, not from the input, so a calculated
                    // PlanTermInYears of 12 gives term.years 12.
                    yearTerm.term.years = quote.Output.PlanTermInYears;
                    ipml.product.policyDuration = yearTerm;
                }

                // Policy End Date
                if (!quote.Input.HasWholeOfLifeCover)
                {
                    // This block checks only HasWholeOfLifeCover and not the output checks above.
                    // A duration switched to lifelong there can therefore still get an end date
                    // here.
                    var policyStartDate = quote.Input.PolicyStartDate.Value;
                    // The end date is the start date plus the whole number of calculated plan term years.
                    // For example, a 1 March start with a term of 10 ends on 1 March ten years
                    // later. By DateTime.AddYears, a 29 February start lands on 28 February in a
                    // non-leap end year. Value throws if the input carries no start date.
                    ipml.product.policyEndDate = policyStartDate.AddYears(quote.Output.PlanTermInYears);
                    // The end date is marked as present only in this branch. In the whole-of-life
                    // case the flag keeps its prior value.
                    ipml.product.policyEndDateSpecified = true;
                }
            }

            // This runs even when Output is null, so a quote that failed to calculate can still
            // report its validation results.
            ValidationResultMapper.WriteValidationResults(quote, ipml);
        }
        #endregion

        #region Map From SKV_Quote to IpML

        /// <summary>
        /// The holders are set from the input, and ipml.product is replaced by a new Product, so
        /// anything earlier on the product is dropped.
        /// </summary>
        public static void WriteInputToIpML(SKV_Quote quote, Domain.IpML ipml)
        {
            // Holders
            ipml.SetApplicant(quote.Input.PolicyOwner);
            // LIFE2 is set only for a dual-life quote, so a single-life input never adds a second
            // life assured.
            ipml.SetLifeAssured(quote.Input.LifeAssured1, ST_LifeAssuredType.LIFE1);
            if (quote.Input.IsDualLife)
            {
                ipml.SetLifeAssured(quote.Input.LifeAssured2, ST_LifeAssuredType.LIFE2);
            }

            // Product
            var product = new Product();
            // The product is attached to ipml before it is filled. The later AddPremium,
            // AddBenefit and AddQuotationData calls go through ipml rather than through this local
            // variable.
            ipml.product = product;
            product.name = ST_ProductName.ANP_SKV.EnumName();
            product.version = "1.20";
            // The start date is copied only when the input has one. Otherwise the product keeps
            // its default.
            if (quote.Input.PolicyStartDate != null)
            {
                product.policyStartDate = quote.Input.PolicyStartDate.Value;
            }

            // Policy Duration
            product.policyDuration = new Duration();
            // lifeLong is true only when WholeOfLife is exactly 1.
            product.policyDuration.lifeLong = quote.Input.WholeOfLife == 1;
            product.policyDuration.lifeLongSpecified = true;
            // This mirrors GetQuoteInput, where PolicyTerm is 0 in these same cases. For example,
            // WholeOfLife 0, basis 1 and PolicyTerm 20 give term.years 20, while basis 2 gives no
            // term at all.
            if (quote.Input.WholeOfLife != 1 && quote.Input.CalculationBasis != 2)
            {
                product.policyDuration.term = new Term();
                product.policyDuration.term.years = quote.Input.PolicyTerm;
            }

            // Calculation Basis
            product.calculationBasis = new CalculationBasis();
            // The basis code is mapped to an enum and then to its name. A code that is not one of
            // the three known values throws.
            product.calculationBasis.type = GetIpmlCalculationBasis(quote.Input.CalculationBasis).EnumName();

            // Premiums
            if (quote.Input.CalculationBasis == (int)SKVCalculationBasisOptions.RegularPremiumAmounts)
            {
                // Under the regular premium basis the plan premium is added without an amount. The
                // other bases pass CalculationBasisAmount, which GetQuoteInput reads back from the
                // plan premium's amount.
                ipml.AddPremium(ST_ProductPremiumType.PLANPREMIUM, GetIpmlPremiumFrequency(quote.Input.PremiumFrequency));
            }
            else
            {
                ipml.AddPremium(ST_ProductPremiumType.PLANPREMIUM, GetIpmlPremiumFrequency(quote.Input.PremiumFrequency), quote.Input.CalculationBasisAmount);
            }

            // Dynamic Benefits
            // Life1 benefits
            ipml.AddBenefit(ST_ProductBenefitType.DD, quote.Input.LifeAssured1.ClientReference, ST_LifeAssuredType.LIFE1, quote.Input.Life1SumAssuredLifeCover, ratio: quote.Input.Life1LifeCoverRatio.NullForZero());
            // Life cover and serious illness amounts are passed as they are, while their ratios go
            // through NullForZero before being stored.
            ipml.AddBenefit(ST_ProductBenefitType.CI, quote.Input.LifeAssured1.ClientReference, ST_LifeAssuredType.LIFE1, quote.Input.Life1SumAssuredSeriousIllness, ratio: quote.Input.Life1SeriousIllnessRatio.NullForZero());
            // CDB selection is taken from HasLife1CDB rather than from the Life1CDB code.
            ipml.AddBenefit(ST_ProductBenefitType.CDB, quote.Input.LifeAssured1.ClientReference, ST_LifeAssuredType.LIFE1, quote.Input.Life1SumAssuredCDB.NullForZero(), selected: quote.Input.HasLife1CDB, outputSelected: true);
            // LLDB is added with no amount, and its selection comes from HasLLDBLife1.
            ipml.AddBenefit(ST_ProductBenefitType.LLDB, quote.Input.LifeAssured1.ClientReference, ST_LifeAssuredType.LIFE1, selected: quote.Input.HasLLDBLife1, outputSelected: true);
            // WOP selection goes through GetIpmlBenefitFlag, so a Life1WOP value other than 0 or 1
            // throws.
            ipml.AddBenefit(ST_ProductBenefitType.WOP, quote.Input.LifeAssured1.ClientReference, ST_LifeAssuredType.LIFE1, selected: GetIpmlBenefitFlag(quote.Input.Life1WOP), outputSelected: true);

            // Quotation Data
            ipml.AddQuotationData(ST_QuotationDataId.SKV_INDEXATION_RATE, GetIpmlIndexationRate(quote.Input.IndexationRateCode));
            // The value types written here match the casts in GetQuoteInput: a string name for the
            // cover option, a short for occupation class and indexation, and a double for the
            // total ratio. This lets the document be read back.
            ipml.AddQuotationData(ST_QuotationDataId.SKV_LIFE_1_COVER_OPTION, GetIpmlCoverOption(quote.Input.Life1CoverOption).EnumName());
            // Convert.ToInt16 throws an OverflowException if the occupation class falls outside
            // the short range.
            ipml.AddQuotationData(ST_QuotationDataId.SKV_LIFE_1_OCCUPATION_CLASS, Convert.ToInt16(quote.Input.LifeAssured1.OccupationDetails.OccupationClass));
            // The integer ratio is widened to a double, so a ratio of 80 is stored as 80.0.
            ipml.AddQuotationData(ST_QuotationDataId.SKV_LIFE_1_TOTAL_BENEFIT_RATIO, Convert.ToDouble(quote.Input.Life1TotalBenefitsRatio));

            // For a single-life input no Life2 benefits or Life2 quotation data are added, so the
            // document carries only Life1 entries.
            if (quote.Input.IsDualLife)
            {
                // Life2 Benefits
                ipml.AddBenefit(ST_ProductBenefitType.DD, quote.Input.LifeAssured2.ClientReference, ST_LifeAssuredType.LIFE2, quote.Input.Life2SumAssuredLifeCover, ratio: quote.Input.Life2LifeCoverRatio.NullForZero());
                ipml.AddBenefit(ST_ProductBenefitType.CI, quote.Input.LifeAssured2.ClientReference, ST_LifeAssuredType.LIFE2, quote.Input.Life2SumAssuredSeriousIllness, ratio: quote.Input.Life2SeriousIllnessRatio.NullForZero());
                // Life2 CDB and LLDB selection come from the Has flags, just as for Life1. No
                // Life2 WOP is added.
                ipml.AddBenefit(ST_ProductBenefitType.CDB, quote.Input.LifeAssured2.ClientReference, ST_LifeAssuredType.LIFE2, quote.Input.Life2SumAssuredCDB.NullForZero(), selected: quote.Input.HasLife2CDB, outputSelected: true);
                ipml.AddBenefit(ST_ProductBenefitType.LLDB, quote.Input.LifeAssured2.ClientReference, ST_LifeAssuredType.LIFE2, selected: quote.Input.HasLLDBLife2, outputSelected: true);

                // Quotation Data
                ipml.AddQuotationData(ST_QuotationDataId.SKV_LIFE_2_COVER_OPTION, GetIpmlCoverOption(quote.Input.Life2CoverOption).EnumName());
                // The same short conversion and overflow rule as Life1 applies here.
                ipml.AddQuotationData(ST_QuotationDataId.SKV_LIFE_2_OCCUPATION_CLASS, Convert.ToInt16(quote.Input.LifeAssured2.OccupationDetails.OccupationClass));
                ipml.AddQuotationData(ST_QuotationDataId.SKV_LIFE_2_TOTAL_BENEFIT_RATIO, Convert.ToDouble(quote.Input.Life2TotalBenefitsRatio));
            }

            // Commission
            product.commissionID = CommonMapper.GetIpmlBrokerCommission(quote.Input.BrokerCommissionCode);
        }

        #endregion
        #region Common SKV Mappings

        /// <summary>
        /// The -1 start value is never returned, because every branch either assigns a known code
        /// or throws. Names are compared through GeneralExtension.NameIs.
        /// </summary>
        private static int GetSkvCalculationBasis(string calculationBasisName)
        {
            int calculationBasisCode = -1;
            if (GeneralExtension.NameIs(ST_ProductCalculationBasisType.MONTHLYPREMIUMS, calculationBasisName))
            {
                calculationBasisCode = (int)SKVCalculationBasisOptions.RegularPremiumAmounts;
            }
            else if (GeneralExtension.NameIs(ST_ProductCalculationBasisType.BENEFITCVG, calculationBasisName))
            {
                calculationBasisCode = (int)SKVCalculationBasisOptions.BenefitsAmounts;
            }
            else if (GeneralExtension.NameIs(ST_ProductCalculationBasisType.INVESTMENTAMT, calculationBasisName))
            {
                calculationBasisCode = (int)SKVCalculationBasisOptions.InvestmentAmount;
            }
            else
            {
                throw new Exception("Invalid SKV Calculation Basis: " + calculationBasisName);
            }

            return calculationBasisCode;
        }

        /// <summary>
        /// The four IpML cover names map one to one onto SKV cover codes, and any other name
        /// throws.
        /// </summary>
        private static int GetSkvCoverOption(string coverOptionName)
        {
            int coverOptionCode = -1;
            if (GeneralExtension.NameIs(ST_QuotationDataCoverType.BE, coverOptionName))
            {
                coverOptionCode = (int)SKVCoverOptions.Both;
            }
            else if (GeneralExtension.NameIs(ST_QuotationDataCoverType.LO, coverOptionName))
            {
                coverOptionCode = (int)SKVCoverOptions.LifeCover;
            }
            else if (GeneralExtension.NameIs(ST_QuotationDataCoverType.SIO, coverOptionName))
            {
                coverOptionCode = (int)SKVCoverOptions.SeriousIllnessCover;
            }
            else if (GeneralExtension.NameIs(ST_QuotationDataCoverType.NO, coverOptionName))
            {
                coverOptionCode = (int)SKVCoverOptions.None;
            }
            else
            {
                throw new Exception("Invalid SKV Cover Option: " + coverOptionName);
            }

            return coverOptionCode;
        }

        /// <summary>
        /// Only the four frequencies monthly, quarterly, half-yearly and annually are accepted. Any
        /// other name throws, so an unrecognised frequency never reaches the engine.
        /// </summary>
        private static int GetSkvPremiumFrequency(string premiumFrequencyName)
        {
            int premiumFrequencyCode = -1;
            if (GeneralExtension.NameIs(ST_Frequency.MONTHLY, premiumFrequencyName))
            {
                premiumFrequencyCode = (int)SKVPremiumFrequencyOptions.Monthly;
            }
            else if (GeneralExtension.NameIs(ST_Frequency.QUARTERLY, premiumFrequencyName))
            {
                premiumFrequencyCode = (int)SKVPremiumFrequencyOptions.Quarterly;
            }
            else if (GeneralExtension.NameIs(ST_Frequency.HALFYEARLY, premiumFrequencyName))
            {
                premiumFrequencyCode = (int)SKVPremiumFrequencyOptions.Half_Yearly;
            }
            else if (GeneralExtension.NameIs(ST_Frequency.ANNUALLY, premiumFrequencyName))
            {
                premiumFrequencyCode = (int)SKVPremiumFrequencyOptions.Yearly;
            }
            else
            {
                throw new Exception("Invalid SKV Premium Frequency: " + premiumFrequencyName);
            }

            return premiumFrequencyCode;
        }

        /// <summary>
        /// Only the rates 0 and 3 are accepted, so a rate of 2 throws here.
        /// </summary>
        private static int GetSkvIndexationRateCode(short indexationRate)
        {
            var indexationRateCode = -1;
            if (indexationRate == 0)
            {
                indexationRateCode = (int)SKVIndexationRateOptions.Zero;
            }
            else if (indexationRate == 3)
            {
                indexationRateCode = (int)SKVIndexationRateOptions.Three;
            }
            else
            {
                throw new Exception("Invalid SKV Indexation Rate: " + indexationRate);
            }

            return indexationRateCode;
        }

        /// <summary>
        /// NoCommission is the only accepted value. Every other commission ID throws, so the
        /// default start value is never returned.
        /// </summary>
        private static CommissionOptions GetSkvBrokerCommissionCode(CommissionIDType surrenderCommission)
        {
            var commission = default(CommissionOptions);
            if (surrenderCommission == CommissionIDType.NoCommission)
            {
                commission = CommissionOptions.NoCommission;
            }
            else
            {
                throw new Exception("Invalid SKV Commission Surrender: " + surrenderCommission);
            }

            return commission;
        }

        #endregion

        #region Common IpML Mappings

        /// <summary>
        /// Casting an int to an enum never fails, even for undefined numbers, so it is the final
        /// else branch that rejects unknown codes. The MONTHLY start value is always either
        /// overwritten or abandoned by the throw.
        /// </summary>
        private static ST_Frequency GetIpmlPremiumFrequency(int premiumFrequencyCode)
        {
            var frequency = ST_Frequency.MONTHLY;
            var premiumFrequencyOption = (SKVPremiumFrequencyOptions) premiumFrequencyCode;
            if (premiumFrequencyOption == SKVPremiumFrequencyOptions.Monthly)
            {
                frequency = ST_Frequency.MONTHLY;
            }
            else if (premiumFrequencyOption == SKVPremiumFrequencyOptions.Quarterly)
            {
                frequency = ST_Frequency.QUARTERLY;
            }
            else if (premiumFrequencyOption == SKVPremiumFrequencyOptions.Half_Yearly)
            {
                frequency = ST_Frequency.HALFYEARLY;
            }
            else if (premiumFrequencyOption == SKVPremiumFrequencyOptions.Yearly)
            {
                frequency = ST_Frequency.ANNUALLY;
            }
            else
            {
                throw new Exception("Invalid SKV Premium Frequency Code: " + premiumFrequencyCode);
            }

            return frequency;

        }

        /// <summary>
        /// Only 1 and 0 are valid, giving true and false. For example, a flag code of 2 throws
        /// instead of being read as true.
        /// </summary>
        private static bool GetIpmlBenefitFlag(int benefitCode)
        {
            var benefitFlag = false;
            if (benefitCode == 1)
            {
                benefitFlag = true;
            }
            else if (benefitCode == 0)
            {
                benefitFlag = false;
            }
            else
            {
                throw new Exception("Invalid SKV Benefit Code: " + benefitCode);
            }

            return benefitFlag;
        }

        /// <summary>
        /// This is the inverse of GetSkvCalculationBasis, so a code produced there maps back to the
        /// same basis name.
        /// </summary>
        private static ST_ProductCalculationBasisType GetIpmlCalculationBasis(int calculationBasisCode)
        {
            var calculationBasisType = ST_ProductCalculationBasisType.MONTHLYPREMIUMS;
            var calculationBasisOption = (SKVCalculationBasisOptions)calculationBasisCode;
            if (calculationBasisOption == SKVCalculationBasisOptions.RegularPremiumAmounts)
            {
                calculationBasisType = ST_ProductCalculationBasisType.MONTHLYPREMIUMS;
            }
            else if (calculationBasisOption == SKVCalculationBasisOptions.BenefitsAmounts)
            {
                calculationBasisType = ST_ProductCalculationBasisType.BENEFITCVG;
            }
            else if (calculationBasisOption == SKVCalculationBasisOptions.InvestmentAmount)
            {
                calculationBasisType = ST_ProductCalculationBasisType.INVESTMENTAMT;
            }
            else
            {
                throw new Exception("Invalid SKV Calculation Basis Code: " + calculationBasisCode);
            }

            return calculationBasisType;
        }

        /// <summary>
        /// This is the inverse of GetSkvIndexationRateCode. It returns the rate as a short, the
        /// same type GetQuoteInput unboxes.
        /// </summary>
        private static Int16 GetIpmlIndexationRate(int indexationRateCode)
        {
            Int16 indexationRate = -1;
            var indexationRateOption = (SKVIndexationRateOptions)indexationRateCode;
            if (indexationRateOption == SKVIndexationRateOptions.Zero)
            {
                indexationRate = 0;
            }
            else if (indexationRateOption == SKVIndexationRateOptions.Three)
            {
                indexationRate = 3;
            }
            else
            {
                throw new Exception("Invalid SKV Indexation Rate Code: " + indexationRateCode);
            }

            return indexationRate;
        }

        /// <summary>
        /// This is the inverse of GetSkvCoverOption. The BE start value is overwritten or the
        /// method throws, so an unknown code never silently becomes BE.
        /// </summary>
        private static ST_QuotationDataCoverType GetIpmlCoverOption(int coverOptionCode)
        {
            var coverOption = ST_QuotationDataCoverType.BE;
            var coverOptionEnum = (SKVCoverOptions) coverOptionCode;
            if (coverOptionEnum == SKVCoverOptions.Both)
            {
                coverOption = ST_QuotationDataCoverType.BE;
            }
            else if (coverOptionEnum == SKVCoverOptions.LifeCover)
            {
                coverOption = ST_QuotationDataCoverType.LO;
            }
            else if (coverOptionEnum == SKVCoverOptions.SeriousIllnessCover)
            {
                coverOption = ST_QuotationDataCoverType.SIO;
            }
            else if (coverOptionEnum == SKVCoverOptions.None)
            {
                coverOption = ST_QuotationDataCoverType.NO;
            }
            else
            {
                throw new Exception("Invalid SKV Cover Option Code: " + coverOptionCode);
            }

            return coverOption;
        }

        #endregion
    }
}
