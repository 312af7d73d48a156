/*
 * Translates between an IpML request document and the FKP quote engine: GetQuoteInput builds an
 * FKP_Input from the first life, policy owner, single premium, duration, quotation-data entries,
 * regular income and fund choices, and WriteQuoteToIpML copies a finished FKP_Quote's figures back
 * into the same document. The private helpers turn IpML names and values into the engine's integer
 * or enum codes, and GetFundGrowthRate turns a group and rate code back into a percent for the
 * output. Most helpers throw a plain Exception on a value they do not recognise, so a bad request
 * fails during mapping rather than in the engine. The growth-rate code can only be worked out once
 * the whole quotation-data list has been read, because it depends on both the percent and the
 * group.
 */
using System;
using System.Linq;

using SyraNor.IpML.Domain;
using SyraNor.IpML.Handler.Contact;
using SyraNor.IpML.Handler.Utility;
using SyraNor.IpML.Handler.Validation;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.Products.FKP;
using SyraNor.IpML.Constants;
using SyraNor.IpML.Handler.Extension;
using SyraNor.Quotes.QuariNia;

namespace SyraNor.IpML.Handler.Products.FKP
{
    /// <summary>
    /// Stateless mapper: every method works only on its arguments, so calls on different documents
    /// do not affect each other.
    /// </summary>
    static class FKPMapper
    {
        /// <summary>
        /// Fills a new FKP_Input from the request; any exception thrown by the code helpers leaves
        /// the caller with no input at all.
        /// </summary>
        public static FKP_Input GetQuoteInput(SyraNor.IpML.Domain.IpML ipml)
        {
            FKP_Input input = new FKP_Input();
            Person person = IpMLUtils.GetFirstLife(ipml);
            ClientMapper.PersonToClient(person, input.LifeAssured);
            ClientMapper.PopulatePolicyOwner(ipml, input.PolicyOwner);
            input.PolicyStartDate = ipml.product.policyStartDate;

            Premium premium = IpMLUtils.GetPremium(ipml, ST_ProductPremiumType.Single);
            input.SinglePremium = IpMLUtils.GetPremiumAmount(premium);

            // A missing term selects an age-based duration, so the end point is the retirement
            // age; otherwise the term's years are used, e.g. a term of 15 gives the
            // years-to-maturity code with RetirementAgeOrTerm 15.
            if (ipml.product.policyDuration.term == null)
            {
                input.DurationCode = (int)EnumMapper.PolicyDurationType.AgeBased;
                input.RetirementAgeOrTerm = ipml.product.policyDuration.retirementAge;
            }
            else
            {
                input.DurationCode = (int)EnumMapper.PolicyDurationType.YearsToMaturity;
                input.RetirementAgeOrTerm = ipml.product.policyDuration.term.years;
            }

            // Held outside the loop with a default of 0, so a request with no growth-percent entry
            // is mapped as 0 percent, which only the High and LowTier groups accept.
            double fundGrowthPercent = 0;
            // Entries may come in any order, and a repeated id overwrites the earlier value. Each
            // cast below needs the stored value to be of exactly that type, or it throws.
            foreach (KeyValue keyValue in ipml.product.quotationData)
            {
                if (((ST_QuotationDataId)14).NameIs(keyValue.id))
                {
                    // Kept for the rate-code lookup after the loop, because the group entry may
                    // come later in the list.
                    fundGrowthPercent = (double)keyValue.value;
                    input.FundGrowthRateText = ((double)keyValue.value).ToPercentString();
                }
                else if (((ST_QuotationDataId)2).NameIs(keyValue.id))
                {
                    // Throws for an unrecognised group name.
                    input.FundGrowthGroup = GetFkpFundGrowthGroupCode((string)keyValue.value);
                }
                else if (((ST_QuotationDataId)29).NameIs(keyValue.id))
                {
                    input.GuaranteedPeriod = (int)keyValue.value;
                }
                else if (((ST_QuotationDataId)15).NameIs(keyValue.id))
                {
                    input.SinglePremiumTopUp1 = Convert.ToDecimal((double)keyValue.value);
                }
                else if (((ST_QuotationDataId)17).NameIs(keyValue.id))
                {
                    // Only the month and year go to the engine and the day is dropped, so a top-up
                    // dated anywhere in March of a year gives TopUpMonth1 = 3 and that year.
                    DateTime topUpMonth1 = (DateTime)keyValue.value;
                    input.TopUpMonth1 = topUpMonth1.Month;
                    input.TopUpYear1 = topUpMonth1.Year;
                }
                else if (((ST_QuotationDataId)16).NameIs(keyValue.id))
                {
                    input.SinglePremiumTopUp2 = Convert.ToDecimal((double)keyValue.value);
                }
                else if (((ST_QuotationDataId)18).NameIs(keyValue.id))
                {
                    DateTime topUpMonth2 = (DateTime)keyValue.value;
                    input.TopUpMonth2 = topUpMonth2.Month;
                    input.TopUpYear2 = topUpMonth2.Year;
                }
                else if (((ST_QuotationDataId)19).NameIs(keyValue.id))
                {
                    input.SinglePremiumPartSurrender1 = Convert.ToDecimal((double)keyValue.value);
                }
                else if (((ST_QuotationDataId)21).NameIs(keyValue.id))
                {
                    DateTime partSurrMonth1 = (DateTime)keyValue.value;
                    input.PartialSurrMonth1 = partSurrMonth1.Month;
                    input.PartialSurrYear1 = partSurrMonth1.Year;
                }
                else if (((ST_QuotationDataId)20).NameIs(keyValue.id))
                {
                    input.SinglePremiumPartSurrender2 = Convert.ToDecimal((double)keyValue.value);
                }
                else if (((ST_QuotationDataId)22).NameIs(keyValue.id))
                {
                    DateTime partSurrMonth2 = (DateTime)keyValue.value;
                    input.PartialSurrMonth2 = partSurrMonth2.Month;
                    input.PartialSurrYear2 = partSurrMonth2.Year;
                }
                else if (((ST_QuotationDataId)44).NameIs(keyValue.id))
                {
                    // The match is exact and case-sensitive: only "net" selects NET, and any other
                    // string, including "NET", selects GROSS.
                    if ((string)keyValue.value == "net")
                    {
                        input.FundGrowthRateType = GrowthRateGroupType.NET;
                    }
                    else
                    {
                        input.FundGrowthRateType = GrowthRateGroupType.GROSS;
                    }
                }
            }

            // Runs after the loop so the percent and group are both known. An exact percent
            // outside the group's list throws, e.g. 2.5 in any group, or 5 in the Low group.
            input.FundGrowthRate = GetFkpFundGrowthRateCode(fundGrowthPercent, input.FundGrowthGroup);

            // Throws for any commission id other than the four handled.
            input.BrokerCommissionCode = GetFkpBrokerCommissionCode(ipml.product.commissionID);




            // Regular income is optional; without it the income fields of the input are left
            // untouched.
            Income income = IpMLUtils.GetIncome(ipml, ST_ProductIncomeType.RegularPayment);

            if (income != null)
            {
                input.SinglePremiumRegularIncome = IpMLUtils.GetIncomeAmount(income);
                // An unrecognised frequency name does not throw here; the engine gets -1.
                input.SinglePremiumRegularIncomeFrequency = GetFkpIncomeFrequency(income.frequency);

                if (income.date != null)
                {
                    foreach (Date date in income.date)
                    {
                        // Dates of ST_Date 2 fill the begin year and month and dates of ST_Date 3
                        // fill the end; any other date type is ignored. A repeated type overwrites
                        // the earlier one.
                        if (((ST_Date)2).NameIs(date.type))
                        {
                            input.RegIncomeBeginYear = date.value.Year;
                            input.RegIncomeBeginMonth = date.value.Month;
                        }
                        else if (((ST_Date)3).NameIs(date.type))
                        {
                            input.RegIncomeEndYear = date.value.Year;
                            input.RegIncomeEndMonth = date.value.Month;
                        }
                    }
                }
            }

            // Must come before GetFundSelection, which counts these funds.
            input.Funds = CommonMapper.GetFundsSelected(ipml);
            input.FundSelection = GetFundSelection(ipml, input);
            // This reads FENTATIAFundPercentage, so any value set on the input before this point feeds
            // the APM figure.
            input.APMFundPercentage = CommonMapper.GetAPMFundValue(ipml, input.FENTATIAFundPercentage);
            return input;

        }



