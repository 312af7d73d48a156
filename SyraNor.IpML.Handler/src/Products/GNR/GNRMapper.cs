/*
 * Converts between an IpML document and the GNR quote engine in both directions. GetQuoteInput
 * reads the first life, product settings, the quotationData key/value list, premiums, incomes,
 * maturity values, benefits and funds out of the IpML and fills a GNR_Input. WriteQuoteToIpML
 * takes a finished GNR_Quote and writes its premiums, maturity values, incomes, benefits,
 * quotation data and policy end date back onto the same kind of document, then adds validation
 * results. Private helpers translate IpML names into the engine's enum and integer codes and back,
 * throwing a plain Exception for any unrecognised value. Several input fields depend on others, so
 * the order of steps in GetQuoteInput matters.
 */
using System;
using System.Linq;
using VALBEREL_Constants = SyraNor.IpML.Constants;
using SyraNor.IpML.Domain;
using SyraNor.IpML.Handler.Contact;
using SyraNor.IpML.Handler.Utility;
using SyraNor.IpML.Handler.Extension;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.Products.GNR;
using CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNR.CalculationBasis;
using SyraNor.Quotes.TalriLia.Products.GNR;
using SyraNor.IpML.Handler.Validation;


namespace SyraNor.IpML.Handler.Products.GNR
{
    /// <summary>
    /// Stateless static mapper: every method works only on its arguments, so calls from different
    /// quotes share nothing.
    /// </summary>
    static class GNRMapper
    {
        #region Quotes Input
        /// <summary>
        /// Builds the engine input in a fixed order: life assured, policy owner, start date and
        /// calculation basis first, then quotation data, then duration, premiums, the basis amount,
        /// commission, benefits and funds. Later steps read fields that earlier steps set, such as
        /// FundGrowthGroup, PremiumFrequency, CalculationBasis, Funds and FENTATIAFundPercentage.
        /// Any unrecognised code in the document makes one of the helpers throw, so a bad value
        /// aborts the whole mapping.
        /// </summary>
        public static GNR_Input GetQuoteInput(Domain.IpML ipml)
        {
            GNR_Input quoteInput = new GNR_Input();

            #region LifeAssured

            // Only the Person returned here is mapped into LifeAssured; this method reads no other
            // lives.
            Person lifeAssured = IpMLUtils.GetFirstLife(ipml);
            
            ClientMapper.PersonToClient(lifeAssured, quoteInput.LifeAssured);

            // The policy owner is filled from the whole document, not from lifeAssured, so it can
            // differ from the life assured.
            ClientMapper.PopulatePolicyOwner(ipml, quoteInput.PolicyOwner);

            #endregion

            quoteInput.PolicyStartDate = ipml.product.policyStartDate;

            // Throws for any calculation basis type that GetGnrCalculationBasis does not
            // recognise. The switch further down reads this value to choose where
            // CalculationBasisAmount comes from.
            quoteInput.CalculationBasis = GetGnrCalculationBasis(ipml.product.calculationBasis.type);

            //Get IpML Additional Conditions (0 - Load from TML, else 1)
            if (ipml.application != null)
            {
                // Scans every application section. Only entries with id "annuityType" inside a
                // section with id "additionalConditions" are read.
                foreach (Section section in ipml.application)
                {
                    if (section.id == "additionalConditions")
                    {
                        foreach (KeyValue keyValue in section.sectionData)
                        {
                            if (keyValue.id == "annuityType")
                            {
                                // Only the exact string "1" sets NOMINAL_LOADED. Any other value,
                                // or a missing entry, leaves AnnuityType at whatever GNR_Input
                                // starts with.
                                if (keyValue.value.Equals("1"))
                                { quoteInput.AnnuityType = AnnuityType.NOMINAL_LOADED; }
                            }
                        }
                    }
                }
            }

			// The raw growth percent is kept outside the loop because it can only be turned into a
			// code once FundGrowthGroup is known, and the two entries may come in either order. If
			// no FundGrowthRate entry is present the percent stays 0.0. That maps to code 0 for
			// groups 1 and 4 and throws for the others.
			double fundGrowthRatePercent = 0.0;
            // Each entry is tested against every id independently, so an id that repeats in the
            // list overwrites the earlier value. The casts below unbox value, so each entry must
            // carry exactly the type it is cast to; a boxed int where a short is expected throws
            // InvalidCastException.
            foreach (KeyValue keyValue in ipml.product.quotationData)
            {
                // GetPremiumTypeCode throws for any name other than REGULAR, SINGLE or
                // REGULAR_AND_SINGLE.
                if (VALBEREL_Constants.ST_QuotationDataId.PremiumType.NameIs(keyValue.id))
                    quoteInput.PremiumType = GetPremiumTypeCode((string)keyValue.value);

                // The short is passed to ToPercentString to build IndexationRate as text.
                // InflationRate below is built the same way.
                if (VALBEREL_Constants.ST_QuotationDataId.IndexationType.NameIs(keyValue.id))
                    quoteInput.IndexationRate = ((short)keyValue.value).ToPercentString();

                if (VALBEREL_Constants.ST_QuotationDataId.PremiumPaymentTerm.NameIs(keyValue.id))
                {
                    // Any positive term also sets ShortPaymentTermCheck to -1. A zero or negative
                    // term leaves the check at its initial value.
                    quoteInput.ShortenedPremiumPaymentTerm = (short)keyValue.value; //Set Short Premium Payment Term

                    if (quoteInput.ShortenedPremiumPaymentTerm > 0) //Set Short Payment Term Check
                        quoteInput.ShortPaymentTermCheck = -1;
                }

                if (VALBEREL_Constants.ST_QuotationDataId.InflationRate.NameIs(keyValue.id))
                    quoteInput.InflationRate = ((short)keyValue.value).ToPercentString();

                if (VALBEREL_Constants.ST_QuotationDataId.FundGrowthRate.NameIs(keyValue.id))
                {
                    // The same double feeds both the display text and fundGrowthRatePercent, which
                    // is turned into a code after the loop.
                    quoteInput.FundGrowthRateText = ((double)keyValue.value).ToPercentString();
					fundGrowthRatePercent = (double)keyValue.value;
                }
                if (VALBEREL_Constants.ST_QuotationDataId.FundGrowthGroup.NameIs(keyValue.id))
                    quoteInput.FundGrowthGroup = GetGnrFundGrowthGroupCode((string)keyValue.value);

                if (VALBEREL_Constants.ST_QuotationDataId.FundPercent.NameIs(keyValue.id))
                    quoteInput.FENTATIAFundPercentage = Convert.ToInt32((int)keyValue.value);

                if (VALBEREL_Constants.ST_QuotationDataId.GuaranteedPeriod.NameIs(keyValue.id))
                    quoteInput.GuaranteedPeriod = (int)keyValue.value; // Set GuaranteedPeriod

                if (VALBEREL_Constants.ST_QuotationDataId.RecalculationMode.NameIs(keyValue.id))
                {
                    // CRK is the fallback. TryGetRecalculationMode only overwrites it when the
                    // text equals the CRK or FSV enum name.
                    RecalculationMode recalcMode = RecalculationMode.CRK;
                    TryGetRecalculationMode(keyValue.value.ToString(), ref recalcMode);
                    quoteInput.RecalculationMode = recalcMode;
                }

                if (VALBEREL_Constants.ST_QuotationDataId.SpPaymentMode.NameIs(keyValue.id))
                {
                    // Accepts only "0", "1" or "2"; ConvertToPaymentMode throws for anything else.
                    quoteInput.spPaymentMode = ConvertToPaymentMode(keyValue.value.ToString());
                }

                if (VALBEREL_Constants.ST_QuotationDataId.BU_DeferredPeriod.NameIs(keyValue.id))
				{
                    // Deferred period and post-claim escalation expect a boxed short; pre-claim
                    // indexation is passed as text.
                    quoteInput.BUBenefit.DeferredPeriod = CommonMapper.GetBUDeferredPeriod((short)keyValue.value); // Set BUBenefit Deferred Period
				}

                // Writes into LifeAssured, which was filled by PersonToClient above, so these
                // quotation entries take precedence over whatever the Person mapping put in
                // OccupationDetails.
                if (VALBEREL_Constants.ST_QuotationDataId.AU_Occupation.NameIs(keyValue.id))
                    quoteInput.LifeAssured.OccupationDetails.OccupationClass = (short)keyValue.value;

                if (VALBEREL_Constants.ST_QuotationDataId.BU_PreClaimIndexation.NameIs(keyValue.id))
                    quoteInput.BUBenefit.PreClaimIndexation = CommonMapper.GetBUPreClaimIndexation(keyValue.value.ToString());

                if (VALBEREL_Constants.ST_QuotationDataId.BU_PostCrossOverIndexation.NameIs(keyValue.id))
                    quoteInput.BUBenefit.PostClaimEscalation = CommonMapper.GetBUPostClaimEscalation((short)keyValue.value);

                if (VALBEREL_Constants.ST_QuotationDataId.BU_Education.NameIs(keyValue.id))
                    quoteInput.LifeAssured.OccupationDetails.Education = CommonMapper.GetBUEducationLevel(((string)keyValue.value));

                if (VALBEREL_Constants.ST_QuotationDataId.AU_DeskWorkAllowed.NameIs(keyValue.id))
                    quoteInput.LifeAssured.OccupationDetails.DeskWorkAllocation = CommonMapper.GetBUDeskWorkAllocation(((string)keyValue.value));
				
			}

            //Set FundGrowthRate
            quoteInput.FundGrowthRate = GetGnrFundGrowthRateCode(fundGrowthRatePercent, quoteInput.FundGrowthGroup);

            // With no term the policy runs to a retirement age (DurationCode 0). Otherwise it runs
            // for term.years (DurationCode 1). RetirementAgeOrTerm holds either an age or a number
            // of years depending on the code.
            if (ipml.product.policyDuration.term == null)
            {
                quoteInput.DurationCode = 0;
                quoteInput.RetirementAgeOrTerm = ipml.product.policyDuration.retirementAge; //Set Duration
            }
            else
            {
                quoteInput.DurationCode = 1;
                quoteInput.RetirementAgeOrTerm = ipml.product.policyDuration.term.years; //Set Duration
            }

            //Set Premium
            Premium singlePremium = ipml.GetPremium(VALBEREL_Constants.ST_ProductPremiumType.Single);
            // Without a single premium in the document, SinglePremium keeps its initial value.
            if(singlePremium != null)
			{
				quoteInput.SinglePremium = IpMLUtils.GetPremiumAmount(singlePremium);
			}

            // PremiumFrequency is only set when a regular premium exists. The MINIMUM_PREMIUM case
            // below reads it, so this block must run before the switch.
            Premium premium = ipml.GetPremium(VALBEREL_Constants.ST_ProductPremiumType.Regular);
            if (premium != null)
            {
                // This amount stands only for the Premium basis. Every other basis handled in the
                // switch below replaces it.
                quoteInput.CalculationBasisAmount = premium.GetPremiumAmount(); //Set CalculationBasisAmount
                quoteInput.PremiumFrequency = GetGnrPremiumFrequency(premium.frequency); //Set PremiumFrequency
            }

            // Chooses the source of CalculationBasisAmount by basis. Premium is not listed, so the
            // regular premium amount set above, or the initial value, is kept for it.
            switch(quoteInput.CalculationBasis)
            {
                case CalculationBasis.REGULAR_PREMIUM:
                    // For REGULAR_PREMIUM the amount is the GuaranteedAnnuity income from the
                    // document, not a premium.
                    quoteInput.CalculationBasisAmount = ipml.GetIncome(VALBEREL_Constants.ST_ProductIncomeType.GuaranteedAnnuity).GetIncomeAmount();
                    break;
                case CalculationBasis.MATURITY_VALUE:
					// MATURITY_VALUE takes the projected maturity value and SINGLE_PREMIUM the
					// guaranteed one, following the name mapping in GetGnrCalculationBasis.
					quoteInput.CalculationBasisAmount = ipml.GetMaturityValue(VALBEREL_Constants.ST_ProductMaturityValueType.Projected).GetMaturityValueAmount();
                    break;
                case CalculationBasis.SINGLE_PREMIUM:
					quoteInput.CalculationBasisAmount = ipml.GetMaturityValue(VALBEREL_Constants.ST_ProductMaturityValueType.Guaranteed).GetMaturityValueAmount();
                    break;
                case CalculationBasis.SINGLE_GUARANTEEDANNUITY:
					quoteInput.CalculationBasisAmount = ipml.GetIncome(VALBEREL_Constants.ST_ProductIncomeType.FundReturnFENTATIACompanySum).GetIncomeAmount();
                    break;
				case CalculationBasis.MINIMUM_PREMIUM:
					// The amount comes from the product rules for the current PremiumFrequency,
					// converted from its returned type to decimal.
					quoteInput.CalculationBasisAmount = Convert.ToDecimal(GNR_Rules.GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency,true));
					break;
			}

