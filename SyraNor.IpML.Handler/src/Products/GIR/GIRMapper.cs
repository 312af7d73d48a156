/*
 * Translates between the IpML document model and the GIR calculator's input and quote objects.
 * GetQuoteInput reads the first life, policy owner, start date, calculation basis, single premium,
 * initial income with its dates, and keyed quotation data. It turns IpML names into calculator
 * codes through the private GetGir* helpers and asks GIR_Rules for the allowed dates.
 * WriteQuoteToIpML writes back the calculated single premium, the final and projected income, and
 * the validation results. Each helper throws a plain Exception on any value it does not list.
 */
using System;
using SyraNor.IpML.Constants;
using SyraNor.IpML.Domain;
using SyraNor.IpML.Handler.Utility;
using SyraNor.IpML.Handler.Extension;
using SyraNor.IpML.Handler.Contact;
using SyraNor.IpML.Handler.Validation;
using SyraNor.Quotes.TalriLia.Products.GIR;
using SyraNor.Quotes.QuariNia.Products.GIR;
using SyraNor.Quotes.QuariNia.Enums;

namespace SyraNor.IpML.Handler.Products.GIR
{
    internal static class GIRMapper
    {
        /// <summary>
        /// Order matters here. GIR_Rules.AllowedDates runs right after the start date and basis are
        /// set, so it sees only the life assured, policy owner, start date and basis, and none of
        /// the income, fund or commission fields filled in later. The amount comes from the single
        /// premium for an SPR basis and from the initial income for an MBR basis.
        /// </summary>
        public static GIR_Input GetQuoteInput(IpML.Domain.IpML ipml)
        {
            GIR_Input quote_Input = new GIR_Input();

            // Stays at default(DateTime) when the income has no InitialAnnuityStartDate entry, so
            // the Sofort check below then fails for any real start date.
            DateTime initialAnnuityStartDate = new DateTime();
            Person lifeAssured = IpMLUtils.GetFirstLife(ipml);

            ClientMapper.PersonToClient(lifeAssured, quote_Input.LifeAssured);
            ClientMapper.PopulatePolicyOwner(ipml, quote_Input.PolicyOwner);

            quote_Input.PolicyStartDate = ipml.product.policyStartDate;

            quote_Input.CalculationBasis = GetGirCalculationBasis(ipml.product.calculationBasis.type);
            quote_Input.AllowedDates = GIR_Rules.AllowedDates(quote_Input);

            if (quote_Input.CalculationBasis == (int)eCalulationMethod.SPR)
            {
                Premium premium = IpMLUtils.GetPremium(ipml, ST_ProductPremiumType.Single);
                quote_Input.CalculationBasisAmount = IpMLUtils.GetPremiumAmount(premium);
            }

            Income income = IpMLUtils.GetIncome(ipml, ST_ProductIncomeType.Initial);
            // Without an Initial income, the frequency, retirement date, MBR amount and Sofort
            // option all keep their defaults.
            if (income != null)
            {
                quote_Input.Frequency = GetGirIncomeFrequency(income.frequency);
                // If a date type occurs twice, the last one wins.
                foreach(Date date in income.date)
                {
                    if (ST_Date.MaturityDate.NameIs(date.type))
                    {
                        quote_Input.QuoteRetirementDate = date.value;
                    }

                    if (ST_Date.InitialAnnuityStartDate.NameIs(date.type))
                    {
                        initialAnnuityStartDate = date.value;
                    }
                }

                if (quote_Input.CalculationBasis == (int)eCalulationMethod.MBR)
                {
                    quote_Input.CalculationBasisAmount = IpMLUtils.GetIncomeAmount(income);
                }

                // PolicyStartDate is nullable, and .Value throws InvalidOperationException when
                // the IpML product carries no start date. Sofort is set only when the initial
                // annuity start date equals the policy start date exactly, time of day included.
                if (initialAnnuityStartDate == quote_Input.PolicyStartDate.Value)
                {
                    quote_Input.Sofort = eMaturityDateOption.Sofort;
                }
            }

            // The ids are tested in an else-if chain, so each entry feeds at most one field.
            // Trailer must hold a boxed bool, and FundGrowth and FundSelection must hold strings,
            // or the casts throw.
            foreach (KeyValue kv in ipml.product.quotationData)
            {
                if (ST_QuotationDataId.FundGrowth.NameIs(kv.id))
                {
                    quote_Input.FundGrowthGroup = GetGirFundGrowthGroupCode((string)kv.value);
                }
                else if (ST_QuotationDataId.Trailer.NameIs(kv.id))
                {
                    quote_Input.IsTrailer = (bool) kv.value;
                }
                else if (ST_QuotationDataId.FundSelection.NameIs(kv.id))
                {
                    quote_Input.FundId = GetGirFundSelectionCode((string) kv.value);
                }
            }

            quote_Input.BrokerCommissionCode = GetGirBrokerCommissionCode(ipml.product.commissionID);
            return quote_Input;
        }

