/*
 * Translates between the IpML document model and the GFV calculator's input and quote objects, in
 * both directions. GetQuoteInput reads the first life, policy owner, product dates, benefit,
 * premium and keyed quotation data out of IpML, and turns IpML names into calculator codes through
 * the private GetGfv* helpers. WriteInputToIpML goes the other way with the GetIpml* helpers, and
 * WriteQuoteToIpML appends the calculated results and validation messages. The forward and reverse
 * helpers are written as pairs, so a value read in and written back should land on the same IpML
 * value. Every helper throws a plain Exception on a value it does not list, so an unsupported
 * option stops the mapping rather than being defaulted.
 */
using System;
using SyraNor.IpML.Constants;
using SyraNor.IpML.Domain;
using SyraNor.IpML.Handler.Utility;
using SyraNor.IpML.Handler.Extension;
using SyraNor.IpML.Handler.Contact;
using SyraNor.IpML.Handler.Validation;
using SyraNor.Quotes.QuariNia.Products.GFV;
using SyraNor.Quotes.QuariNia.Enums;

namespace SyraNor.IpML.Handler.Products.GFV
{
    internal static class GFVMapper
    {
        /// <summary>
        /// Builds a calculator input whose product id comes from the caller. The benefit amount is
        /// read before the premium so that, on a premium basis, the premium amount overwrites it.
        /// On a benefit basis the benefit's frequency must be Monthly or Annual. A missing
        /// MonthlyBenefit leaves the frequency empty, which makes GetGfvCalculationBasis throw for
        /// a Benefit basis.
        /// </summary>
        public static GFV_Input GetQuoteInput(IpML.Domain.IpML ipml, Calculator_Types productId)
        {
            GFV_Input quote_Input = new GFV_Input(productId);
            Person lifeAssured = IpMLUtils.GetFirstLife(ipml);

            ClientMapper.PersonToClient(lifeAssured, quote_Input.LifeAssured);
            ClientMapper.PopulatePolicyOwner(ipml, quote_Input.PolicyOwner);

            quote_Input.PolicyStartDate = ipml.product.policyStartDate;
            Benefit calculationBasisBenefit = IpMLUtils.GetBenefit(ipml, ST_ProductBenefitType.MonthlyBenefit);
            // Stays empty when no MonthlyBenefit exists; in that case only a Premium basis can be
            // mapped.
            string frequency = string.Empty;
            if (calculationBasisBenefit != null)
            {
                quote_Input.CalculationBasisAmount = IpMLUtils.GetBenefitAmount(calculationBasisBenefit);
                frequency = calculationBasisBenefit.frequency;
            }
            quote_Input.CalculationBasis = GetGfvCalculationBasis(ipml.product.calculationBasis.type, frequency);

            // Without a periodic premium, the premium frequency keeps the input's default, and a
            // Premium basis keeps whatever benefit amount was read above.
            Premium premium = IpMLUtils.GetPremium(ipml, ST_ProductPremiumType.PeriodicPremium);
            if (premium != null)
            {
                quote_Input.PremiumFrequency = GetGfvPremiumFrequency(premium.frequency);

                // On a premium basis the calculator works from the premium, so its amount replaces
                // the benefit amount set earlier.
                if (quote_Input.CalculationBasis == (int)eCalulationMethod.OPTIONAL_SPR)
                {
                    quote_Input.CalculationBasisAmount = IpMLUtils.GetPremiumAmount(premium);
                }
            }

            quote_Input.RetirementAge = ipml.product.policyDuration.retirementAge;
            quote_Input.LifeLongCover = ipml.product.policyDuration.lifeLong;

            // Each entry is tested against every id, so a duplicate id simply overwrites the
            // earlier value. The casts unbox kv.value: the deferred period and post-claim
            // escalation must be stored as boxed short values and the coverage as a string, or an
            // InvalidCastException is thrown.
            foreach (KeyValue kv in ipml.product.quotationData)
            {
                if (ST_QuotationDataId.Coverage.NameIs(kv.id))
                {
                    quote_Input.LifeAssured.OccupationDetails.OccupationGroup = GetGfvOccupationGroup((string)kv.value);
                }

                if (ST_QuotationDataId.DeferredPeriod.NameIs(kv.id))
                {
                    // The value is in months, e.g. 12, which GetGfvDeferredPeriod turns into
                    // PolicyOptions.TwoYears; both the raw months and the code are kept.
                    quote_Input.DeferredPeriod = (short)kv.value;
                    quote_Input.DeferredPeriodCode = GetGfvDeferredPeriod(quote_Input.DeferredPeriod);
                }

                if (ST_QuotationDataId.PreclaimIndexation.NameIs(kv.id))
                {
                    // The value is converted to text and parsed as a double, so a stored short 3
                    // becomes "3" and then 3.0, which gives eIndexation.Premium. The flag on the
                    // next line is true only when the resulting code is positive.
                    quote_Input.PreClaimIndexationCode = GetGfvPreClaimIndexationCode(kv.value.ToString());
                    quote_Input.PreClaimIndexation = quote_Input.PreClaimIndexationCode > 0;
                }

                if (ST_QuotationDataId.PostclaimEscalation.NameIs(kv.id))
                {
                    quote_Input.PostClaimEscalation = GetGfvPostClaimEscalation((short)kv.value);
                }

            }

            // An unsupported commission id throws here, after all other fields have already been
            // mapped.
            quote_Input.BrokerCommissionCode = GetGFVBrokerCommissionCode(ipml.product.commissionID);

            return quote_Input;
        }