            //Set Broker Commission
            quoteInput.BrokerCommissionCode = GetGnrBrokerCommissionCode((ipml.product.commissionID));

            // Workers protection is read only when the document has that benefit; otherwise
            // WOPBenefit keeps its initial values.
            Benefit wopBenefit = IpMLUtils.GetBenefit(ipml, VALBEREL_Constants.ST_ProductBenefitType.WorkersProtection);

            if (wopBenefit != null)
            {
                quoteInput.WOPBenefit.HasBenefit = wopBenefit.selected;
                quoteInput.WOPBenefit.IndexationRate = CommonMapper.GetWOPIndexation(IpMLUtils.GetWOPIndexationRate(wopBenefit));
            }

            Benefit bu = ipml.GetBenefit(VALBEREL_Constants.ST_ProductBenefitType.BreadwinnerUnemployedQuotationSelect);
            if (bu != null)
            {
                // SumAssured is only changed when an amount is present, so it can still hold its
                // initial value in the HasBenefit test below.
                if (bu.amount != null)
                    quoteInput.BUBenefit.SumAssured = (double)bu.amount.value;
                
                // The benefit is on if it is selected or if it carries a positive sum, even when
                // selected is false.
                if (bu.selected || quoteInput.BUBenefit.SumAssured > 0)
                    quoteInput.BUBenefit.HasBenefit = true;
                else
                    quoteInput.BUBenefit.HasBenefit = false;
                
                // A requested benefit end age, when present, takes priority for ClaimEndAge.
                // MaxRetirementAge is always worked out from the duration instead.
                int? benefitEndAge = IpMLUtils.GetBenefitRequestedBenefitEndAge(bu);
                if (bu.duration.term != null)
                {
                    // Term case: for a 20-year term and an AgeAtCommencement of 40, with no
                    // requested end age, ClaimEndAge and MaxRetirementAge are both 60.
                    quoteInput.BUBenefit.ClaimEndAge = benefitEndAge.HasValue ? benefitEndAge.Value : bu.duration.term.years + quoteInput.AgeAtCommencement;
                    quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge = bu.duration.term.years + quoteInput.AgeAtCommencement;
                }
                else
                {
                    // Retirement-age case: the duration's retirement age is used directly for both
                    // values unless an end age was requested.
                    quoteInput.BUBenefit.ClaimEndAge = benefitEndAge.HasValue ? benefitEndAge.Value : bu.duration.retirementAge;
                    quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge = bu.duration.retirementAge;
                }

                // StartAge copies AgeAtCommencement; nothing in this method assigns that value.
                quoteInput.BUBenefit.StartAge = quoteInput.AgeAtCommencement;
            }

