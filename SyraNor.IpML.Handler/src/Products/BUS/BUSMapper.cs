/*
 * Converts between an IpML document and the BUS quote engine's input and quote objects.
 * GetQuoteInput reads the first life, the policy owner, the Maximum benefit, the Basic premium,
 * keyed quotation data and the commission id into a new BUS_Input. WriteQuoteToIpML adds the
 * quoted premium, benefit and policy end date, then the validation results. WriteInputToIpML
 * rebuilds the product section from a quote's input. Private helpers translate each coded value
 * between IpML names or numbers and BUS enums, and throw a plain Exception naming any value
 * outside the supported set; the class keeps no state between calls.
 */
namespace SyraNor.IpML.Handler.Products.BUS
{
    using System;
    using SyraNor.IpML.Constants;
    using SyraNor.IpML.Domain;
    using SyraNor.IpML.Handler.Contact;
    using SyraNor.IpML.Handler.Extension;
    using SyraNor.IpML.Handler.Utility;
    using SyraNor.IpML.Handler.Validation;
    using SyraNor.Quotes.QuariNia.Contacts;
    using SyraNor.Quotes.QuariNia.Enums;
    using SyraNor.Quotes.QuariNia.Products.BUS;
    using CalculationBasis = SyraNor.Quotes.QuariNia.Products.BUS.CalculationBasis;
    using Contact_Enums = SyraNor.Quotes.QuariNia.Contacts.Contact_Enums;

    /// <summary>
    /// Stateless mapper: every member is static and works only on its arguments, so calls can run
    /// in any order on separate documents.
    /// </summary>
    internal static class BUSMapper
    {
        /// <summary>
        /// Builds a fresh BUS_Input from the document. The calculation basis is set before the
        /// premium is read because the amount depends on it: it is first taken from the Basic
        /// premium, then replaced by the Maximum benefit's amount when the basis is MonthlyBenefit.
        /// Quotation data entries are matched by id and, when an id repeats, the last entry wins.
        /// Any code the helpers do not recognise ends the mapping with an exception rather than a
        /// partial input.
        /// </summary>
        public static BUS_Input GetQuoteInput(Domain.IpML ipml)
        {
            BUS_Input input = new BUS_Input();

            // Only the first life in the document is mapped; it becomes the life assured, and the
            // policy owner is filled separately from the same document.
            Person person = IpMLUtils.GetFirstLife(ipml);
            ClientMapper.PersonToClient(person, input.LifeAssured);
            ClientMapper.PopulatePolicyOwner(ipml, input.PolicyOwner);
            input.PolicyStartDate = ipml.product.policyStartDate;

            // The Maximum benefit is looked up for both calculation bases; it supplies the claim
            // end age always and the amount only for MonthlyBenefit.
            Benefit benefitDefinition = IpMLUtils.GetBenefit(ipml, ST_ProductBenefitType.Maximum);
            int? coverageEndAge = IpMLUtils.GetBenefitRequestedBenefitEndAge(benefitDefinition);
            // The retirement age from the policy duration goes to the occupation details, while
            // the claim end age comes from the benefit's requested end age.
            input.LifeAssured.OccupationDetails.MaxRetirementAge = ipml.product.policyDuration.retirementAge;

            // Throws when the basis type is neither the MaximumBenefit nor the MonthlyBenefit
            // name.
            input.CalculationBasis = GetBusCalculationBasis(ipml.product.calculationBasis.type);

            Premium calculationBasisPremium = IpMLUtils.GetPremium(ipml, ST_ProductPremiumType.Basic);

            // Without a Basic premium, CalculationBasisAmount and PremiumFrequency keep whatever
            // BUS_Input sets by default.
            if (calculationBasisPremium != null)
            {
                input.CalculationBasisAmount = IpMLUtils.GetPremiumAmount(calculationBasisPremium);
                input.PremiumFrequency = GetBusPremiumFrequency(calculationBasisPremium.frequency);
            }

            // Nullable .Value throws InvalidOperationException when the benefit carries no
            // requested end age.
            input.ClaimEndAge = coverageEndAge.Value;

            // For MonthlyBenefit the benefit amount overwrites the premium amount set above; the
            // premium frequency, if any, is kept.
            if (input.CalculationBasis == CalculationBasis.MonthlyBenefit)
            {
                input.CalculationBasisAmount = IpMLUtils.GetBenefitAmount(benefitDefinition);
            }

            //// Quotation Data

            foreach (KeyValue item in ipml.product.quotationData)
            {
                // Each entry is tested against every known id, so an entry whose id matches none
                // of them is skipped without error.
                if (ST_QuotationDataId.DeferredPeriod.NameIs(item.id))
                {
                    // Only 0, 3 and 6 are accepted; any other number throws.
                    input.DeferredPeriod = GetBusDeferredPeriod((short)item.value);
                }

                if (ST_QuotationDataId.OccupationClass.NameIs(item.id))
                {
                    // The value is copied unchecked; no range check is applied here.
                    input.LifeAssured.OccupationDetails.OccupationClass = (short)item.value;
                }

                if (ST_QuotationDataId.PreClaimIndexation.NameIs(item.id))
                {
                    // The value goes through ToString and double.Parse, so a stored 3 or "3.0"
                    // both compare equal to 3.0 and give ThreePercent.
                    input.PreClaimIndexation = GetBusPreClaimIndexation(item.value.ToString());
                }

                if (ST_QuotationDataId.PostClaimEscalation.NameIs(item.id))
                {
                    input.PostClaimEscalation = GetBusPostClaimEscalation((short)item.value);
                }

                if (ST_QuotationDataId.Education.NameIs(item.id))
                {
                    input.LifeAssured.OccupationDetails.Education = GetBusEducationLevel((string)item.value);
                }

                if (ST_QuotationDataId.DeskWorkAllocation.NameIs(item.id))
                {
                    input.LifeAssured.OccupationDetails.DeskWorkAllocation = GetBusDeskWorkAllocation((string)item.value);
                }
            }

            //// Commission

            input.BrokerCommissionCode = GetBusBrokerCommissionCode(ipml.product.commissionID);

            // The commission id has been mapped above, and it throws for any id other than the two
            // handled by GetBusBrokerCommissionCode.
            return input;
        }