        /// <summary>
        /// Output results are written only when the calculation produced output, but validation
        /// results are written in every case, so a failed quote still reports its messages. The
        /// final premium reuses the input's premium frequency, and the final benefit is always
        /// recorded as monthly.
        /// </summary>
        public static void WriteQuoteToIpML(GFV_Quote quote, IpML.Domain.IpML ipml)
        {
            if (quote.Output != null)
            {
                IpMLUtils.AddPremium(ipml, ST_ProductPremiumType.FinalPremium, GetIpmlPremiumFrequency(quote.Input.PremiumFrequency), quote.Output.NetFreqPremium);
                IpMLUtils.AddBenefit(ipml, ST_ProductBenefitType.Final, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.FirstLife, quote.Output.MonthlyBenefit, true, true, null, null, ST_QuotationDataIncomeFrequency.Monthly.EnumName());
                ipml.product.policyEndDate = quote.Input.PolicyEndDate;
                ipml.product.policyEndDateSpecified = true;
            }

            ValidationResultMapper.WriteValidationResults(quote, ipml);
        }

        /// <summary>
        /// Rebuilds the IpML input side from a calculator input. It sets the applicant and first
        /// life, then assigns a new Product that replaces whatever ipml.product held, then adds
        /// premium, benefit and quotation data entries. A Premium basis writes the amount as the
        /// periodic premium. A Benefit basis writes a periodic premium without an amount and puts
        /// the amount on a MonthlyBenefit, whose frequency comes from the basis code.
        /// </summary>
        public static void WriteInputToIpML(GFV_Quote quote, IpML.Domain.IpML ipml)
        {
            ClientMapper.SetApplicant(ipml, quote.Input.PolicyOwner);
            ClientMapper.SetLifeAssured(ipml, quote.Input.LifeAssured, ST_LifeAssuredType.FirstLife);

            Product product = new Product();
            ipml.product = product;

            product.name = ST_ProductName.GFV.EnumName();
            product.version = "1.20";

            // The start date is copied only when present; otherwise the new Product keeps its
            // default.
            if (quote.Input.PolicyStartDate != null)
            {
                product.policyStartDate = quote.Input.PolicyStartDate.Value;
            }

            product.policyDuration = new Duration();
            product.policyDuration.retirementAge = quote.Input.RetirementAge;
            product.policyDuration.retirementAgeSpecified = true;
            product.policyDuration.lifeLong = quote.Input.LifeLongCover;
            product.policyDuration.lifeLongSpecified = true;

            product.calculationBasis = new CalculationBasis();
            // GetIpmlCalculationBasis folds both MBR_M and MBR_A into Benefit. The monthly or
            // annual distinction survives only through GetIpmlIncomeFrequency on the benefit
            // below.
            ST_ProductCalculationBasisType calculationBasis = GetIpmlCalculationBasis(quote.Input.CalculationBasis);
            product.calculationBasis.type = calculationBasis.EnumName();

            if (calculationBasis == ST_ProductCalculationBasisType.Premium)
            {
                IpMLUtils.AddPremium(ipml, ST_ProductPremiumType.PeriodicPremium, GetIpmlPremiumFrequency(quote.Input.PremiumFrequency), quote.Input.CalculationBasisAmount);
            }
            else if (calculationBasis == ST_ProductCalculationBasisType.Benefit)
            {
                IpMLUtils.AddPremium(ipml, ST_ProductPremiumType.PeriodicPremium, GetIpmlPremiumFrequency(quote.Input.PremiumFrequency));
                IpMLUtils.AddBenefit(ipml, ST_ProductBenefitType.MonthlyBenefit, quote.Input.LifeAssured.ClientReference, ST_LifeAssuredType.FirstLife, quote.Input.CalculationBasisAmount, true, true, null, null, GetIpmlIncomeFrequency(quote.Input.CalculationBasis).EnumName());
            }

            // Each code goes back to the raw quotation value that GetQuoteInput accepts: the
            // deferred period in months as a short, the occupation group name, pre-claim
            // indexation 0 or 3 as a short, and post-claim escalation 0 or 1 as a short. These
            // types match the unboxing and parsing on the read side.
            IpMLUtils.AddQuotationData(ipml, ST_QuotationDataId.DeferredPeriod, GetIpmlDeferredPeriod(quote.Input.DeferredPeriodCode));
            IpMLUtils.AddQuotationData(ipml, ST_QuotationDataId.Coverage, GetIpmlOccupationGroup(quote.Input.LifeAssured.OccupationDetails.OccupationGroup).EnumName());
            IpMLUtils.AddQuotationData(ipml, ST_QuotationDataId.PreclaimIndexation, GetIpmlPreClaimIndexation(quote.Input.PreClaimIndexationCode));
            IpMLUtils.AddQuotationData(ipml, ST_QuotationDataId.PostclaimEscalation, GetIpmlPostClaimEscalation(quote.Input.PostClaimEscalation));
        }