            // Funds must be filled before GetFundSelection, which counts them.
            quoteInput.Funds = CommonMapper.GetFundsSelected(ipml);
            // Can be null when no rule in GetFundSelection matches.
            quoteInput.FundSelection = GetFundSelection(ipml, quoteInput);
            // This uses FENTATIAFundPercentage, which was read from quotationData above.
            quoteInput.APMFundPercentage = CommonMapper.GetAPMFundValue(ipml, quoteInput.FENTATIAFundPercentage);
            // Any positive fund percentage marks FENTATIA as used. Zero or a negative value does not.
            quoteInput.FENTATIACheck = quoteInput.FENTATIAFundPercentage > 0 ? true : false;



            // The same object is returned; nothing here keeps a reference to it.
            return quoteInput;
        }

        #endregion


        #region Quote Output

        /// <summary>
        /// Writes results only when the engine produced an Output. Validation results are written
        /// in either case, so a failed quote still carries its messages. Values are taken from both
        /// quote.Input and quote.Output.
        /// </summary>
        public static void WriteQuoteToIpML(GNR_Quote quote, Domain.IpML ipml)
		{

				if (quote.Output != null)
				{
						// A regular premium is written for Regular and REGULAR_AND_SINGLE. Its
						// frequency code is turned back into an IpML frequency, which throws if
						// the code is outside 0 to 3.
						if(quote.Input.PremiumType == SyraNor.Quotes.QuariNia.Products.GNR.PremiumType.Regular ||
						quote.Input.PremiumType == SyraNor.Quotes.QuariNia.Products.GNR.PremiumType.REGULAR_AND_SINGLE)
						{
							ipml.AddPremium(VALBEREL_Constants.ST_ProductPremiumType.Regular,
							GetIpmlPremiumFrequency(quote.Input.PremiumFrequency),
							quote.Output.RegularPremium);
						}

						if(quote.Input.PremiumType == SyraNor.Quotes.QuariNia.Products.GNR.PremiumType.Single ||
						quote.Input.PremiumType == SyraNor.Quotes.QuariNia.Products.GNR.PremiumType.REGULAR_AND_SINGLE)
						{
							// A single premium is written with a null frequency for Single and
							// REGULAR_AND_SINGLE.
							ipml.AddPremium(VALBEREL_Constants.ST_ProductPremiumType.Single,
							null,
							quote.Output.SinglePremium);
						}

						//ADD MATURITY VALUE PROJECTED

						ipml.AddMaturityValue(VALBEREL_Constants.ST_ProductMaturityValueType.Projected,
												quote.Input.LifeAssured.ClientReference,
												VALBEREL_Constants.ST_LifeAssuredType.Main,
												quote.Output.MaturityValue,
												true,
												GetIpmlFundGrowthRate(quote.Input.FundGrowthGroup, quote.Input.FundGrowthRate));
						//ADD MATURITY VALUE GUARANTEED/FENTATIA
						ipml.AddMaturityValue(VALBEREL_Constants.ST_ProductMaturityValueType.Guaranteed,
												quote.Input.LifeAssured.ClientReference,
												VALBEREL_Constants.ST_LifeAssuredType.Main,
												quote.Output.FundRateFENTATIAGuar);//Output guaranteed only maturity value

						//ADD MATURITY VALUE GUARANTEED
						ipml.AddMaturityValue(VALBEREL_Constants.ST_ProductMaturityValueType.GuaranteedPremiumIndexed,
												quote.Input.LifeAssured.ClientReference,
												VALBEREL_Constants.ST_LifeAssuredType.Main,
												quote.Output.MaturityValue_Guaranteed_PremiumIndexed);//Output guaranteed only maturity value
						//ADD MATURITY VALUE GUARANTEED
						ipml.AddMaturityValue(VALBEREL_Constants.ST_ProductMaturityValueType.GuaranteedPremiumLevel,
												quote.Input.LifeAssured.ClientReference,
												VALBEREL_Constants.ST_LifeAssuredType.Main,
												quote.Output.MaturityValue_Guaranteed_PremiumLevel);//Output guaranteed only maturity value

						//ADD MATURITY VALUE PROJECTED PREMIUM LEVEL
						ipml.AddMaturityValue(VALBEREL_Constants.ST_ProductMaturityValueType.ProjectedPremiumLevel, 
						quote.Input.LifeAssured.ClientReference,
						VALBEREL_Constants.ST_LifeAssuredType.Main,
						quote.Output.MaturityValue_Projected_PremiumLevel);

						//ADD INCOME RESULT PROJECTED ANNUITY LEVEL

						ipml.AddIncome(VALBEREL_Constants.ST_ProductIncomeType.ProjectedAnnuity1,
													quote.Input.LifeAssured.ClientReference,
													VALBEREL_Constants.ST_LifeAssuredType.Main,
													quote.Output.Projected_AnnuityLevel_PremiumIndex);

						//ADD INCOME RESULT PROJECTED ANNUITY

						ipml.AddIncome(VALBEREL_Constants.ST_ProductIncomeType.ProjectedAnnuity4,
													quote.Input.LifeAssured.ClientReference,
													VALBEREL_Constants.ST_LifeAssuredType.Main,
													quote.Output.Projected_AnnuityIndex_PremiumIndex);

						//ADD INCOME RESULT GUARANTEED

						ipml.AddIncome(VALBEREL_Constants.ST_ProductIncomeType.FundReturnFENTATIACompanySum,
													quote.Input.LifeAssured.ClientReference,
													VALBEREL_Constants.ST_LifeAssuredType.Main,
													quote.Output.AnnuityRateFENTATIAGuar); //FENTATIA & Guaranteed Annuity


						//ADD INCOME RESULT GUARANTEED ANNUITY

						ipml.AddIncome(VALBEREL_Constants.ST_ProductIncomeType.GuaranteedAnnuity,
													quote.Input.LifeAssured.ClientReference,
													VALBEREL_Constants.ST_LifeAssuredType.Main,
													quote.Output.GuaranteedAnnuity_PremiumLevel); 

						//ADD INCOME RESULT PROJECTED ANNUITY LEVEL

						ipml.AddIncome(VALBEREL_Constants.ST_ProductIncomeType.ProjectedAnnuity2,
													quote.Input.LifeAssured.ClientReference,
													VALBEREL_Constants.ST_LifeAssuredType.Main,
													quote.Output.Projected_AnnuityLevel_PremiumLevel);
						//ADD INCOME RESULT PROJECTED ANNUITY

						ipml.AddIncome(VALBEREL_Constants.ST_ProductIncomeType.ProjectedAnnuity3,
													quote.Input.LifeAssured.ClientReference,
													VALBEREL_Constants.ST_LifeAssuredType.Main,
													quote.Output.Projected_AnnuityIndex_PremiumLevel);

						//ADD INCOME RESULT MAX

						ipml.AddIncome(VALBEREL_Constants.ST_ProductIncomeType.ProjectedAnnuityMaxIndexation,
													quote.Input.LifeAssured.ClientReference,
													VALBEREL_Constants.ST_LifeAssuredType.Main,
													quote.Output.ProjectedAnnuity_MaxIndexation);

						// Workers protection is written with an amount of 0. Its indexation comes
						// from the input, and HasBenefit comes from the output.
						ipml.AddBenefit(VALBEREL_Constants.ST_ProductBenefitType.WorkersProtection,
												quote.Input.LifeAssured.ClientReference,
												VALBEREL_Constants.ST_LifeAssuredType.Main,
												0,
												quote.Output.WOPBenefit.HasBenefit,
												true,
												null,
												null,
												null,
												null,
												null,
												CommonMapper.GetWOPIndexationValue(quote.Input.WOPBenefit.IndexationRate));

						// The sum assured is cast from the output's type to decimal. Coverage end
						// age is computed from the input benefit and the life assured. The input
						// ClaimEndAge set in GetQuoteInput is written back unchanged.
						ipml.AddBenefit(VALBEREL_Constants.ST_ProductBenefitType.BreadwinnerUnemployedQuotationSelect,
												quote.Input.LifeAssured.ClientReference,
												VALBEREL_Constants.ST_LifeAssuredType.Main,
												(decimal)quote.Output.BUBenefit.SumAssured,
												quote.Output.BUBenefit.HasBenefit,
												true,
												null,
												quote.Input.BUBenefit.CoverageEndAge(quote.Input.LifeAssured),
												null,
												null,
												quote.Input.BUBenefit.ClaimEndAge);

						// These two entries are added through AddQuotationData. The CRK category
						// is first turned into an integer from 1 to 5 by GetIpMLCRKCategory.
						ipml.AddQuotationData(VALBEREL_Constants.ST_QuotationDataId.IsRecalculationInvoked, quote.Output.IsRecalculationInvoked);

						// GetIpMLCRKCategory throws for any category outside its five cases, so an
						// unexpected category aborts the write-back before the annuity factor and
						// end date are set.
						ipml.AddQuotationData(VALBEREL_Constants.ST_QuotationDataId.CRKCategory, GetIpMLCRKCategory(quote.Output.CRKCategory));

						// Each value is paired with its Specified flag set to true. The flag has
						// to be set for the value to count as present.
						ipml.product.guaranteedAnnuityFactor = quote.Output.GAF10K;
						ipml.product.guaranteedAnnuityFactorSpecified = true;
						
						// The policy end date is taken from the input's MaturityDate, not from the
						// output.
						ipml.product.policyEndDate = quote.Input.MaturityDate;
						ipml.product.policyEndDateSpecified = true;
			}
			// Runs after all results have been written, and also when Output is null.
			ValidationResultMapper.WriteValidationResults(quote, ipml);
		}