        /// <summary>
        /// Writes the results of an FKP quote back into the request. The output figures are added
        /// only when the engine produced an output, but validation results are written in every
        /// case.
        /// </summary>
        public static void WriteQuoteToIpML(FKP_Quote quote, SyraNor.IpML.Domain.IpML ipml)
        {
            if (quote.Output != null)
            {
                // Both premium entries carry the same single-premium figure from the output.
                IpMLUtils.AddPremium(ipml, ST_ProductPremiumType.SurrenderGuarantee, null, quote.Output.SinglePremium);
                IpMLUtils.AddPremium(ipml, ST_ProductPremiumType.SurrenderBasis, null, quote.Output.SinglePremium);

                // The maturity values are tagged with the growth percent turned back from the
                // input's group and rate codes, so the document shows the percent that was
                // actually quoted.
                IpMLUtils.AddMaturityValue(ipml, ST_ProductMaturityValueType.Total, quote.Input.LifeAssured.ClientReference,
                    ST_LifeAssuredType.First, quote.Output.MaturityValue, true, GetFundGrowthRate(quote.Input.FundGrowthGroup,
                    quote.Input.FundGrowthRate));

                IpMLUtils.AddMaturityValue(ipml, ST_ProductMaturityValueType.TotalExtras, quote.Input.LifeAssured.ClientReference,
                    ST_LifeAssuredType.First, quote.Output.ExtrasMaturityValue, true, GetFundGrowthRate(quote.Input.FundGrowthGroup,
                    quote.Input.FundGrowthRate));

                // The four income entries share the first life's client reference and the periodic
                // frequency; they differ only in income type and in which annuity figure they
                // carry.
                IpMLUtils.AddIncome(ipml, ST_ProductIncomeType.RetirementBenefit, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.First,
                    quote.Output.AnnuityValue, true, ST_Frequency.Periodic);

                IpMLUtils.AddIncome(ipml, ST_ProductIncomeType.RetirementBenefitExtras, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.First,
                 quote.Output.ExtrasAnnuityValue, true, ST_Frequency.Periodic);

                IpMLUtils.AddIncome(ipml, ST_ProductIncomeType.RetirementIncome, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.First,
                    quote.Output.IndexedAnnuityValue, true, ST_Frequency.Periodic);

                IpMLUtils.AddIncome(ipml, ST_ProductIncomeType.RetirementIncomeExtras, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.First,
                    quote.Output.ExtrasIndexedAnnuityValue, true, ST_Frequency.Periodic);

                // The end date is the start date plus the term in months, e.g. 120 months lands
                // ten years later on the same day. AddMonths moves the 31st back to the last day
                // of a shorter month. The cast needs PolicyStartDate to hold a value.
                ipml.product.policyEndDate = ((DateTime)quote.Input.PolicyStartDate).AddMonths(quote.Input.PolicyTermMonths);
                ipml.product.policyEndDateSpecified = true;
            }

            // Runs outside the output check, so a quote that failed validation still reports its
            // messages in the document.
            ValidationResultMapper.WriteValidationResults(quote, ipml);
        }



