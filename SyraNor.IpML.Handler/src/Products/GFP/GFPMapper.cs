/*
 * Converts between the IpML document model and the GFV quote calculator, in both directions.
 * GetQuoteInput reads clients, benefits, the quote premium, policy duration and quotation data out
 * of an IpML and builds a GFV_Input, turning IpML names and values into the calculator's integer
 * or string codes through the GetGfv helpers. WriteInputToIpML rebuilds the IpML product from a
 * quote's input through the inverse GetIpml helpers, and WriteQuoteToIpML adds the calculated
 * sales premium and benefits plus validation results. The helper pairs invert each other; for
 * example, a deferred period of 6 becomes code 1 and code 1 becomes 6 again. Unrecognised values
 * make the translation helpers throw a plain Exception instead of falling back to a default.
 */
using System;
using SyraNor.IpML.Handler.Contact;
using SyraNor.IpML.Handler.Extension;

using Domain = SyraNor.IpML.Domain;
using Constants = SyraNor.IpML.Constants;
using QuotesDomain = SyraNor.Quotes.QuariNia;
using Utils = SyraNor.IpML.Handler.Utility.IpMLUtils;

namespace SyraNor.IpML.Handler.Products.GFP
{
    /// <summary>
    /// Holds no state: every member is static and works only on the objects passed in, so calls
    /// from different threads on different documents do not share data here.
    /// </summary>
    static class GFPMapper
    {
        /// <summary>
        /// Builds a new calculator input from scratch. Steps that find no matching benefit or
        /// premium leave the input's constructed values in place. The calculation basis is set
        /// before the premium block because that block reads CalculationBasis and, for the premium
        /// basis, replaces CalculationBasisAmount. Invalid names or codes anywhere in the IpML end
        /// the mapping with an exception.
        /// </summary>
        public static QuotesDomain.Products.GFV.GFV_Input GetQuoteInput(Domain.IpML ipml, QuotesDomain.Enums.Calculator_Types productId)
        {
            // The product id is passed straight to the input's constructor and is not otherwise
            // used here.
            QuotesDomain.Products.GFV.GFV_Input quoteInput = new QuotesDomain.Products.GFV.GFV_Input(productId);

            // Set the life assured client
            Domain.Person la = Utils.GetFirstLife(ipml);
            ClientMapper.PersonToClient(la, quoteInput.LifeAssured);

            // Set the policy owner client
            ClientMapper.PopulatePolicyOwner(ipml, quoteInput.PolicyOwner);
            quoteInput.PolicyStartDate = ipml.product.policyStartDate;

            // Set the Calculation Basis and Amount
            Domain.Benefit calcBasisBenefit = Utils.GetBenefit(ipml, Constants.ST_ProductBenefitType.PI);
            // Stays empty when there is no PI benefit, so a Benefit calculation basis would then
            // reach the frequency check with an empty string, while a Premium basis ignores this
            // value.
            string calihcrnBenefitFrequency = string.Empty;
            if (calcBasisBenefit != null)
            {
                quoteInput.CalculationBasisAmount = Utils.GetBenefitAmount(calcBasisBenefit);
                calihcrnBenefitFrequency = calcBasisBenefit.frequency;
            }
            // For example, type Premium gives 2, type Benefit with a monthly PI benefit gives 0,
            // and Benefit with a quarterly one gives 1. Any other name or frequency throws.
            quoteInput.CalculationBasis = GetGfvCalculationBasis(ipml.product.calculationBasis.type, calihcrnBenefitFrequency);


            // Set the critical illness benefit
            Domain.Benefit ciBenefit = Utils.GetBenefit(ipml, Constants.ST_ProductBenefitType.CI);
            if (ciBenefit != null)
            {
                quoteInput.CriticalIllnessBenefit.SumAssured = Convert.ToDouble(Utils.GetBenefitAmount(ciBenefit));
                // A benefit counts as present when it is flagged selected or has a positive
                // amount. An unselected benefit with an amount of 100 still gets HasBenefit true;
                // an unselected one with 0 gets false.
                if (ciBenefit.selected || quoteInput.CriticalIllnessBenefit.SumAssured > 0)
                {
                    quoteInput.CriticalIllnessBenefit.HasBenefit = true;
                }
                else
                {
                    quoteInput.CriticalIllnessBenefit.HasBenefit = false;
                }
            }

            // Set the long term care benefit
            Domain.Benefit ltcBenefit = Utils.GetBenefit(ipml, Constants.ST_ProductBenefitType.GLTC);
            if (ltcBenefit != null)
            {
                quoteInput.LongTermCareBenefit.SumAssured = Utils.GetBenefitAmount(ltcBenefit);
                // Same rule as for critical illness: selected or a positive sum assured turns the
                // benefit on.
                if (ltcBenefit.selected || quoteInput.LongTermCareBenefit.SumAssured > 0)
                {
                    quoteInput.LongTermCareBenefit.HasBenefit = true;
                }
                else
                {
                    quoteInput.LongTermCareBenefit.HasBenefit = false;
                }
            }

            // Set the premium frequency
            var premium = Utils.GetPremium(ipml, Constants.ST_ProductPremiumType.QUOTE);
            if (premium != null)
            {
                // Frequency names map to calculator codes A=0, M=1, Q=2, S=3; any other name
                // throws.
                quoteInput.PremiumFrequency = GetGfvPremiumFrequency(premium.frequency);

                // If Calculation Basis is Premium
                if (quoteInput.CalculationBasis == 2)
                {
                    quoteInput.CalculationBasisAmount = Utils.GetPremiumAmount(premium);
                }
            }

            // Set the retirement age and life long cover
            quoteInput.RetirementAge = ipml.product.policyDuration.retirementAge;
            // Retirement age and life long cover are copied as they are; a missing policyDuration
            // object causes a NullReferenceException here.
            quoteInput.LifeLongCover = ipml.product.policyDuration.lifeLong;

            // Look for quotation data
            foreach (var objData in ipml.product.quotationData)
            {
                // Set the occupation group
                if (Constants.ST_QuotationDataId.OCCUPATION.NameIs(objData.id))
                {
                    // The value must hold a string for this cast to succeed; names OPT1, OPT2 and
                    // OPT3 become groups 1, 2 and 3.
                    quoteInput.LifeAssured.OccupationDetails.OccupationGroup = GetGfvOccupationGroup((string)objData.value);
                }

                // Set the deferred period
                if (Constants.ST_QuotationDataId.DP.NameIs(objData.id))
                {
                    // This unboxing cast succeeds only when the value holds a short. The raw
                    // period is kept alongside the code derived from it.
                    quoteInput.DeferredPeriod = (short)objData.value;
                    // Only 0, 6 and 12 are accepted and become codes 0, 1 and 2.
                    quoteInput.DeferredPeriodCode = GetGfvDeferredPeriod(quoteInput.DeferredPeriod);
                }

                // Set the pre-claim indexation
                if (Constants.ST_QuotationDataId.GI.NameIs(objData.id))
                {
                    // The value is turned to text and parsed as a double, so both "3" and "3.0"
                    // give code 1, and "0" gives code 0.
                    quoteInput.PreClaimIndexationCode = GetGfvPreClaimIndexationCode(objData.value.ToString());
                    // The flag is true only for code 1, since the only other accepted code is 0.
                    quoteInput.PreClaimIndexation = (quoteInput.PreClaimIndexationCode > 0) ? true : false;
                }

                // Set the post-claim escalation
                if (Constants.ST_QuotationDataId.PHI.NameIs(objData.id))
                {
                    // Short 0 or 1 becomes the text "0" or "1"; other values throw.
                    quoteInput.PostClaimEscalation = GetGfvPostClaimEscalation((short)objData.value);
                }
            }

            //new GFP commission changes

            quoteInput.BrokerCommissionCode = GetGFPBrokerCommissionCode(ipml.product.commissionID);

            // The caller receives a fully built input; nothing here runs the calculation.
            return quoteInput;
        }