        #endregion


        #region Get Fund Selection

        /// <summary>
        /// Derives the fund selection from three inputs: the fund percent, whether the document
        /// uses the automatic portfolio manager, and the number of selected funds. The checks run
        /// in order and the first match wins. With a positive percent and APM the result is APM
        /// whatever the funds are. With 0% and APM but funds selected, or 0% with neither APM nor
        /// funds, or a negative percent without APM, nothing matches and null is returned.
        /// </summary>
        static FundSelection? GetFundSelection(Domain.IpML ipml, GNR_Input quoteInput)
        {
            //Fund Selection Logic
            if (quoteInput.FENTATIAFundPercentage > 0 && CommonMapper.IsFundAPM(ipml)) //Invest in Fund Percent & Auto Portfolio Manager
                return FundSelection.APM;

            // Example: a fund percent of 30, no APM and no selected funds gives FENTATIAOnly. The
            // same with two funds selected falls through to FENTATIAFund below.
            if (quoteInput.FENTATIAFundPercentage > 0 && !CommonMapper.IsFundAPM(ipml) && quoteInput.Funds.Count() <= 0) //Invest in Fund Percent and No Select Fund
                return FundSelection.FENTATIAOnly;

            if (quoteInput.FENTATIAFundPercentage == 0 && CommonMapper.IsFundAPM(ipml) && quoteInput.Funds.Count() <= 0) //No Invest in Fund Percent & Auto Portfolio Manager and No Slct Fund
                return FundSelection.APMUWPOnly;

            if (quoteInput.FENTATIAFundPercentage == 0 && !CommonMapper.IsFundAPM(ipml) && quoteInput.Funds.Count() > 0) //No Invest in Fund Percent and With Slct Fund
                return FundSelection.NoFENTATIA;

            if (quoteInput.FENTATIAFundPercentage > 0 && !CommonMapper.IsFundAPM(ipml) && quoteInput.Funds.Count() > 0) //Invest in Fund Percent and With Select Fund
                return FundSelection.FENTATIAFund;

            return null;
        }