        /// <summary>
        /// Results are written only when output exists, while validation results are always
        /// written. The single premium is written without a frequency.
        /// </summary>
        public static void WriteQuoteToIpML(GIR_Quote quote, IpML.Domain.IpML ipml)
        {
            if (quote.Output != null)
            {
                IpMLUtils.AddPremium(ipml, ST_ProductPremiumType.SinglePremiumPaidIntoTheContract, null, quote.Output.SinglePremium);

                // The maturity date is included only when the input has a retirement date, and it
                // is placed ahead of the initial annuity start date. That start date comes from
                // PensionStartDate, not from the dates read in.
                Date[] dates = null;
                Date initialAnnuityStartDate = new Date();
                initialAnnuityStartDate.type = ST_Date.InitialAnnuityStartDate.EnumName();
                initialAnnuityStartDate.value = quote.Input.PensionStartDate;
                if (quote.Input.QuoteRetirementDate.HasValue)
                {
                    Date maturityDate = new Date();
                    maturityDate.type = ST_Date.MaturityDate.EnumName();
                    maturityDate.value = quote.Input.QuoteRetirementDate.Value;
                    dates = new Date[] { maturityDate, initialAnnuityStartDate };
                }
                else
                {
                    dates = new Date[] { initialAnnuityStartDate };
                }
                
                // The final income carries the initial payment, the input's payment frequency and
                // the dates; the projected income carries only the projected annuity amount.
                IpMLUtils.AddIncome(ipml, ST_ProductIncomeType.Final, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.FirstLife, quote.Output.InitialPayment, true, GetIpmlPremiumFrequency(quote.Input.Frequency), dates);
                IpMLUtils.AddIncome(ipml, ST_ProductIncomeType.Projected, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.FirstLife, quote.Output.ProjectedAnnuity);
            }

            ValidationResultMapper.WriteValidationResults(quote, ipml);
        }

        private static int GetGirCalculationBasis(string calculationBasisName)
        {
            int calculationBasisCode = -1;

            if (ST_ProductCalculationBasisType.Premium.NameIs(calculationBasisName))
            {
                calculationBasisCode = (int)eCalulationMethod.SPR;
            }
            else if (ST_ProductCalculationBasisType.Benefit.NameIs(calculationBasisName))
            {
                calculationBasisCode = (int)eCalulationMethod.MBR;
            }
            else
            {
                throw new Exception("Invalid GIR Calculation Basis: " + calculationBasisName);
            }

            return calculationBasisCode;
        }

        /// <summary>
        /// The names are checked in a different order from their codes: Low 0, Moderate 1, High 2,
        /// VeryHigh 3.
        /// </summary>
        private static int GetGirFundGrowthGroupCode(string groupName)
        {
            int fundGrowthGroupId = -1;
            if (ST_QuotationDataFundGrowthGroup.High.NameIs(groupName))
            {
                fundGrowthGroupId = 2;
            }
            else if (ST_QuotationDataFundGrowthGroup.VeryHigh.NameIs(groupName))
            {
                fundGrowthGroupId = 3;
            }
            else if (ST_QuotationDataFundGrowthGroup.Moderate.NameIs(groupName))
            {
                fundGrowthGroupId = 1;
            }
            else if (ST_QuotationDataFundGrowthGroup.Low.NameIs(groupName))
            {
                fundGrowthGroupId = 0;
            }
            else
            {
                throw new Exception("Invalid GIR Fund Growth Group: " + groupName);
            }

            return fundGrowthGroupId;
        }