        /// <summary>
        /// Item1 to Item6 map to Surrender1 to Surrender6, Item7 to Amount, Item8 to Flat, Item9 to
        /// Graded and Item10 to Nil. Any other value throws, so the default assigned at the start
        /// is never returned.
        /// </summary>
        private static QuotesDomain.Enums.CommissionOptions GetGFPBrokerCommissionCode(Domain.CommissionIDType surrenderCommission)
        {
            QuotesDomain.Enums.CommissionOptions commissionOption = default(QuotesDomain.Enums.CommissionOptions);

            // Surrender
            if (surrenderCommission == Domain.CommissionIDType.Item1)
            {
                commissionOption = QuotesDomain.Enums.CommissionOptions.Surrender1;
            }
            else if (surrenderCommission == Domain.CommissionIDType.Item2)
            {
                commissionOption = QuotesDomain.Enums.CommissionOptions.Surrender2;
            }   
            else if (surrenderCommission == Domain.CommissionIDType.Item3)
            {
                commissionOption = QuotesDomain.Enums.CommissionOptions.Surrender3;
            }
            else if (surrenderCommission == Domain.CommissionIDType.Item4)
            {
                commissionOption = QuotesDomain.Enums.CommissionOptions.Surrender4;
            }   
            else if (surrenderCommission == Domain.CommissionIDType.Item5)
            {
                commissionOption = QuotesDomain.Enums.CommissionOptions.Surrender5;
            }
            else if (surrenderCommission == Domain.CommissionIDType.Item6)
            {
                commissionOption = QuotesDomain.Enums.CommissionOptions.Surrender6;
            }


            // Amount
            else if (surrenderCommission == Domain.CommissionIDType.Item7)
            {
                commissionOption = QuotesDomain.Enums.CommissionOptions.Amount;
            }

            // Flat
            else if (surrenderCommission == Domain.CommissionIDType.Item8)
            {
                commissionOption = QuotesDomain.Enums.CommissionOptions.Flat;
            }

            // Graded
            else if (surrenderCommission == Domain.CommissionIDType.Item9)
            {
                commissionOption = QuotesDomain.Enums.CommissionOptions.Graded;
            }

            // Nil
            else if (surrenderCommission == Domain.CommissionIDType.Item10)
            {
                commissionOption = QuotesDomain.Enums.CommissionOptions.Nil;
            }
            else
            {
                throw new Exception("Invalid GFP Commission Surrender: " + surrenderCommission.ToString());
            }

            return commissionOption;
        }