        #endregion

        #region Data Transformation Routines

        /// <summary>
        /// Compares the text by exact, case-sensitive equality with the CRK and FSV enum names. For
        /// any other text mode is left as the caller set it. A null string throws when Equals is
        /// called on it.
        /// </summary>
        public static bool TryGetRecalculationMode(string recalculationMode, ref RecalculationMode mode)
		{

			//Override value to CRK
			if (recalculationMode.Equals(VALBEREL_Constants.ST_QuotationDataCalculationType.CRK.EnumName()))
				mode = RecalculationMode.CRK;

			//Override value to FSV
			else if (recalculationMode.Equals(VALBEREL_Constants.ST_QuotationDataCalculationType.FSV.EnumName()))
				mode = RecalculationMode.FSV;

			// True is returned whether or not mode was changed, so callers cannot use the result
			// to tell a match from a miss.
			return true;
		}


        /// <summary>
        /// Maps IpML basis names to engine bases by position in this chain, and the names do not
        /// match one to one. FundGrowthPercentage gives Premium, NominalInterestRate gives
        /// MATURITY_VALUE, MaturityValue gives SINGLE_PREMIUM, and RateofReturn gives
        /// SINGLE_GUARANTEEDANNUITY. The initial value is always either overwritten or replaced by
        /// the exception.
        /// </summary>
        static CalculationBasis GetGnrCalculationBasis(string calculationBasisName)
        {
            CalculationBasis _calcBasisCode = CalculationBasis.Premium;

            if (VALBEREL_Constants.ST_ProductCalculationBasisType.FundGrowthPercentage.NameIs(calculationBasisName))
            {
                _calcBasisCode = CalculationBasis.Premium;
            }
            else if (VALBEREL_Constants.ST_ProductCalculationBasisType.RegularPremium.NameIs(calculationBasisName))
            {
                _calcBasisCode = CalculationBasis.REGULAR_PREMIUM;
            }
            else if (VALBEREL_Constants.ST_ProductCalculationBasisType.NominalInterestRate.NameIs(calculationBasisName))
            {
                _calcBasisCode = CalculationBasis.MATURITY_VALUE;
            }
            else if (VALBEREL_Constants.ST_ProductCalculationBasisType.MaturityValue.NameIs(calculationBasisName))
            {
                _calcBasisCode = CalculationBasis.SINGLE_PREMIUM;
            }
            else if (VALBEREL_Constants.ST_ProductCalculationBasisType.RateofReturn.NameIs(calculationBasisName))
            {
                _calcBasisCode = CalculationBasis.SINGLE_GUARANTEEDANNUITY;
            }
			else if (VALBEREL_Constants.ST_ProductCalculationBasisType.PanelHasCalculatedMinPremium.NameIs(calculationBasisName))
			{
				_calcBasisCode = CalculationBasis.MINIMUM_PREMIUM;
			}
			else
            {
                throw new Exception("Invalid GNR Calculation Basis: " + calculationBasisName);
            }

            return _calcBasisCode;

        }