        /// <summary>
        /// Only Non and CV5X6 are accepted for GFV; any other commission id throws.
        /// </summary>
        private static CommissionOptions GetGFVBrokerCommissionCode(CommissionIDType surrenderCommission)
        {
            CommissionOptions surrenderCommissionCode = CommissionOptions.None;
            if (surrenderCommission == CommissionIDType.Non)
            {
                surrenderCommissionCode = CommissionOptions.NonSelected;
            }
            else if (surrenderCommission == CommissionIDType.CV5X6)
            {
                surrenderCommissionCode = CommissionOptions.V5X6;
            }
            else
            {
                throw new Exception("Invalid GFV Commission Surrender: " + surrenderCommission.ToString());
            }

            return surrenderCommissionCode;
        }

        /// <summary>
        /// Premium maps to OPTIONAL_SPR whatever the frequency. Benefit needs the benefit frequency
        /// to choose MBR_M for Monthly or MBR_A for Annual. The -1 start value is never returned,
        /// because every unmatched case throws.
        /// </summary>
        private static int GetGfvCalculationBasis(string calculationBasisName, string incomeFrequency)
        {
            int calculationBasisCode = -1;

            if (ST_ProductCalculationBasisType.Premium.NameIs(calculationBasisName))
            {
                calculationBasisCode = (int)eCalulationMethod.OPTIONAL_SPR;
            }
            else if (ST_ProductCalculationBasisType.Benefit.NameIs(calculationBasisName))
            {
                if (ST_QuotationDataIncomeFrequency.Monthly.NameIs(incomeFrequency))
                {
                    calculationBasisCode = (int)eCalulationMethod.MBR_M;
                }
                else if (ST_QuotationDataIncomeFrequency.Annual.NameIs(incomeFrequency))
                {
                    calculationBasisCode = (int)eCalulationMethod.MBR_A;
                }
                else
                {
                    throw new Exception("Invalid GFV Benefit Frequency: " + incomeFrequency);
                }
            }
            else
            {
                throw new Exception("Invalid GFV Calculation Basis: " + calculationBasisName);
            }

            return calculationBasisCode;
        }

        /// <summary>
        /// Accepts Single, Monthly, Quarterly and Annual, and any other name throws.
        /// GetIpmlPremiumFrequency is its reverse.
        /// </summary>
        private static int GetGfvPremiumFrequency(string premiumFrequencyName)
        {
            int premiumFrequencyCode = -1;

            if (ST_Frequency.Single.NameIs(premiumFrequencyName))
            {
                premiumFrequencyCode = (int)PaymentFrequencyOption.Lump_Sum;
            }
            else if (ST_Frequency.Monthly.NameIs(premiumFrequencyName))
            {
                premiumFrequencyCode = (int)PaymentFrequencyOption.Monthly;
            }
            else if (ST_Frequency.Quarterly.NameIs(premiumFrequencyName))
            {
                premiumFrequencyCode = (int)PaymentFrequencyOption.Quaterly;
            }
            else if (ST_Frequency.Annual.NameIs(premiumFrequencyName))
            {
                premiumFrequencyCode = (int)PaymentFrequencyOption.Annual;
            }
            else
            {
                throw new Exception("Invalid GFV Premium Frequency: " + premiumFrequencyName);
            }

            return premiumFrequencyCode;
        }