        /// <summary>
        /// A null Output marks a quote that produced no result; in that case only the validation
        /// results are written. The premium frequency comes from the quote's input, not its output.
        /// </summary>
        public static void WriteQuoteToIpML(QuotesDomain.Products.GFV.GFV_Quote quote, Domain.IpML ipml)
        {
            // Only on a successful quote
            if (quote.Output != null)
            {
                // Adds the sales premium. For example, input frequency code 1 is written back as M
                // with the calculated net premium for that frequency.
                Utils.AddPremium(ipml,
                                Constants.ST_ProductPremiumType.SALES,
                                GetIpmlPremiumFrequency(quote.Input.PremiumFrequency),
                                quote.Output.NetFreqPremium);


                // The sales PI benefit is always written with a monthly income frequency and the
                // calculated monthly benefit, whatever basis the quote used.
                Utils.AddBenefit(ipml,
                                Constants.ST_ProductBenefitType.PI_SALES,
                                quote.Input.LifeAssured.ClientReference,
                                Constants.ST_LifeAssuredType.Primary,
                                quote.Output.MonthlyBenefit,
                                true,
                                true,
                                null,
                                null,
                                Constants.ST_QuotationDataIncomeFrequency.monthly.EnumName());

 // When the output has no critical illness benefit the amount is written as 0, and the present
 // flag follows HasBenefit; the double sum assured is converted to decimal.
 Utils.AddBenefit(ipml,
                                Constants.ST_ProductBenefitType.CI_SALES,
                                quote.Input.LifeAssured.ClientReference,
                                Constants.ST_LifeAssuredType.Primary,
                               quote.Output.CriticalIllnessBenefit.HasBenefit ? Convert.ToDecimal(quote.Output.CriticalIllnessBenefit.SumAssured) : 0,
                                quote.Output.CriticalIllnessBenefit.HasBenefit,
                                true);

 // Same pattern as critical illness, using the long term care output amount without conversion.
 Utils.AddBenefit(ipml,
                               Constants.ST_ProductBenefitType.GLTC_SALES,
                               quote.Input.LifeAssured.ClientReference,
                               Constants.ST_LifeAssuredType.Primary,
                               quote.Output.LongTermCareBenefit.HasBenefit ? quote.Output.LongTermCareBenefit.SumAssured : 0,
                               quote.Output.LongTermCareBenefit.HasBenefit,
                               true);



                // Policy End Date
                ipml.product.policyEndDate = quote.Input.PolicyEndDate;
                // The Specified flag is set together with the value so the end date is treated as
                // present in the product.
                ipml.product.policyEndDateSpecified = true;
            }

            // Write validation errors and warnings
            IpML.Handler.Validation.ValidationResultMapper.WriteValidationResults(quote, ipml);
        }