        /// <summary>
        /// Accepts six commission ids, Non and five CV variants, each mapped to the matching
        /// CommissionOptions member; any other id throws.
        /// </summary>
        private static CommissionOptions GetGirBrokerCommissionCode(CommissionIDType surrenderCommission)
        {
            CommissionOptions surrenderCommissionCode = CommissionOptions.None;
            if (surrenderCommission == CommissionIDType.Non)
            {
                surrenderCommissionCode = CommissionOptions.NonSelected;
            }
            else if (surrenderCommission == CommissionIDType.CV3X4)
            {
                surrenderCommissionCode = CommissionOptions.V3X4;
            }
            else if (surrenderCommission == CommissionIDType.CV4X4)
            {
                surrenderCommissionCode = CommissionOptions.V4X4;
            }
            else if (surrenderCommission == CommissionIDType.CV7X4)
            {
                surrenderCommissionCode = CommissionOptions.V7X4;
            }
            else if (surrenderCommission == CommissionIDType.CV5X6)
            {
                surrenderCommissionCode = CommissionOptions.V5X6;
            }
            else if (surrenderCommission == CommissionIDType.CV8X0)
            {
                surrenderCommissionCode = CommissionOptions.V8X0;
            }
            else
            {
                throw new Exception("Invalid GIR Commission Surrender: " + surrenderCommission.ToString());
            }

            return surrenderCommissionCode;
        }

        /// <summary>
        /// Uses the same name-to-code mapping as a premium frequency, applied to the income's
        /// frequency. GetIpmlPremiumFrequency reverses it with the literal codes 0 to 3.
        /// </summary>
        private static int GetGirIncomeFrequency(string frequencyName)
        {
            int frequencyCode = -1;
            if (ST_Frequency.Single.NameIs(frequencyName))
            {
                frequencyCode = (int)PaymentFrequencyOption.Lump_Sum;
            }
            else if (ST_Frequency.Monthly.NameIs(frequencyName))
            {
                frequencyCode = (int)PaymentFrequencyOption.Monthly;
            }
            else if (ST_Frequency.Quarterly.NameIs(frequencyName))
            {
                frequencyCode = (int)PaymentFrequencyOption.Quaterly;
            }
            else if (ST_Frequency.Annual.NameIs(frequencyName))
            {
                frequencyCode = (int)PaymentFrequencyOption.Annual;
            }
            else
            {
                throw new Exception("Invalid GIR Income Frequency: " + frequencyName);
            }

            return frequencyCode;
        }

        /// <summary>
        /// The code is the ST_QuotationDataSelectionFund member's own integer value, so changing
        /// that enum's values changes what the calculator receives.
        /// </summary>
        private static int GetGirFundSelectionCode(string fundSelectionGroupName)
        {
            int fundSelectionGroupCode = -1;

            if (ST_QuotationDataSelectionFund.VEF.NameIs(fundSelectionGroupName))
            {
                fundSelectionGroupCode = (int)ST_QuotationDataSelectionFund.VEF;
            }
            else if (ST_QuotationDataSelectionFund.MGTE.NameIs(fundSelectionGroupName))
            {
                fundSelectionGroupCode = (int)ST_QuotationDataSelectionFund.MGTE;
            }
            else if (ST_QuotationDataSelectionFund.SMD.NameIs(fundSelectionGroupName))
            {
                fundSelectionGroupCode = (int)ST_QuotationDataSelectionFund.SMD;
            }
            else
            {
                throw new Exception("Invalid GIR Fund Selection Group: " + fundSelectionGroupName);
            }

            return fundSelectionGroupCode;
        }

        /// <summary>
        /// Despite its name, this is used for the income frequency on output; codes outside 0 to 3
        /// throw.
        /// </summary>
        private static ST_Frequency GetIpmlPremiumFrequency(int girFrequency)
        {
            ST_Frequency frequency = ST_Frequency.Single;

            switch (girFrequency)
            {
                case 0:
                    frequency = ST_Frequency.Single;
                    break;
                case 1:
                    frequency = ST_Frequency.Monthly;
                    break;
                case 2:
                    frequency = ST_Frequency.Quarterly;
                    break;
                case 3:
                    frequency = ST_Frequency.Annual;
                    break;
                default:
                    throw new Exception("Invalid GIR Premium Frequency: " + girFrequency.ToString());
            }

            return frequency;
        }
    }
}