        /// <summary>
        /// APM takes priority over any listed funds. A selection is reported only if APM is chosen
        /// or at least one fund is listed; otherwise the result is null and no selection is sent.
        /// </summary>
        private static FundSelection? GetFundSelection(SyraNor.IpML.Domain.IpML ipml, FKP_Input quoteInput)
        {
            if (CommonMapper.IsFundAPM(ipml))
            {
                return FundSelection.APM;
            }
            else if (quoteInput.Funds.Count() > 0)
            {
                return FundSelection.InvestorSelection;
            }

            return null;
        }

        /// <summary>
        /// Turns an exact growth percent into the group's own rate code. Each group accepts only
        /// four values: Low 2, 4, 6, 8; High 0, 3, 5, 7; LowTier 0, 3, 6, 9; HighTier 2, 4, 6, 8. A
        /// group code outside these four cases skips the switch and returns -1 without throwing.
        /// </summary>
        private static int GetFkpFundGrowthRateCode(double fundGrowthPercent, int groupCode)
        {
            int returnCode = -1;
            switch (groupCode)
            {
                case (int)EnumMapper.FundGrowthGroupTypeFKP.Low:
                    // The comparison is on exact doubles, so the value must arrive as a whole
                    // number such as 2.0.
                    if (fundGrowthPercent == 2)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateLowFKP.GrowthRateTwo;
                    }
                    else if (fundGrowthPercent == 4)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateLowFKP.GrowthRateFour;
                    }
                    else if (fundGrowthPercent == 6)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateLowFKP.GrowthRateSix;
                    }
                    else if (fundGrowthPercent == 8)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateLowFKP.GrowthRateEight;
                    }
                    else
                    {
                        throw new Exception("Invalid FKP Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                case (int)EnumMapper.FundGrowthGroupTypeFKP.High:
                    if (fundGrowthPercent == 0)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateHighFKP.GrowthRateZero;
                    }
                    else if (fundGrowthPercent == 3)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateHighFKP.GrowthRateThree;
                    }
                    else if (fundGrowthPercent == 5)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateHighFKP.GrowthRateFive;
                    }
                    else if (fundGrowthPercent == 7)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateHighFKP.GrowthRateSeven;
                    }
                    else
                    {
                        throw new Exception("Invalid FKP Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                // In this group 9 maps to the code named GrowthRateEight, and GetFundGrowthRate
                // turns that code back into 9.
                case (int)EnumMapper.FundGrowthGroupTypeFKP.LowTier:
                    if (fundGrowthPercent == 0)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateLowTierFKP.GrowthRateZero;
                    }
                    else if (fundGrowthPercent == 3)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateLowTierFKP.GrowthRateThree;
                    }
                    else if (fundGrowthPercent == 6)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateLowTierFKP.GrowthRateSix;
                    }
                    else if (fundGrowthPercent == 9)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateLowTierFKP.GrowthRateEight;
                    }
                    else
                    {
                        throw new Exception("Invalid FKP Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                case (int)EnumMapper.FundGrowthGroupTypeFKP.HighTier:
                    if (fundGrowthPercent == 2)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateHighTierFKP.GrowthRateTwo;
                    }
                    else if (fundGrowthPercent == 4)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateHighTierFKP.GrowthRateFour;
                    }
                    else if (fundGrowthPercent == 6)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateHighTierFKP.GrowthRateSix;
                    }
                    else if (fundGrowthPercent == 8)
                    {
                        returnCode = (int)EnumMapper.FundGrowthRateHighTierFKP.GrowthRateEight;
                    }
                    else
                    {
                        throw new Exception("Invalid FKP Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
            }

            return returnCode;
        }

        /// <summary>
        /// Maps a growth-group name to the engine's group code. The name must match one of four
        /// ST_QuotationDataFundGrowthGroup members, 0, 1, 4 or 5; any other name throws, so the -1
        /// start value is never returned.
        /// </summary>
        private static int GetFkpFundGrowthGroupCode(string groupName)
        {
            int returnCode = -1;

            if (((ST_QuotationDataFundGrowthGroup)0).NameIs(groupName))
            {
                returnCode = (int)EnumMapper.FundGrowthGroupTypeFKP.LowTier;
            }
            else if (((ST_QuotationDataFundGrowthGroup)1).NameIs(groupName))
            {
                returnCode = (int)EnumMapper.FundGrowthGroupTypeFKP.HighTier;
            }
            else if (((ST_QuotationDataFundGrowthGroup)4).NameIs(groupName))
            {
                returnCode = (int)EnumMapper.FundGrowthGroupTypeFKP.Low;
            }
            else if (((ST_QuotationDataFundGrowthGroup)5).NameIs(groupName))
            {
                returnCode = (int)EnumMapper.FundGrowthGroupTypeFKP.High;
            }
            else
            {
                throw new Exception("Invalid FKP Fund Growth Group: " + groupName);
            }

            return returnCode;
        }

        /// <summary>
        /// Maps the request's commission id to the engine's option. Select is only a starting
        /// value: every id other than the four handled throws, so Select is never returned.
        /// </summary>
        private static CommissionOptions GetFkpBrokerCommissionCode(CommissionIDType surrenderCommission)
        {
            CommissionOptions returnCode = CommissionOptions.Select;

            if (surrenderCommission == CommissionIDType.FLATZERO)
            {
                returnCode = CommissionOptions.FlatZero;
            }
            else if (surrenderCommission == CommissionIDType.GROSS0)
            {
                returnCode = CommissionOptions.Gross;
            }
            else if (surrenderCommission == CommissionIDType.GROSS1)
            {
                returnCode = CommissionOptions.Gross1;
            }
            else if (surrenderCommission == CommissionIDType.GROSS2)
            {
                returnCode = CommissionOptions.Gross2;
            }
            else
            {
                throw new Exception("Invalid FKP Commission Surrender: " + surrenderCommission.ToString());
            }

            return returnCode;
        }

        /// <summary>
        /// Unlike the other code helpers this one never throws. A name matching none of the three
        /// ST_Frequency members returns -1, which is passed straight to the engine.
        /// </summary>
        private static int GetFkpIncomeFrequency(string frequencyName)
        {
            int returnCode = -1;

            if (((ST_Frequency)1).NameIs(frequencyName))
            {
                returnCode = (int)EnumMapper.IncomeFrequency.Monthly;
            }
            else if (((ST_Frequency)2).NameIs(frequencyName))
            {
                returnCode = (int)EnumMapper.IncomeFrequency.Quarterly;
            }
            else if (((ST_Frequency)3).NameIs(frequencyName))
            {
                returnCode = (int)EnumMapper.IncomeFrequency.Yearly;
            }

            return returnCode;
        }

        /// <summary>
        /// Reverses GetFkpFundGrowthRateCode: for each of the four groups a percent accepted there
        /// comes back unchanged, e.g. High with GrowthRateFive gives 5. Unlike the forward mapping,
        /// an unknown group throws here instead of falling through.
        /// </summary>
        private static double GetFundGrowthRate(int groupCode, int growthRateCode)
        {
            double fundGrowthPercent = 0;
            if (groupCode == (int)EnumMapper.FundGrowthGroupTypeFKP.Low)
            {
                if (growthRateCode == (int)EnumMapper.FundGrowthRateLowFKP.GrowthRateTwo)
                {
                    fundGrowthPercent = 2;
                }
                else if (growthRateCode == (int)EnumMapper.FundGrowthRateLowFKP.GrowthRateFour)
                {
                    fundGrowthPercent = 4;
                }
                else if (growthRateCode == (int)EnumMapper.FundGrowthRateLowFKP.GrowthRateSix)
                {
                    fundGrowthPercent = 6;
                }
                else if (growthRateCode == (int)EnumMapper.FundGrowthRateLowFKP.GrowthRateEight)
                {
                    fundGrowthPercent = 8;
                }
                else
                {
                    throw new Exception("Invalid FKP Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else if (groupCode == (int)EnumMapper.FundGrowthGroupTypeFKP.High)
            {
                if (growthRateCode == (int)EnumMapper.FundGrowthRateHighFKP.GrowthRateZero)
                {
                    fundGrowthPercent = 0;
                }
                else if (growthRateCode == (int)EnumMapper.FundGrowthRateHighFKP.GrowthRateThree)
                {
                    fundGrowthPercent = 3;
                }
                else if (growthRateCode == (int)EnumMapper.FundGrowthRateHighFKP.GrowthRateFive)
                {
                    fundGrowthPercent = 5;
                }
                else if (growthRateCode == (int)EnumMapper.FundGrowthRateHighFKP.GrowthRateSeven)
                {
                    fundGrowthPercent = 7;
                }
                else
                {
                    throw new Exception("Invalid FKP Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else if (groupCode == (int)EnumMapper.FundGrowthGroupTypeFKP.LowTier)
            {
                if (growthRateCode == (int)EnumMapper.FundGrowthRateLowTierFKP.GrowthRateZero)
                {
                    fundGrowthPercent = 0;
                }
                else if (growthRateCode == (int)EnumMapper.FundGrowthRateLowTierFKP.GrowthRateThree)
                {
                    fundGrowthPercent = 3;
                }
                else if (growthRateCode == (int)EnumMapper.FundGrowthRateLowTierFKP.GrowthRateSix)
                {
                    fundGrowthPercent = 6;
                }
                else if (growthRateCode == (int)EnumMapper.FundGrowthRateLowTierFKP.GrowthRateEight)
                {
                    // Returns 9, matching the forward mapping for this group, even though the code
                    // is named GrowthRateEight.
                    fundGrowthPercent = 9;
                }
                else
                {
                    throw new Exception("Invalid FKP Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else if (groupCode == (int)EnumMapper.FundGrowthGroupTypeFKP.HighTier)
            {
                if (growthRateCode == (int)EnumMapper.FundGrowthRateHighTierFKP.GrowthRateTwo)
                {
                    fundGrowthPercent = 2;
                }
                else if (growthRateCode == (int)EnumMapper.FundGrowthRateHighTierFKP.GrowthRateFour)
                {
                    fundGrowthPercent = 4;
                }
                else if (growthRateCode == (int)EnumMapper.FundGrowthRateHighTierFKP.GrowthRateSix)
                {
                    fundGrowthPercent = 6;
                }
                else if (growthRateCode == (int)EnumMapper.FundGrowthRateHighTierFKP.GrowthRateEight)
                {
                    fundGrowthPercent = 8;
                }
                else
                {
                    throw new Exception("Invalid FKP Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else
            {
                // A group code of -1, or any value outside the four groups, throws here, so
                // WriteQuoteToIpML fails for an input whose group was never set to one of them.
                throw new Exception("Invalid FKP Fund Growth Group Code: " + groupCode.ToString());
            }

            return fundGrowthPercent;
        }
    }
}