        /// <summary>
        /// Writes the engine's results into the document. Premium, benefit and end date are added
        /// only when the quote has output, but validation results are written in every case, so a
        /// failed quote still reports why. The premium frequency and ages come from the quote's
        /// input, not its output.
        /// </summary>
        public static void WriteQuoteToIpML(BUS_Quote quote, Domain.IpML ipml)
        {
            // Quote output

            if (quote.Output != null)
            {
                //// Premium

                IpMLUtils.AddPremium(
                    ipml,
                    ST_ProductPremiumType.Quoted,
                    GetIpmlPremiumFrequency(quote.Input.PremiumFrequency),
                    quote.Output.Premium);

                //// Benefit

                IpMLUtils.AddBenefit(
                    ipml,
                    ST_ProductBenefitType.BusinessOverhead,
                    quote.Input.LifeAssured.ClientReference,
                    ST_LifeAssuredType.Primary,
                    quote.Output.MonthlyBenefit,
                    quote.Output.MonthlyBenefit > 0,
                    true,
                    null,
                    quote.Input.CoverageEndAge,
                    null,
                    null,
                    quote.Input.ClaimEndAge,
                    null);

                //// Policy end date

                ipml.product.policyEndDate = quote.Input.PolicyStartDate.Value.AddYears(quote.Input.Term);
                // Setting the Specified flag marks the end date as present. AddYears keeps the
                // calendar day, except that a 29 February start lands on 28 February in a non-leap
                // target year; for example, a start date plus a Term of 10 gives the same day ten
                // years on. A null PolicyStartDate makes .Value throw.
                ipml.product.policyEndDateSpecified = true;
            }

            // Validation

            ValidationResultMapper.WriteValidationResults(quote, ipml);
        }