        /// <summary>
        /// The purpose of this method is to populate the IPML with any 
        /// information that is input to the calculator at quote time.
        /// </summary>
        public static void WriteInputToIpML(QuotesDomain.Products.GFV.GFV_Quote quote, Domain.IpML ipml)
        {
            // Set the quoting client and owner
            ClientMapper.SetApplicant(ipml, quote.Input.PolicyOwner);
            // Client data is written before the product is created; the life assured is recorded
            // as the primary life.
            ClientMapper.SetLifeAssured(ipml, quote.Input.LifeAssured, Constants.ST_LifeAssuredType.Primary);


            // Create the product hierarchy
            Domain.Product product = new Domain.Product();
            // The new Product replaces any existing ipml.product. Calling this after
            // WriteQuoteToIpML would therefore discard the policy end date written there.
            ipml.product = product;
            product.name = Constants.ST_ProductName.GFP.EnumName();
            product.version = "1.20";

            // When the input has no start date, the product's start date is left at its default
            // value.
            if (quote.Input.PolicyStartDate != null)
            {
                product.policyStartDate = quote.Input.PolicyStartDate.Value;
            }

            // Create the policy duration object
            product.policyDuration = new Domain.Duration();
            product.policyDuration.retirementAge = quote.Input.RetirementAge;
            // Both duration values are written together with Specified flags set, so they count as
            // present even when they hold default values.
            product.policyDuration.retirementAgeSpecified = true;
            product.policyDuration.lifeLong = quote.Input.LifeLongCover;
            product.policyDuration.lifeLongSpecified = true;

            // Set the calc basis
            product.calculationBasis = new Domain.CalculationBasis();
            // Codes 0 and 1 both give Benefit and code 2 gives Premium; any other code throws
            // before the product is filled further.
            Constants.ST_ProductCalculationBasisType calcBasis = GetIpmlCalculationBasis(quote.Input.CalculationBasis);
            product.calculationBasis.type = calcBasis.EnumName();

            // Depending on the calc basis, set the benefit/premium amounts
            if (calcBasis == Constants.ST_ProductCalculationBasisType.Premium)
            {
                Utils.AddPremium(ipml,
                                Constants.ST_ProductPremiumType.QUOTE,
                                GetIpmlPremiumFrequency(quote.Input.PremiumFrequency),
                                quote.Input.CalculationBasisAmount);
            }
            else if (calcBasis == Constants.ST_ProductCalculationBasisType.Benefit)
            {
                // Set the frequency the same as the premium
                Utils.AddPremium(ipml,
                                Constants.ST_ProductPremiumType.QUOTE,
                                GetIpmlPremiumFrequency(quote.Input.PremiumFrequency));

                // The income frequency is recovered from the calculation basis code, 0 to monthly
                // and 1 to quarterly, which inverts how GetQuoteInput picked the code from the PI
                // benefit's frequency.
                Utils.AddBenefit(ipml,
                                Constants.ST_ProductBenefitType.PI,
                                quote.Input.LifeAssured.ClientReference,
                                Constants.ST_LifeAssuredType.Primary,
                                quote.Input.CalculationBasisAmount,
                                true,
                                true,
                                null,
                                null,
                                GetIpmlIncomeFrequency(quote.Input.CalculationBasis).EnumName());


                // An absent critical illness benefit is written with amount 0 and its flag false,
                // so it is kept in the IpML rather than left out.
                Utils.AddBenefit(ipml,
                                Constants.ST_ProductBenefitType.CI,
                                quote.Input.LifeAssured.ClientReference,
                                Constants.ST_LifeAssuredType.Primary,
                                quote.Input.CriticalIllnessBenefit.HasBenefit ? Convert.ToDecimal(quote.Input.CriticalIllnessBenefit.SumAssured) : 0.0M,
                                quote.Input.CriticalIllnessBenefit.HasBenefit,
                                true,
                                null,
                                null,
                                Constants.ST_QuotationDataIncomeFrequency.monthly.EnumName());
                // Long term care follows the same pattern, and the amount is used as a decimal
                // without conversion.
                Utils.AddBenefit(ipml,
                                Constants.ST_ProductBenefitType.GLTC,
                                quote.Input.LifeAssured.ClientReference,
                                Constants.ST_LifeAssuredType.Primary,
                                quote.Input.LongTermCareBenefit.HasBenefit ? quote.Input.LongTermCareBenefit.SumAssured : 0.0M,
                                quote.Input.LongTermCareBenefit.HasBenefit,
                                true,
                                null,
                                null,
                                Constants.ST_QuotationDataIncomeFrequency.monthly.EnumName());
            }

            // Quotation data
            Utils.AddQuotationData(ipml,
                                Constants.ST_QuotationDataId.DP,
                                GetIpmlDeferredPeriod(quote.Input.DeferredPeriodCode));

            // Quotation data
            Utils.AddQuotationData(ipml,
                                Constants.ST_QuotationDataId.OCCUPATION,
                                GetIpmlOccupationGroup(quote.Input.LifeAssured.OccupationDetails.OccupationGroup).EnumName());

            // Code 1 is written as 3 and code 0 as 0, matching the values GetQuoteInput accepts
            // when it parses this entry.
            Utils.AddQuotationData(ipml,
                                Constants.ST_QuotationDataId.GI,
                                GetIpmlPreClaimIndexation(quote.Input.PreClaimIndexationCode));

            // The calculator's text "0" or "1" is written back as the short 0 or 1.
            Utils.AddQuotationData(ipml,
                                Constants.ST_QuotationDataId.PHI,
                                GetIpmlPostClaimEscalation(quote.Input.PostClaimEscalation));


            // Set commission

            ipml.product.commissionID = CommonMapper.GetIpmlBrokerCommission(quote.Input.BrokerCommissionCode);

        }// end method