        /// <summary>
        /// Accepts only the numbers 0 and 3. For example, "0" gives eIndexation.Yes and "3.0" gives
        /// eIndexation.Premium. Any other number throws, and text that does not parse as a double
        /// fails inside double.Parse before the check is reached.
        /// </summary>
        private static int GetGfvPreClaimIndexationCode(string indexationValue)
        {
            int preClaimIndexationCode = -1;

            double indexation = double.Parse(indexationValue);

            if (indexation == 0.0)
            {
                preClaimIndexationCode = (int)eIndexation.Yes;
            }
            else if (indexation == 3.0)
            {
                preClaimIndexationCode = (int)eIndexation.Premium;
            }
            else
            {
                throw new Exception("Invalid GFV Pre-claim Indexation: " + indexationValue.ToString());
            }

            return preClaimIndexationCode;
        }

        /// <summary>
        /// Turns the short 0 or 1 into the string "0" or "1"; GetIpmlPostClaimEscalation converts
        /// it back.
        /// </summary>
        private static string GetGfvPostClaimEscalation(short escalationValue)
        {
            string postClaimEscalation = string.Empty;

            if (escalationValue == 0)
            {
                postClaimEscalation = "0";
            }
            else if (escalationValue == 1)
            {
                postClaimEscalation = "1";
            }
            else
            {
                throw new Exception("Invalid GFV Post-claim Escalation: " + escalationValue.ToString());
            }

            return postClaimEscalation;
        }

        /// <summary>
        /// Takes the period in months: 0, 6 and 12 map to None, OneYear and TwoYears, and any other
        /// month count throws.
        /// </summary>
        private static int GetGfvDeferredPeriod(int deferredPeriod)
        {
            int deferredPeriodCode = -1;

            if (deferredPeriod == 0)
            {
                deferredPeriodCode = (int)PolicyOptions.None;
            }
            else if (deferredPeriod == 6)
            {
                deferredPeriodCode = (int)PolicyOptions.OneYear;
            }
            else if (deferredPeriod == 12)
            {
                deferredPeriodCode = (int)PolicyOptions.TwoYears;
            }
            else
            {
                throw new Exception("Invalid GFV Deferred Period: " + deferredPeriod.ToString());
            }

            return deferredPeriodCode;
        }

        /// <summary>
        /// Starts from Calculator_Constants.None, but that value is never returned, because an
        /// unmatched name throws. Groups 1, 2 and 3 map to DisabilityWage32, DisabilityWage68 and
        /// DisabilityWage90; GetIpmlOccupationGroup does the reverse.
        /// </summary>
        private static int GetGfvOccupationGroup(string occupationGroupName)
        {
            int occupationGroupCode = (int)Calculator_Constants.None;

            if (ST_QuotationDataOccupationalGroup.OccGrp1.NameIs(occupationGroupName))
            {
                //OccGrp1
                occupationGroupCode = (int)Calculator_Constants.DisabilityWage32;
            }
            else if (ST_QuotationDataOccupationalGroup.OccGrp2.NameIs(occupationGroupName))
            {
                //OccGrp2
                occupationGroupCode = (int)Calculator_Constants.DisabilityWage68;
            }
            else if (ST_QuotationDataOccupationalGroup.OccGrp3.NameIs(occupationGroupName))
            {
                //OccGrp3
                occupationGroupCode = (int)Calculator_Constants.DisabilityWage90;
            }
            else
            {
                throw new Exception("Invalid GFV Occupation Group: " + occupationGroupName);
            }

            return occupationGroupCode;
        }

        /// <summary>
        /// Compares against the literal codes 0 to 3, not PaymentFrequencyOption members, and gives
        /// Single, Monthly, Quarterly and Annual in that order; other codes throw.
        /// </summary>
        private static ST_Frequency GetIpmlPremiumFrequency(int gfvFrequency)
        {
            ST_Frequency frequency = ST_Frequency.Single;

            switch (gfvFrequency)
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
                    throw new Exception("Invalid GFV Premium Frequency: " + gfvFrequency.ToString());
            }

            return frequency;
        }