        /// <summary>
        /// Writes a quote's input back as an IpML request and does nothing when Input is null. A
        /// new Product replaces any product already on the document. The basis decides where the
        /// amount goes: on the Basic premium for MaximumBenefit, or on the Maximum benefit for
        /// MonthlyBenefit. This matches where GetQuoteInput looks for it.
        /// </summary>
        public static void WriteInputToIpML(BUS_Quote quote, Domain.IpML ipml)
        {
            if (quote.Input != null)
            {
                //// Client

                ClientMapper.SetApplicant(ipml, quote.Input.PolicyOwner);

                // The life assured is always written as the primary life, which matches
                // GetQuoteInput taking the first life.
                ClientMapper.SetLifeAssured(ipml, quote.Input.LifeAssured, ST_LifeAssuredType.Primary);

                //// Product 

                Product product = new Product();
                ipml.product = product;

                product.name = ST_ProductName.BusinessOverheadExpense.EnumName();
                // The version is a fixed string and does not depend on the quote.
                product.version = "1.20";

                // When no start date is set, policyStartDate keeps the value a new Product gives
                // it.
                if (quote.Input.PolicyStartDate != null)
                {
                    product.policyStartDate = quote.Input.PolicyStartDate.Value;
                }

                //// Duration

                product.policyDuration = new Duration();

                if (quote.Input.CoverageEndAge != null)
                {
                    product.policyDuration.retirementAge = quote.Input.CoverageEndAge.Value;
                }

                // retirementAgeSpecified is false when CoverageEndAge is null, so the age field is
                // marked absent rather than holding a default.
                product.policyDuration.retirementAgeSpecified = quote.Input.CoverageEndAge != null;

                //// Benefit

                product.calculationBasis = new Domain.CalculationBasis();
                // GetIpmlCalculationBasis throws for any basis other than the two below, so one of
                // the two branches always runs.
                product.calculationBasis.type = GetIpmlCalculationBasis(quote.Input.CalculationBasis).EnumName();

                if (quote.Input.CalculationBasis == CalculationBasis.MaximumBenefit)
                {
                    // Under MaximumBenefit the input amount is the premium, and the benefit is
                    // added with no amount and both flags false.
                    IpMLUtils.AddPremium(
                       ipml,
                       ST_ProductPremiumType.Basic,
                       GetIpmlPremiumFrequency(quote.Input.PremiumFrequency),
                       quote.Input.CalculationBasisAmount);

                    IpMLUtils.AddBenefit(
                        ipml,
                        ST_ProductBenefitType.Maximum,
                        quote.Input.LifeAssured.ClientReference,
                        ST_LifeAssuredType.Primary,
                        null,
                        false,
                        false,
                        null,
                        quote.Input.CoverageEndAge,
                        null,
                        null,
                        quote.Input.ClaimEndAge,
                        null);
                }
                else
                   if (quote.Input.CalculationBasis == CalculationBasis.MonthlyBenefit)
                   {
                       // Under MonthlyBenefit the premium keeps only its frequency and no amount,
                       // while the benefit carries the amount. Its first flag is true only when
                       // the amount is above zero; for example, 0 gives false.
                       IpMLUtils.AddPremium(
                        ipml,
                        ST_ProductPremiumType.Basic,
                        GetIpmlPremiumFrequency(quote.Input.PremiumFrequency),
                        null);

                       IpMLUtils.AddBenefit(
                           ipml,
                           ST_ProductBenefitType.Maximum,
                           quote.Input.LifeAssured.ClientReference,
                           ST_LifeAssuredType.Primary,
                           quote.Input.CalculationBasisAmount,
                           quote.Input.CalculationBasisAmount > 0,
                           true,
                           null,
                           quote.Input.CoverageEndAge,
                           null,
                           null,
                           quote.Input.ClaimEndAge,
                           null);
                   }

                // Each quotation entry uses the same id that GetQuoteInput matches on, with codes
                // from the inverse helpers; for example, ThreeMonths is written as 3.
                IpMLUtils.AddQuotationData(ipml, ST_QuotationDataId.DeferredPeriod, GetIpmlDeferredPeriod(quote.Input.DeferredPeriod));
                // Convert.ToInt16 throws OverflowException when the occupation class is outside
                // the short range.
                IpMLUtils.AddQuotationData(ipml, ST_QuotationDataId.OccupationClass, Convert.ToInt16(quote.Input.LifeAssured.OccupationDetails.OccupationClass));
                IpMLUtils.AddQuotationData(ipml, ST_QuotationDataId.PreClaimIndexation, GetIpmlPreClaimIndexation(quote.Input.PreClaimIndexation));
                IpMLUtils.AddQuotationData(ipml, ST_QuotationDataId.PostClaimEscalation, GetIpmlPostClaimEscalation(quote.Input.PostClaimEscalation));
                // Education and desk work allocation are written as enum names, which
                // GetQuoteInput reads back through NameIs.
                IpMLUtils.AddQuotationData(ipml, ST_QuotationDataId.Education, GetIpmlEducationLevel(quote.Input.LifeAssured.OccupationDetails.Education).EnumName());
                IpMLUtils.AddQuotationData(ipml, ST_QuotationDataId.DeskWorkAllocation, GetIpmlDeskWorkAllocation(quote.Input.LifeAssured.OccupationDetails.DeskWorkAllocation).EnumName());

                // Commission

                ipml.product.commissionID = CommonMapper.GetIpmlBrokerCommission(quote.Input.BrokerCommissionCode);
            }
        }