        #region Translation Methods

        /// <summary>
        /// The frequency only matters for the Benefit basis. For example, ("Premium", anything)
        /// gives 2, ("Benefit", monthly) gives 0, and ("Benefit", "annual") throws.
        /// GetIpmlCalculationBasis and GetIpmlIncomeFrequency invert this.
        /// </summary>
        private static int GetGfvCalculationBasis(string calculationBasisName, string incomeFrequency)
        {
            // The initial -1 is never returned: each branch either assigns a code or throws.
            int calcBasis = -1;

            if (Constants.ST_ProductCalculationBasisType.Premium.NameIs(calculationBasisName))
            {
                calcBasis = 2;
            }
            else if (Constants.ST_ProductCalculationBasisType.Benefit.NameIs(calculationBasisName))
            {
                if (Constants.ST_QuotationDataIncomeFrequency.monthly.NameIs(incomeFrequency))
                {
                    calcBasis = 0;
                }
                else if (Constants.ST_QuotationDataIncomeFrequency.quarterly.NameIs(incomeFrequency))
                {
                    calcBasis = 1;
                }
                else
                {
                    throw new Exception("Invalid GFP Benefit Frequency: " + incomeFrequency);
                }
            }
            else
            {
                throw new Exception("Invalid GFP Calculation Basis: " + calculationBasisName);
            }

            return calcBasis;
        }


        /// <summary>
        /// Inverse of GetIpmlPremiumFrequency; for example Q gives 2 and code 2 maps back to Q.
        /// </summary>
        private static int GetGfvPremiumFrequency(string premiumFrequencyName)
        {

            int gfvPremiumFrequency = -1;
            if (Constants.ST_Frequency.A.NameIs(premiumFrequencyName))
            {
                gfvPremiumFrequency = 0;
            }
            else if (Constants.ST_Frequency.M.NameIs(premiumFrequencyName))
            {
                gfvPremiumFrequency = 1;
            }
            else if (Constants.ST_Frequency.Q.NameIs(premiumFrequencyName))
            {
                gfvPremiumFrequency = 2;
            }
            else if (Constants.ST_Frequency.S.NameIs(premiumFrequencyName))
            {
                gfvPremiumFrequency = 3;
            }
            else
            {
                throw new Exception("Invalid GFP Premium Frequency: " + premiumFrequencyName);
            }

            return gfvPremiumFrequency;

        } // end GetGfvPremiumFrequency


        /// <summary>
        /// Only values equal to exactly 0 or 3 are accepted. For example, "3" gives 1, "2.5" throws
        /// an Exception, and text that is not a number makes double.Parse throw FormatException
        /// before any check.
        /// </summary>
        private static int GetGfvPreClaimIndexationCode(string indexationValue)
        {
            int retVal = -1;
            double dblIndexValue = double.Parse(indexationValue);

            if (dblIndexValue == 0)
            {
                retVal = 0;
            }
            else if (dblIndexValue == 3)
            {
                retVal = 1;
            }
            else
            {
                throw new Exception("Invalid GFP Pre-claim Indexation: " + indexationValue.ToString());
            }

            return retVal;

        } // end GetGfvPreClaimIndexationCode