        /// <summary>
        /// Each of the three recognised names maps to the PremiumType of the same name. The
        /// starting Regular value is only a placeholder, since any other name throws.
        /// </summary>
        static PremiumType GetPremiumTypeCode(string premiumTypeName)
        {
            PremiumType _premiumTypeCode = PremiumType.Regular;

            if (VALBEREL_Constants.ST_QuotationDataPremiumType.REGULAR.NameIs(premiumTypeName))
            {
                _premiumTypeCode = PremiumType.Regular;

            }
            else if (VALBEREL_Constants.ST_QuotationDataPremiumType.SINGLE.NameIs(premiumTypeName))
            {
                _premiumTypeCode = PremiumType.Single;

            }
            else if (VALBEREL_Constants.ST_QuotationDataPremiumType.REGULAR_AND_SINGLE.NameIs(premiumTypeName))
            {
                _premiumTypeCode = PremiumType.REGULAR_AND_SINGLE;

            }
            else
            {
                throw new Exception("Invalid GNR Premium Type: " + premiumTypeName);
            }

            return _premiumTypeCode;
        }

		/// <summary>
		/// Annually, Monthly, Quarterly and SemiAnnually map to 0, 1, 2 and 3.
		/// GetIpmlPremiumFrequency applies the same table in reverse, so the two must be changed
		/// together.
		/// </summary>
		static int GetGnrPremiumFrequency(string premiumFrequencyName)
        {
            int _premiumFrequencyCode = -1;

            if (VALBEREL_Constants.ST_Frequency.Annually.NameIs(premiumFrequencyName))
            {
                _premiumFrequencyCode = 0;

            }
            else if (VALBEREL_Constants.ST_Frequency.Monthly.NameIs(premiumFrequencyName))
            {
                _premiumFrequencyCode = 1;

            }
            else if (VALBEREL_Constants.ST_Frequency.Quarterly.NameIs(premiumFrequencyName))
            {
                _premiumFrequencyCode = 2;

            }
            else if (VALBEREL_Constants.ST_Frequency.SemiAnnually.NameIs(premiumFrequencyName))
            {
                _premiumFrequencyCode = 3;

            }
            else
            {
                throw new Exception("Invalid GNR Premium Frequency: " + premiumFrequencyName);
            }

            return _premiumFrequencyCode;
        }