        /// <summary>
        /// The initial value is never returned unchanged: each path either assigns a result or
        /// throws.
        /// </summary>
        private static CalculationBasis GetBusCalculationBasis(string calculationBasisName)
        {
            CalculationBasis result = CalculationBasis.MonthlyBenefit;

            if (ST_ProductCalculationBasisType.MaximumBenefit.NameIs(calculationBasisName))
            {
                result = CalculationBasis.MaximumBenefit;
            }
            else
                if (ST_ProductCalculationBasisType.MonthlyBenefit.NameIs(calculationBasisName))
                {
                    result = CalculationBasis.MonthlyBenefit;
                }
                else
                {
                    throw new Exception("Invalid BUS Calculation Basis: " + calculationBasisName);
                }

            return result;
        }

        /// <summary>
        /// The IpML SemiAnnual name maps to the BUS Semiannual member. Any name outside the four
        /// handled frequencies throws.
        /// </summary>
        private static Frequency GetBusPremiumFrequency(string premiumFrequencyName)
        {
            Frequency result = Frequency.Monthly;

            if (ST_Frequency.Monthly.NameIs(premiumFrequencyName))
            {
                result = Frequency.Monthly;
            }
            else
                if (ST_Frequency.Quarterly.NameIs(premiumFrequencyName))
                {
                    result = Frequency.Quarterly;
                }
                else
                    if (ST_Frequency.SemiAnnual.NameIs(premiumFrequencyName))
                    {
                        result = Frequency.Semiannual;
                    }
                    else
                        if (ST_Frequency.Annual.NameIs(premiumFrequencyName))
                        {
                            result = Frequency.Annual;
                        }
                        else
                        {
                            throw new Exception("Invalid BUS Premium Frequency: " + premiumFrequencyName);
                        }
            return result;
        }

        /// <summary>
        /// Only two commission ids are accepted: BONOnly maps to Option2 and CLNOBON to Option10.
        /// Any other id throws with its ToString text.
        /// </summary>
        private static CommissionOptions GetBusBrokerCommissionCode(CommissionIDType surrenderCommission)
        {
            CommissionOptions result = CommissionOptions.Option2;
            if (surrenderCommission == CommissionIDType.BONOnly)
            {
                result = CommissionOptions.Option2;
            }
            else
                if (surrenderCommission == CommissionIDType.CLNOBON)
                {
                    result = CommissionOptions.Option10;
                }
                else
                {
                    throw new Exception("Invalid BUS Commission Surrender: " + surrenderCommission.ToString());
                }
            return result;
        }