        /// <summary>
        /// Used only by WriteInputToIpML. Any code other than MBR_M, MBR_A or OPTIONAL_SPR throws.
        /// </summary>
        private static ST_ProductCalculationBasisType GetIpmlCalculationBasis(int calculationBasisCode)
        {
            ST_ProductCalculationBasisType calculationBasis = ST_ProductCalculationBasisType.Benefit;

            if (calculationBasisCode == (int)eCalulationMethod.MBR_M)
            {
                calculationBasis = ST_ProductCalculationBasisType.Benefit;
            }
            else if (calculationBasisCode == (int)eCalulationMethod.MBR_A)
            {
                calculationBasis = ST_ProductCalculationBasisType.Benefit;
            }
            else if (calculationBasisCode == (int)eCalulationMethod.OPTIONAL_SPR)
            {
                calculationBasis = ST_ProductCalculationBasisType.Premium;
            }
            else
            {
                throw new Exception("Invalid GFV Calculation Basis Code: " + calculationBasisCode.ToString());
            }

            return calculationBasis;
        }

        /// <summary>
        /// Called only for a Benefit basis; an OPTIONAL_SPR code reaching here would throw.
        /// </summary>
        private static ST_QuotationDataIncomeFrequency GetIpmlIncomeFrequency(int calculationBasisCode)
        {
            ST_QuotationDataIncomeFrequency frequency = ST_QuotationDataIncomeFrequency.Monthly;

            if (calculationBasisCode == (int)eCalulationMethod.MBR_M)
            {
                frequency = ST_QuotationDataIncomeFrequency.Monthly;
            }
            else if (calculationBasisCode == (int)eCalulationMethod.MBR_A)
            {
                frequency = ST_QuotationDataIncomeFrequency.Annual;
            }
            else
            {
                throw new Exception("Invalid GFV Calculation Basis Code: " + calculationBasisCode.ToString());
            }

            return frequency;
        }

        /// <summary>
        /// Works on the raw codes 0, 1 and 2 and returns the month counts 0, 6 and 12, which are
        /// the values GetGfvDeferredPeriod accepts.
        /// </summary>
        private static short GetIpmlDeferredPeriod(int deferredPeriodCode)
        {
            short deferredPeriod = -1;

            if (deferredPeriodCode == 0)
            {
                deferredPeriod = 0;
            }
            else if (deferredPeriodCode == 1)
            {
                deferredPeriod = 6;
            }
            else if (deferredPeriodCode == 2)
            {
                deferredPeriod = 12;
            }
            else
            {
                throw new Exception("Invalid GFV Deferred Period Code: " + deferredPeriodCode.ToString());
            }

            return deferredPeriod;
        }

        /// <summary>
        /// Reverse of GetGfvOccupationGroup; the caller writes the returned member's name as the
        /// coverage quotation data.
        /// </summary>
        private static ST_QuotationDataOccupationalGroup GetIpmlOccupationGroup(int occupationGroupCode)
        {
            ST_QuotationDataOccupationalGroup occupationGroup = ST_QuotationDataOccupationalGroup.OccGrp1;

            if (occupationGroupCode == (int)Calculator_Constants.DisabilityWage32)
            {
                occupationGroup = ST_QuotationDataOccupationalGroup.OccGrp1;
            }
            else if (occupationGroupCode == (int)Calculator_Constants.DisabilityWage68)
            {
                occupationGroup = ST_QuotationDataOccupationalGroup.OccGrp2;
            }
            else if (occupationGroupCode == (int)Calculator_Constants.DisabilityWage90)
            {
                occupationGroup = ST_QuotationDataOccupationalGroup.OccGrp3;
            }
            else
            {
                throw new Exception("Invalid GFV Occupation Group Code: " + occupationGroupCode.ToString());
            }

            return occupationGroup;
        }

        /// <summary>
        /// Returns 0 for eIndexation.Yes and 3 for eIndexation.Premium, which
        /// GetGfvPreClaimIndexationCode parses back into the same codes.
        /// </summary>
        private static short GetIpmlPreClaimIndexation(int indexationCode)
        {
            short preClaimIndexation = -1;

            if (indexationCode == (int)eIndexation.Yes)
            {
                preClaimIndexation = 0;
            }
            else if (indexationCode == (int)eIndexation.Premium)
            {
                preClaimIndexation = 3;
            }
            else
            {
                throw new Exception("Invalid GFV Pre-claim Indexation Code: " + indexationCode.ToString());
            }

            return preClaimIndexation;
        }

        /// <summary>
        /// Compares strings with ==, so only exactly "0" or "1" is accepted.
        /// </summary>
        private static short GetIpmlPostClaimEscalation(string escalationCode)
        {
            short postClaimEscalation = -1;

            if (escalationCode == "0")
            {
                postClaimEscalation = 0;
            }
            else if (escalationCode == "1")
            {
                postClaimEscalation = 1;
            }
            else
            {
                throw new Exception("Invalid GFV Post-claim Escalation Code: " + escalationCode);
            }

            return postClaimEscalation;
        }
    }
}