        /// <summary>
        /// Returns text rather than a number because the calculator's PostClaimEscalation holds a
        /// string; GetIpmlPostClaimEscalation converts it back.
        /// </summary>
        private static string GetGfvPostClaimEscalation(short escalationValue)
        {
            string xmlValueString = string.Empty;

            if (escalationValue == 0)
            {
                xmlValueString = "0";
            }
            else if (escalationValue == 1)
            {
                xmlValueString = "1";
            }
            else
            {
                throw new Exception("Invalid GFP Post-claim Escalation: " + escalationValue.ToString());
            }

            return xmlValueString;

        } // end GetGfvPostClaimEscalation



        /// <summary>
        /// Accepts only 0, 6 and 12, giving codes 0, 1 and 2; the short value from the caller is
        /// widened to int.
        /// </summary>
        private static int GetGfvDeferredPeriod(int deferredPeriod)
        {
            int gfvDefPeriod = -1;
            if (deferredPeriod == 0)
            {
                gfvDefPeriod = 0;
            }
            else if (deferredPeriod == 6)
            {
                gfvDefPeriod = 1;
            }
            else if (deferredPeriod == 12)
            {
                gfvDefPeriod = 2;
            }
            else
            {
                throw new Exception("Invalid GFP Deferred Period: " + deferredPeriod.ToString());
            }

            return gfvDefPeriod;

        } // end GetGfvDeferredPeriod


        /// <summary>
        /// The initial 0 is never returned: a matching name yields 1 to 3 and anything else throws.
        /// </summary>
        private static int GetGfvOccupationGroup(string occupationGroupName)
        {
            int gfvOccGrp = 0;
            if (Constants.ST_QuotationDataOccupationalGroup.OPT1.NameIs(occupationGroupName))
            {
                gfvOccGrp = 1;
            }
            else if (Constants.ST_QuotationDataOccupationalGroup.OPT2.NameIs(occupationGroupName))
            {
                gfvOccGrp = 2;
            }
            else if (Constants.ST_QuotationDataOccupationalGroup.OPT3.NameIs(occupationGroupName))
            {
                gfvOccGrp = 3;
            }
            else
            {
                throw new Exception("Invalid GFP Occupation Group: " + occupationGroupName);
            }
            return gfvOccGrp;
        } // end GetGfvOccupationGroup


        /// <summary>
        /// Inverse of GetGfvPremiumFrequency; the initial A is always overwritten or the method
        /// throws.
        /// </summary>
        private static Constants.ST_Frequency GetIpmlPremiumFrequency(int gfvFrequency)
        {
            Constants.ST_Frequency ipmlFrequency = Constants.ST_Frequency.A;
            switch (gfvFrequency)
            {
                case 0:
                    ipmlFrequency = Constants.ST_Frequency.A;
                    break;
                case 1:
                    ipmlFrequency = Constants.ST_Frequency.M;
                    break;
                case 2:
                    ipmlFrequency = Constants.ST_Frequency.Q;
                    break;
                case 3:
                    ipmlFrequency = Constants.ST_Frequency.S;
                    break;
                default:
                    throw new Exception("Invalid GFP Premium Frequency: " + gfvFrequency.ToString());
            }
            return ipmlFrequency;
        }


        /// <summary>
        /// Codes 0 and 1 both mean Benefit because they differ only in income frequency, which
        /// GetIpmlIncomeFrequency recovers separately.
        /// </summary>
        private static Constants.ST_ProductCalculationBasisType GetIpmlCalculationBasis(int calculationBasisCode)
        {
            Constants.ST_ProductCalculationBasisType ipmlCalcBasis = Constants.ST_ProductCalculationBasisType.Benefit;
            if (calculationBasisCode == 0)
            {
                ipmlCalcBasis = Constants.ST_ProductCalculationBasisType.Benefit;
            }
            else if (calculationBasisCode == 1)
            {
                ipmlCalcBasis = Constants.ST_ProductCalculationBasisType.Benefit;
            }
            else if (calculationBasisCode == 2)
            {
                ipmlCalcBasis = Constants.ST_ProductCalculationBasisType.Premium;
            }
            else
            {
                throw new Exception("Invalid GFP Calculation Basis Code: " + calculationBasisCode.ToString());
            }

            return ipmlCalcBasis;

        }// end GetIpmlCalculationBasis