        /// <summary>
        /// Parsing uses double.Parse, so text that is not a number throws FormatException before
        /// any comparison. A parsed value must equal 0.0 or 3.0 exactly; for example, "2.5" reaches
        /// the final branch and throws.
        /// </summary>
        private static PreClaimIndexation GetBusPreClaimIndexation(string indexationValue)
        {
            PreClaimIndexation preClaimIndexation = PreClaimIndexation.Level;

            double doubleValue = double.Parse(indexationValue);

            if (doubleValue == 0.0)
            {
                preClaimIndexation = PreClaimIndexation.Level;
            }
            else
                if (doubleValue == 3.0)
                {
                    preClaimIndexation = PreClaimIndexation.ThreePercent;
                }
                else
                {
                    throw new Exception("Invalid BUS Pre-claim Indexation: " + indexationValue.ToString());
                }

            return preClaimIndexation;
        }

        /// <summary>
        /// Only 0 (Level) and 3 (ThreePercent) are accepted; for example, 2 throws.
        /// </summary>
        private static PostClaimEscalation GetBusPostClaimEscalation(short escalationValue)
        {
            PostClaimEscalation result = PostClaimEscalation.Level;

            if (escalationValue == 0)
            {
                result = PostClaimEscalation.Level;
            }
            else
                if (escalationValue == 3)
                {
                    result = PostClaimEscalation.ThreePercent;
                }
                else
                {
                    throw new Exception("Invalid BUS Post-claim Escalation: " + escalationValue.ToString());
                }

            return result;
        }

        /// <summary>
        /// Numbers are months: 0 gives ZeroDays, 3 ThreeMonths and 6 SixMonths. Any other number,
        /// such as 1, throws.
        /// </summary>
        private static DeferredPeriod GetBusDeferredPeriod(short deferredPeriod)
        {
            DeferredPeriod result = DeferredPeriod.ZeroDays;

            if (deferredPeriod == 0)
            {
                result = DeferredPeriod.ZeroDays;
            }
            else
                if (deferredPeriod == 3)
                {
                    result = DeferredPeriod.ThreeMonths;
                }
                else
                    if (deferredPeriod == 6)
                    {
                        result = DeferredPeriod.SixMonths;
                    }
                    else
                    {
                        throw new Exception("Invalid BUS Deferred Period: " + deferredPeriod.ToString());
                    }

            return result;
        }

        /// <summary>
        /// Five IpML education names map one-to-one onto BUS levels, and any other name throws;
        /// HighSchoolOrLess maps to NoHighSchool.
        /// </summary>
        private static Contact_Enums.EducationLevels GetBusEducationLevel(string educationLevelName)
        {
            Contact_Enums.EducationLevels result = Contact_Enums.EducationLevels.NoHighSchool;

            if (ST_QuotationDataEducation.HighSchoolOrLess.NameIs(educationLevelName))
            {
                result = Contact_Enums.EducationLevels.NoHighSchool;
            }
            else
                if (ST_QuotationDataEducation.SomePostSecondaryEducation.NameIs(educationLevelName))
                {
                    result = Contact_Enums.EducationLevels.SomePostSecondary;
                }
                else
                    if (ST_QuotationDataEducation.PostSecondaryGraduate.NameIs(educationLevelName))
                    {
                        result = Contact_Enums.EducationLevels.PostSecondaryGraduate;
                    }
                    else
                        if (ST_QuotationDataEducation.UniversityUndergraduate.NameIs(educationLevelName))
                        {
                            result = Contact_Enums.EducationLevels.UniversityUndergraduate;
                        }
                        else
                            if (ST_QuotationDataEducation.UniversityPostgraduate.NameIs(educationLevelName))
                            {
                                result = Contact_Enums.EducationLevels.UniversityPostGraduate;
                            }
                            else
                            {
                                throw new Exception("Invalid BUS Education Level: " + educationLevelName);
                            }

            return result;
        }