        /// <summary>
        /// Turns a growth percent into the index of that percent within the group's allowed list.
        /// The comparisons are exact double equality: 1.5 in group 2 gives code 2, but 1.49 throws.
        /// A group code outside 0 to 5 matches no case and returns -1 without throwing.
        /// </summary>
        static int GetGnrFundGrowthRateCode(double fundGrowthPercent, int groupCode)
        {
            int _FundGrowthRateCode = -1;

            switch (groupCode)
            {
                // Group 0 accepts 1, 2, 3 and 4 percent, giving codes 0 to 3.
                case 0:
                    if (fundGrowthPercent == 1)
                    {
                        _FundGrowthRateCode = 0;
                    }
                    else if (fundGrowthPercent == 2)
                    {
                        _FundGrowthRateCode = 1;
                    }
                    else if (fundGrowthPercent == 3)
                    {
                        _FundGrowthRateCode = 2;
                    }
                    else if (fundGrowthPercent == 4)
                    {
                        _FundGrowthRateCode = 3;
                    }
                    else
                    {
                        throw new Exception("Invalid GNR Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                // Group 1 accepts 0, 2, 4 and 5 percent; a 0% rate is valid here.
                case 1:

                    if (fundGrowthPercent == 0)
                    {
                        _FundGrowthRateCode = 0;
                    }
                    else if (fundGrowthPercent == 2)
                    {
                        _FundGrowthRateCode = 1;
                    }
                    else if (fundGrowthPercent == 4)
                    {
                        _FundGrowthRateCode = 2;
                    }
                    else if (fundGrowthPercent == 5)
                    {
                        _FundGrowthRateCode = 3;
                    }
                    else
                    {
                        throw new Exception("Invalid GNR Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                // Group 2 is the only group with half-percent steps: 0.5, 1, 1.5 and 2.
                case 2:
                    if (fundGrowthPercent == 0.5)
                    {
                        _FundGrowthRateCode = 0;
                    }
                    else if (fundGrowthPercent == 1)
                    {
                        _FundGrowthRateCode = 1;
                    }
                    else if (fundGrowthPercent == 1.5)
                    {
                        _FundGrowthRateCode = 2;
                    }
                    else if (fundGrowthPercent == 2)
                    {
                        _FundGrowthRateCode = 3;
                    }
                    else
                    {
                        throw new Exception("Invalid GNR Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                // Group 3 has six codes and is the only one that accepts a negative rate. Codes 4
                // and 5 stand for 1% and 6%, which are out of ascending order.
                // GetGnrFundGrowthGroupCode never returns 3, so this case is reached only when a
                // caller passes 3 directly.
                case 3:
                    if (fundGrowthPercent == -1)
                    {
                        _FundGrowthRateCode = 0;
                    }
                    else if (fundGrowthPercent == 2)
                    {
                        _FundGrowthRateCode = 1;
                    }
                    else if (fundGrowthPercent == 5)
                    {
                        _FundGrowthRateCode = 2;
                    }
                    else if (fundGrowthPercent == 7)
                    {
                        _FundGrowthRateCode = 3;
                    }
                    else if (fundGrowthPercent == 1)
                    {
                        _FundGrowthRateCode = 4;
                    }
                    else if (fundGrowthPercent == 6)
                    {
                        _FundGrowthRateCode = 5;
                    }
                    else
                    {
                        throw new Exception("Invalid GNR Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                // Group 4 accepts 0, 2, 5 and 6 percent.
                case 4:
                    if (fundGrowthPercent == 0)
                    {
                        _FundGrowthRateCode = 0;
                    }
                    else if (fundGrowthPercent == 2)
                    {
                        _FundGrowthRateCode = 1;
                    }
                    else if (fundGrowthPercent == 5)
                    {
                        _FundGrowthRateCode = 2;
                    }
                    else if (fundGrowthPercent == 6)
                    {
                        _FundGrowthRateCode = 3;
                    }
                    else
                    {
                        throw new Exception("Invalid GNR Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
                // Group 5 accepts 1, 4, 6 and 8 percent, and here 1% is code 0 rather than code 4.
                case 5:
                    if (fundGrowthPercent == 1)
                    {
                        _FundGrowthRateCode = 0;
                    }
                    else if (fundGrowthPercent == 4)
                    {
                        _FundGrowthRateCode = 1;
                    }
                    else if (fundGrowthPercent == 6)
                    {
                        _FundGrowthRateCode = 2;
                    }
                    else if (fundGrowthPercent == 8)
                    {
                        _FundGrowthRateCode = 3;
                    }
                    else
                    {
                        throw new Exception("Invalid GNR Fund Growth Rate: " + fundGrowthPercent.ToString());
                    }
                    break;
            }

            return _FundGrowthRateCode;
        }

        /// <summary>
        /// Group_A, Group_B and Group_C map to 0, 1 and 2, while Group_D maps to 4 and Group_E to
        /// 5. These numbers select the cases in GetGnrFundGrowthRateCode and GetIpmlFundGrowthRate.
        /// </summary>
        static int GetGnrFundGrowthGroupCode(string groupName)
        {
            int _FundGrowthGroupCode = -1;
            
            if (VALBEREL_Constants.ST_QuotationDataFundGrowthGroup.Group_A.NameIs(groupName))
            {
                _FundGrowthGroupCode = 0;

            }
            else if (VALBEREL_Constants.ST_QuotationDataFundGrowthGroup.Group_B.NameIs(groupName))
            {
                _FundGrowthGroupCode = 1;

            }
            else if (VALBEREL_Constants.ST_QuotationDataFundGrowthGroup.Group_C.NameIs(groupName))
            {
                _FundGrowthGroupCode = 2;

            }
            else if (VALBEREL_Constants.ST_QuotationDataFundGrowthGroup.Group_D.NameIs(groupName))
            {
                _FundGrowthGroupCode = 4;

            }
            else if (VALBEREL_Constants.ST_QuotationDataFundGrowthGroup.Group_E.NameIs(groupName))
            {
                _FundGrowthGroupCode = 5;
            }
            else
            {
                throw new Exception("Invalid GNR Fund Growth Group: " + groupName);
            }

            return _FundGrowthGroupCode;
        }

        /// <summary>
        /// Each IpML commission id maps to the CommissionOptions member of the same name in upper
        /// case. Any id outside these eight throws, naming the value in the message.
        /// </summary>
        static CommissionOptions GetGnrBrokerCommissionCode(CommissionIDType surrenderCommission)
        {
            CommissionOptions _CommissionCode = CommissionOptions.NOCOM;

            if (surrenderCommission == CommissionIDType.nocom)
            {
                _CommissionCode = CommissionOptions.NOCOM;
            }
            else if (surrenderCommission == CommissionIDType.fld50)
            {
                _CommissionCode = CommissionOptions.FLD50;

            }
            else if (surrenderCommission == CommissionIDType.fld75)
            {
                _CommissionCode = CommissionOptions.FLD75;

            }
            else if (surrenderCommission == CommissionIDType.flat1pct)
            {
                _CommissionCode = CommissionOptions.FLAT1PCT;

            }
            else if (surrenderCommission == CommissionIDType.flat075pct)
            {
                _CommissionCode = CommissionOptions.FLAT075PCT;

            }
            else if (surrenderCommission == CommissionIDType.flat05pct)
            {
                _CommissionCode = CommissionOptions.FLAT05PCT;

            }
            else if (surrenderCommission == CommissionIDType.vari1pctp1le)
            {
                _CommissionCode = CommissionOptions.VARI1PCTP1LE;

            }
            else if (surrenderCommission == CommissionIDType.vari05pctp1le)
            {
                _CommissionCode = CommissionOptions.VARI05PCTP1LE;
            }
            else
            {
                throw new Exception("Invalid GNR Commission Surrender: " + surrenderCommission.ToString());
            }

            return _CommissionCode;
        }

        /// <summary>
        /// Gives 1 for a selected benefit and 0 otherwise; no other value can be returned.
        /// </summary>
        static int GetGnrWOPCode(bool wopSelected)
        {
            int _WOPCode = -1;

            if (wopSelected)
            {
                _WOPCode = 1;
            }
            else
            {
                _WOPCode = 0;
            }

            return _WOPCode;
        }
        #endregion Data Transformation Routines

        #region Get Payment Mode

        /// <summary>
        /// Only the exact strings "0", "1" and "2" are accepted, as PremiumHolidays, Regular and
        /// Withdrawals. Any other text throws, so although the return type is nullable, a null
        /// result never comes back.
        /// </summary>
        static sp_PaymentMode? ConvertToPaymentMode(string spPaymentMode)
        {

            sp_PaymentMode? spPayMode = null;
            if (spPaymentMode.Equals("0"))
            {
                spPayMode = sp_PaymentMode.PremiumHolidays;
            }
            else if (spPaymentMode.Equals("1"))
            {
                spPayMode = sp_PaymentMode.Regular;
            }
            else if (spPaymentMode.Equals("2"))
            {
                spPayMode = sp_PaymentMode.Withdrawals;
            }
            else
            {
                throw new Exception("Invalid GNR SP Payment Mode: " + spPaymentMode);
            }
            return spPayMode;
        }
        #endregion

        #region IpML Data Transformation Routines

        /// <summary>
        /// Reverse of GetGnrPremiumFrequency: codes 0 to 3 give Annually, Monthly, Quarterly and
        /// SemiAnnually. Any other code throws.
        /// </summary>
        static VALBEREL_Constants.ST_Frequency GetIpmlPremiumFrequency(int premiumFrequencyCode)
        {
            VALBEREL_Constants.ST_Frequency _premiumFrequencyCode = VALBEREL_Constants.ST_Frequency.Annually;

            if (premiumFrequencyCode == 0)
            {
                _premiumFrequencyCode = VALBEREL_Constants.ST_Frequency.Annually;

            }
            else if (premiumFrequencyCode == 1)
            {
                _premiumFrequencyCode = VALBEREL_Constants.ST_Frequency.Monthly;

            }
            else if (premiumFrequencyCode == 2)
            {
                _premiumFrequencyCode = VALBEREL_Constants.ST_Frequency.Quarterly;

            }
            else if (premiumFrequencyCode == 3)
            {
                _premiumFrequencyCode = VALBEREL_Constants.ST_Frequency.SemiAnnually;

            }
            else
            {
                throw new Exception("Invalid GNR Premium Frequency Code: " + premiumFrequencyCode.ToString());
            }

            return _premiumFrequencyCode;
        }

        /// <summary>
        /// Reverses GetGnrFundGrowthRateCode so the projected maturity value carries a percent
        /// again. Example: group 2 with code 2 returns 1.5. Groups 0 to 4 also accept code 4, which
        /// always gives 1. Unlike the forward mapping, an unknown group code throws here.
        /// </summary>
        static double GetIpmlFundGrowthRate(int groupCode, int growthRateCode)
        {
            double _FundGrowthRate = 0;

            if (groupCode == 0)
            {
                if (growthRateCode == 0)
                {
                    _FundGrowthRate = 1;
                }
                else if (growthRateCode == 1)
                {
                    _FundGrowthRate = 2;
                }
                else if (growthRateCode == 2)
                {
                    _FundGrowthRate = 3;
                }
                else if (growthRateCode == 3)
                {
                    _FundGrowthRate = 4;
                }
                else if (growthRateCode == 4)
                {
                    _FundGrowthRate = 1;
                }
                else
                {
                    throw new Exception("Invalid GNR+ Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else if (groupCode == 1)
            {
                if (growthRateCode == 0)
                {
                    _FundGrowthRate = 0;
                }
                else if (growthRateCode == 1)
                {
                    _FundGrowthRate = 2;
                }
                else if (growthRateCode == 2)
                {
                    _FundGrowthRate = 4;
                }
                else if (growthRateCode == 3)
                {
                    _FundGrowthRate = 5;
                }
                else if (growthRateCode == 4)
                {
                    _FundGrowthRate = 1;
                }
                else
                {
                    throw new Exception("Invalid GNR+ Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else if (groupCode == 2)
            {
                if (growthRateCode == 0)
                {
                    _FundGrowthRate = 0.5;
                }
                else if (growthRateCode == 1)
                {
                    _FundGrowthRate = 1;
                }
                else if (growthRateCode == 2)
                {
                    _FundGrowthRate = 1.5;
                }
                else if (growthRateCode == 3)
                {
                    _FundGrowthRate = 2;
                }
                else if (growthRateCode == 4)
                {
                    _FundGrowthRate = 1;
                }
                else
                {
                    throw new Exception("Invalid GNR+ Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else if (groupCode == 3)
            {
                // In group 3, code 4 gives 1 and code 5 gives 6, matching the forward table for
                // that group.
                if (growthRateCode == 0)
                {
                    _FundGrowthRate = -1;
                }
                else if (growthRateCode == 1)
                {
                    _FundGrowthRate = 2;
                }
                else if (growthRateCode == 2)
                {
                    _FundGrowthRate = 5;
                }
                else if (growthRateCode == 3)
                {
                    _FundGrowthRate = 7;
                }
                else if (growthRateCode == 4)
                {
                    _FundGrowthRate = 1;
                }
                else if (growthRateCode == 5)
                {
                    _FundGrowthRate = 6;
                }
                else
                {
                    throw new Exception("Invalid GNR+ Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            } else if (groupCode == 4)
            {
                if (growthRateCode == 0)
                {
                    _FundGrowthRate = 0;
                }
                else if (growthRateCode == 1)
                {
                    _FundGrowthRate = 2;
                }
                else if (growthRateCode == 2)
                {
                    _FundGrowthRate = 5;
                }
                else if (growthRateCode == 3)
                {
                    _FundGrowthRate = 6;
                }
                else if (growthRateCode == 4)
                {
                    _FundGrowthRate = 1;
                }
                else
                {
                    throw new Exception("Invalid GNR+ Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else if (groupCode == 5)
            {
                // Group 5 has only codes 0 to 3, so code 4 throws here.
                if (growthRateCode == 0)
                {
                    _FundGrowthRate = 1;
                }
                else if (growthRateCode == 1)
                {
                    _FundGrowthRate = 4;
                }
                else if (growthRateCode == 2)
                {
                    _FundGrowthRate = 6;
                }
                else if (growthRateCode == 3)
                {
                    _FundGrowthRate = 8;
                }
                else
                {
                    throw new Exception("Invalid GNR+ Fund Growth Rate Code: " + growthRateCode.ToString());
                }
            }
            else
            {
                throw new Exception("Invalid GNR+ Fund Growth Group Code: " + groupCode.ToString());
            }

            return _FundGrowthRate;
        }

        /// <summary>
        /// Maps NEG, POS, ZERO, NA and NOCOMP to 1 to 5 for the CRKCategory quotation data entry.
        /// Any other enum value throws.
        /// </summary>
        static int GetIpMLCRKCategory(CRKCategory crk)
        {
            switch (crk)
            {
                case CRKCategory.NEG:
                    return 1;
                case CRKCategory.POS:
                    return 2;
                case CRKCategory.ZERO:
                    return 3;
                case CRKCategory.NA:
                    return 4;
                case CRKCategory.NOCOMP:
                    return 5;
                default:
                    throw new Exception("Invalid CRK Category : " + crk);
            }
        }
        #endregion IpML Data Transformation Routines
    }
}