        /// <summary>
        /// Code 2, the premium basis, throws here, so this must only be called on a benefit basis,
        /// as WriteInputToIpML does.
        /// </summary>
        private static Constants.ST_QuotationDataIncomeFrequency GetIpmlIncomeFrequency(int calculationBasisCode)
        {
            Constants.ST_QuotationDataIncomeFrequency ipmlFrequency = Constants.ST_QuotationDataIncomeFrequency.monthly;
            if (calculationBasisCode == 0)
            {
                ipmlFrequency = Constants.ST_QuotationDataIncomeFrequency.monthly;
            }
            else if (calculationBasisCode == 1)
            {
                ipmlFrequency = Constants.ST_QuotationDataIncomeFrequency.quarterly;
            }
            else
            {
                throw new Exception("Invalid GFP Calculation Basis Code: " + calculationBasisCode.ToString());
            }

            return ipmlFrequency;

        }// end GetIpmlIncomeFrequency



        /// <summary>
        /// Inverse of GetGfvDeferredPeriod: codes 0, 1 and 2 become 0, 6 and 12.
        /// </summary>
        private static short GetIpmlDeferredPeriod(int deferredPeriodCode)
        {
            short ipmlDefPeriod = -1;

            if (deferredPeriodCode == 0)
            {
                ipmlDefPeriod = 0;
            }
            else if (deferredPeriodCode == 1)
            {
                ipmlDefPeriod = 6;
            }
            else if (deferredPeriodCode == 2)
            {
                ipmlDefPeriod = 12;
            }
            else
            {
                throw new Exception("Invalid GFP Deferred Period Code: " + deferredPeriodCode.ToString());
            }


            return ipmlDefPeriod;

        }// end GetIpmlDeferredPeriod



        /// <summary>
        /// Inverse of GetGfvOccupationGroup. Code 0 is not a valid group and throws, like any code
        /// outside 1 to 3.
        /// </summary>
        private static Constants.ST_QuotationDataOccupationalGroup GetIpmlOccupationGroup(int occupationGroupCode)
        {
            Constants.ST_QuotationDataOccupationalGroup ipmlOccGrp = Constants.ST_QuotationDataOccupationalGroup.OPT1;

            if (occupationGroupCode == 1)
            {
                ipmlOccGrp = Constants.ST_QuotationDataOccupationalGroup.OPT1;
            }
            else if (occupationGroupCode == 2)
            {
                ipmlOccGrp = Constants.ST_QuotationDataOccupationalGroup.OPT2;
            }
            else if (occupationGroupCode == 3)
            {
                ipmlOccGrp = Constants.ST_QuotationDataOccupationalGroup.OPT3;
            }
            else
            {
                throw new Exception("Invalid GFP Occupation Group Code: " + occupationGroupCode.ToString());
            }

            return ipmlOccGrp;
        }

        /// <summary>
        /// Inverse of GetGfvPreClaimIndexationCode: code 0 becomes 0 and code 1 becomes 3.
        /// </summary>
        private static short GetIpmlPreClaimIndexation(int indexationCode)
        {
            short ipmlPrecIndex = -1;

            if (indexationCode == 0)
            {
                ipmlPrecIndex = 0;
            }
            else if (indexationCode == 1)
            {
                ipmlPrecIndex = 3;
            }
            else
            {
                throw new Exception("Invalid GFP Pre-claim Indexation Code: " + indexationCode.ToString());
            }

            return ipmlPrecIndex;

        }// end GetIpmlPreClaimIndexation


        /// <summary>
        /// Compares the exact strings "0" and "1", so variants such as " 1" or "01", or null, fall
        /// through to the exception.
        /// </summary>
        private static short GetIpmlPostClaimEscalation(string escalationCode)
        {
            short ipmlEscalValue = -1;

            if (escalationCode == "0")
            {
                ipmlEscalValue = 0;
            }
            else if (escalationCode == "1")
            {
                ipmlEscalValue = 1;
            }
            else
            {
                throw new Exception("Invalid GFP Post-claim Escalation Code: " + escalationCode);
            }

            return ipmlEscalValue;

        }// end GetIpmlPostClaimEscalation

        #endregion

    }//end class
}