        /// <summary>
        /// The pairs do not follow name order: LessThanFifteen gives OfficeOrSales, ThirtyOneOrMore
        /// gives LightManualOrRetailOutlets, Sixteen gives ExceptionalRisk and ThirtyTwoOrMore
        /// gives PriorityClassOrHazardous. Any other name throws.
        /// </summary>
        private static Contact_Enums.DeskworkAllocation GetBusDeskWorkAllocation(string deskWorkAllocation)
        {
            Contact_Enums.DeskworkAllocation result = Contact_Enums.DeskworkAllocation.OfficeOrSales;

            if (ST_QuotationDataDeskWorkAllocation.LessThanFifteen.NameIs(deskWorkAllocation))
            {
                result = Contact_Enums.DeskworkAllocation.OfficeOrSales;
            }
            else
                if (ST_QuotationDataDeskWorkAllocation.ThirtyOneOrMore.NameIs(deskWorkAllocation))
                {
                    result = Contact_Enums.DeskworkAllocation.LightManualOrRetailOutlets;
                }
                else
                    if (ST_QuotationDataDeskWorkAllocation.Sixteen.NameIs(deskWorkAllocation))
                    {
                        result = Contact_Enums.DeskworkAllocation.ExceptionalRisk;
                    }
                    else
                        if (ST_QuotationDataDeskWorkAllocation.ThirtyTwoOrMore.NameIs(deskWorkAllocation))
                        {
                            result = Contact_Enums.DeskworkAllocation.PriorityClassOrHazardous;
                        }
                        else
                        {
                            throw new Exception("Invalid BUS Desk Work Allocation: " + deskWorkAllocation);
                        }

            return result;
        }

        /// <summary>
        /// This is the inverse of GetBusPremiumFrequency, so a frequency read from IpML is written
        /// back under the same name. The default case throws for any other enum value.
        /// </summary>
        private static ST_Frequency GetIpmlPremiumFrequency(Frequency busFrequency)
        {
            ST_Frequency result = ST_Frequency.Monthly;

            switch (busFrequency)
            {
                case Frequency.Monthly:
                    result = ST_Frequency.Monthly;
                    break;
                case Frequency.Semiannual:
                    result = ST_Frequency.SemiAnnual;
                    break;
                case Frequency.Quarterly:
                    result = ST_Frequency.Quarterly;
                    break;
                case Frequency.Annual:
                    result = ST_Frequency.Annual;
                    break;
                default:
                    throw new Exception("Invalid BUS Premium Frequency: " + busFrequency.EnumName());
            }

            return result;
        }

        /// <summary>
        /// This is the inverse of GetBusCalculationBasis. Any basis other than the two cases
        /// throws, which also stops WriteInputToIpML before it adds a premium or benefit.
        /// </summary>
        private static ST_ProductCalculationBasisType GetIpmlCalculationBasis(CalculationBasis busCalculationBasis)
        {
            ST_ProductCalculationBasisType result = ST_ProductCalculationBasisType.MonthlyBenefit;

            switch (busCalculationBasis)
            {
                case CalculationBasis.MonthlyBenefit:
                    result = ST_ProductCalculationBasisType.MonthlyBenefit;
                    break;
                case CalculationBasis.MaximumBenefit:
                    result = ST_ProductCalculationBasisType.MaximumBenefit;
                    break;
                default:
                    throw new Exception("Invalid BUS Calculation Basis: " + busCalculationBasis.EnumName());
            }
            return result;
        }

        private static short GetIpmlDeferredPeriod(DeferredPeriod deferredPeriod)
        {
            // The -1 starting value is never returned, because each unmatched case throws.
            short result = -1;

            switch (deferredPeriod)
            {
                case DeferredPeriod.ZeroDays:
                    result = 0;
                    break;
                case DeferredPeriod.ThreeMonths:
                    result = 3;
                    break;
                case DeferredPeriod.SixMonths:
                    result = 6;
                    break;
                default:
                    throw new Exception("Invalid BUS Deferred Period: " + deferredPeriod.EnumName());
            }

            return result;
        }

        /// <summary>
        /// This mirrors GetBusPreClaimIndexation: Level is written as 0 and ThreePercent as 3.
        /// </summary>
        private static short GetIpmlPreClaimIndexation(PreClaimIndexation indexationValue)
        {
            short result = -1;

            if (indexationValue == PreClaimIndexation.Level)
            {
                result = 0;
            }
            else
                if (indexationValue == PreClaimIndexation.ThreePercent)
                {
                    result = 3;
                }
                else
                {
                    throw new Exception("Invalid BUS Pre-claim Indexation: " + indexationValue.EnumName());
                }

            return result;
        }

        /// <summary>
        /// This mirrors GetBusPostClaimEscalation: Level becomes 0 and ThreePercent becomes 3, and
        /// any other value throws.
        /// </summary>
        private static short GetIpmlPostClaimEscalation(PostClaimEscalation escalationValue)
        {
            short result = -1;

            if (escalationValue == PostClaimEscalation.Level)
            {
                result = 0;
            }
            else
                if (escalationValue == PostClaimEscalation.ThreePercent)
                {
                    result = 3;
                }
                else
                {
                    throw new Exception("Invalid BUS Post-claim Escalation: " + escalationValue.EnumName());
                }

            return result;
        }

        /// <summary>
        /// This is the inverse of GetBusEducationLevel, with the same five pairs, so writing a
        /// level and reading it back gives the same level.
        /// </summary>
        private static ST_QuotationDataEducation GetIpmlEducationLevel(Contact_Enums.EducationLevels educationLevel)
        {
            ST_QuotationDataEducation result = ST_QuotationDataEducation.HighSchoolOrLess;

            if (educationLevel == Contact_Enums.EducationLevels.NoHighSchool)
            {
                result = ST_QuotationDataEducation.HighSchoolOrLess;
            }
            else
                if (educationLevel == Contact_Enums.EducationLevels.SomePostSecondary)
                {
                    result = ST_QuotationDataEducation.SomePostSecondaryEducation;
                }
                else
                    if (educationLevel == Contact_Enums.EducationLevels.PostSecondaryGraduate)
                    {
                        result = ST_QuotationDataEducation.PostSecondaryGraduate;
                    }
                    else
                        if (educationLevel == Contact_Enums.EducationLevels.UniversityUndergraduate)
                        {
                            result = ST_QuotationDataEducation.UniversityUndergraduate;
                        }
                        else
                            if (educationLevel == Contact_Enums.EducationLevels.UniversityPostGraduate)
                            {
                                result = ST_QuotationDataEducation.UniversityPostgraduate;
                            }
                            else
                            {
                                throw new Exception("Invalid BUS Education Level: " + educationLevel.EnumName());
                            }
            return result;
        }

        /// <summary>
        /// This is the inverse of GetBusDeskWorkAllocation, with the same four pairs; for example,
        /// ExceptionalRisk is written as Sixteen.
        /// </summary>
        private static ST_QuotationDataDeskWorkAllocation GetIpmlDeskWorkAllocation(Contact_Enums.DeskworkAllocation deskWorkAllocation)
        {
            ST_QuotationDataDeskWorkAllocation result = ST_QuotationDataDeskWorkAllocation.LessThanFifteen;

            if (deskWorkAllocation == Contact_Enums.DeskworkAllocation.OfficeOrSales)
            {
                result = ST_QuotationDataDeskWorkAllocation.LessThanFifteen;
            }
            else
                if (deskWorkAllocation == Contact_Enums.DeskworkAllocation.LightManualOrRetailOutlets)
                {
                    result = ST_QuotationDataDeskWorkAllocation.ThirtyOneOrMore;
                }
                else
                    if (deskWorkAllocation == Contact_Enums.DeskworkAllocation.ExceptionalRisk)
                    {
                        result = ST_QuotationDataDeskWorkAllocation.Sixteen;
                    }
                    else
                        if (deskWorkAllocation == Contact_Enums.DeskworkAllocation.PriorityClassOrHazardous)
                        {
                            result = ST_QuotationDataDeskWorkAllocation.ThirtyTwoOrMore;
                        }
                        else
                        {
                            throw new Exception("Invalid BUS Desk Work Allocation: " + deskWorkAllocation.EnumName());
                        }

            return result;
        }
    }
}
