/*
 * Translates between the IpML quote document and the RLS calculator's input and quote objects, in
 * both directions. GetQuoteInput reads lives, policy owner, dates, maximum premium, quotation-data
 * entries, commission and life-cover benefits into a new RLS_Input. WriteInputToIpML does the
 * reverse, rebuilding the product section from an input, and WriteQuoteToIpML adds the calculated
 * premium, sums assured and end date. The calculation-basis, premium-frequency and benefit-basis
 * helpers come in inverse pairs, so a value written and read back is unchanged, and each helper
 * throws a plain Exception on any value it does not list.
 */
using System;

using SyraNor.IpML.Constants;
using SyraNor.IpML.Domain;
using SyraNor.IpML.Handler.Contact;
using SyraNor.IpML.Handler.Extension;
using SyraNor.IpML.Handler.Utility;
using SyraNor.IpML.Handler.Validation;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.ExtensionMethods;
using SyraNor.Quotes.QuariNia.Products.RLS;

namespace SyraNor.IpML.Handler.Products.RLS
{
	internal static class RLSMapper
	{
		/// <summary>
		/// Builds a new RLS_Input for the given calculator type from the IpML document; any mapping
		/// helper below throws on an unrecognised name, aborting the whole read.
		/// </summary>
		public static RLS_Input GetQuoteInput(Domain.IpML ipml, Calculator_Types productId)
		{
			var input = new RLS_Input(productId);
			var firstLife = ipml.GetFirstLife();
			firstLife.PersonToClient(input.LifeAssured1);
			var secondLife = ipml.GetSecondLife();
			secondLife.PersonToClient(input.LifeAssured2);
			ipml.PopulatePolicyOwner(input.PolicyOwner);

			input.PolicyStartDate = ipml.product.policyStartDate;
			input.PolicyTerm = ipml.product.policyDuration.term.years;

			input.CalculationBasis = GetRlsCalculationBasis(ipml.product.calculationBasis.type);

			// When the document has no maximum premium, CalculationBasisAmount and
			// PremiumFrequency keep whatever values RLS_Input starts with.
			var ipmlPremium = ipml.GetPremium(ST_ProductPremiumType.MaximumPremium);
			if (ipmlPremium != null)
			{
				input.CalculationBasisAmount = ipmlPremium.GetPremiumAmount();
				input.PremiumFrequency = GetRlsPremiumFrequency(ipmlPremium.frequency);
			}

			// Each entry is tested against all four ids, and unknown ids are ignored; if an id
			// appears twice, the later entry overwrites the earlier one.
			foreach (var keyValue in ipml.product.quotationData)
			{
				if (ST_QuotationDataId.IndexationRate.NameIs(keyValue.id))
				{
					// The stored whole-number rate is turned into the percent string RLS_Input
					// holds; WriteInputToIpML converts it back with PercentToDecimal and
					// Convert.ToInt16.
					input.IndexationRate = ((short)keyValue.value).ToPercentString();
				}
				if (ST_QuotationDataId.IsLifeAssured1Motorcyclist.NameIs(keyValue.id))
				{
					input.LifeAssured1.IsMotorcyclist = (bool)keyValue.value;
				}
				if (ST_QuotationDataId.IsLifeAssured2Motorcyclist.NameIs(keyValue.id))
				{
					input.LifeAssured2.IsMotorcyclist = (bool)keyValue.value;
				}
				if (ST_QuotationDataId.BenefitBasis.NameIs(keyValue.id))
				{
					input.BenefitBasis = GetRlsBenefitBasis((string)keyValue.value);
				}
			}

			input.BrokerCommissionCode = GetRlsBrokerCommissionCode(ipml.product.commissionID);

			var ipmlLifeCover1 = ipml.GetBenefit(ST_ProductBenefitType.LifeCover, firstLife);
			input.Life1LifeCoverRatio = Convert.ToInt32(ipmlLifeCover1.GetBenefitRatio());
			input.Life1LifeCover = ipmlLifeCover1.GetBenefitAmount();

			var ipmlLifeCover2 = ipml.GetBenefit(ST_ProductBenefitType.LifeCover, secondLife);
			input.Life2LifeCoverRatio = Convert.ToInt32(ipmlLifeCover2.GetBenefitRatio());
			input.Life2LifeCover = ipmlLifeCover2.GetBenefitAmount();
			// The second life counts as present only when the document yields a second life, and
			// the writers below use this flag to decide whether to emit joint-life data.
			input.IsSecondLife = secondLife != null;

			return input;
		}

		/// <summary>
		/// Adds calculated results to the document only when the quote has output, but writes
		/// validation results in every case, so a failed calculation still reports its errors.
		/// </summary>
		public static void WriteQuoteToIpML(RLS_Quote quote, Domain.IpML ipml)
		{
			if (quote.Output != null)
			{
				// The premium type is always MonthlyPolicyPremium, while its frequency follows the
				// input's PremiumFrequency.
				ipml.AddPremium(ST_ProductPremiumType.MonthlyPolicyPremium, GetIpmlPremiumFrequency(quote.Input.PremiumFrequency), quote.Output.RegularPremium);

				ipml.AddBenefit(ST_ProductBenefitType.SumAssuredLifeCoverBenefit, quote.Input.LifeAssured1.ClientReference, ST_LifeAssuredType.First, quote.Output.Life1SumAssured);
				if (quote.Input.IsSecondLife)
				{
					ipml.AddBenefit(ST_ProductBenefitType.SumAssuredLifeCoverBenefit, quote.Input.LifeAssured2.ClientReference, ST_LifeAssuredType.Joint, quote.Output.Life2SumAssured);
				}
				ipml.AddQuotationData(ST_QuotationDataId.IsMoneyLaunderingFormRequired, quote.Output.IsMoneyLaunderingFormRequired);

				// The cast requires a start date; with a null PolicyStartDate, converting the
				// nullable value throws InvalidOperationException before the end date is set.
				var policyStart = (DateTime)quote.Input.PolicyStartDate;
				// The end date is the start date plus PolicyTerm whole years, keeping month and
				// day; for example, a 25-year term adds 25 to the year.
				ipml.product.policyEndDate = policyStart.AddYears(quote.Input.PolicyTerm);
				// The Specified flag is set alongside the value so that the end date is treated as
				// present in the document.
				ipml.product.policyEndDateSpecified = true;
			}

			quote.WriteValidationResults(ipml);
		}

		/// <summary>
		/// Writes the quote's input back into the document; nothing is written when Input is null.
		/// </summary>
		public static void WriteInputToIpML(RLS_Quote quote, Domain.IpML ipml)
		{
			if (quote.Input != null)
			{
				ipml.SetApplicant(quote.Input.PolicyOwner);
				ipml.SetLifeAssured(quote.Input.LifeAssured1, ST_LifeAssuredType.First);
				if (quote.Input.IsSecondLife)
				{
					ipml.SetLifeAssured(quote.Input.LifeAssured2, ST_LifeAssuredType.Joint);
				}

				var product = new Product();
				// Assigning a new Product replaces any product section already in the document, so
				// every product field set earlier is discarded.
				ipml.product = product;
				// The product name is set only for these two calculator types; any other ProductId
				// leaves name unset.
				if (quote.Input.ProductId == Calculator_Types.RevisingLifeCoverWithPremiumInput)
				{
					product.name = ST_ProductName.RevisingLifeCoverWithPremiumInput.EnumName();
				}
				else if (quote.Input.ProductId == Calculator_Types.RevisingLifeCoverWithCoverInput)
				{
					product.name = ST_ProductName.RevisingLifeCoverWithCoverInput.EnumName();
				}
				product.version = "1.20";
				if (quote.Input.PolicyStartDate != null)
				{
					product.policyStartDate = quote.Input.PolicyStartDate.Value;
				}

				product.policyDuration = new Duration();
				product.policyDuration.term = new Term { years = quote.Input.PolicyTerm };

				product.calculationBasis = new CalculationBasis();
				product.calculationBasis.type = GetIpmlCalculationBasis(quote.Input.CalculationBasis).EnumName();
				// With premium input, the premium carries the entered amount and the life-cover
				// benefits carry only ratios; with life-cover input, the premium carries only its
				// frequency and the benefits carry the cover amounts.
				if (quote.Input.CalculationBasis == RLSCalculationBasis.PremiumInput)
				{
					ipml.AddPremium(ST_ProductPremiumType.MaximumPremium, GetIpmlPremiumFrequency(quote.Input.PremiumFrequency), quote.Input.CalculationBasisAmount);

					ipml.AddBenefit(ST_ProductBenefitType.LifeCover, quote.Input.LifeAssured1.ClientReference, ST_LifeAssuredType.First, ratio: quote.Input.Life1LifeCoverRatio);
					if (quote.Input.IsSecondLife)
					{
						ipml.AddBenefit(ST_ProductBenefitType.LifeCover, quote.Input.LifeAssured2.ClientReference, ST_LifeAssuredType.Joint, ratio: quote.Input.Life2LifeCoverRatio);
					}
				}
				else if (quote.Input.CalculationBasis == RLSCalculationBasis.LifeCoverInput)
				{
					ipml.AddPremium(ST_ProductPremiumType.MaximumPremium, GetIpmlPremiumFrequency(quote.Input.PremiumFrequency));

					ipml.AddBenefit(ST_ProductBenefitType.LifeCover, quote.Input.LifeAssured1.ClientReference, ST_LifeAssuredType.First, quote.Input.Life1LifeCover);
					if (quote.Input.IsSecondLife)
					{
						ipml.AddBenefit(ST_ProductBenefitType.LifeCover, quote.Input.LifeAssured2.ClientReference, ST_LifeAssuredType.Joint, quote.Input.Life2LifeCover);
					}
				}
				// Converts the input's percent string back to the whole-number form that
				// GetQuoteInput reads with a short cast.
				ipml.AddQuotationData(ST_QuotationDataId.IndexationRate, Convert.ToInt16(quote.Input.IndexationRate.PercentToDecimal()));
				ipml.AddQuotationData(ST_QuotationDataId.BenefitBasis, GetIpmlBenefitBasis(quote.Input.BenefitBasis).EnumName());
				ipml.AddQuotationData(ST_QuotationDataId.IsLifeAssured1Motorcyclist, quote.Input.LifeAssured1.IsMotorcyclist);
				if (quote.Input.IsSecondLife)
				{
					ipml.AddQuotationData(ST_QuotationDataId.IsLifeAssured2Motorcyclist, quote.Input.LifeAssured2.IsMotorcyclist);
				}

				ipml.product.commissionID = CommonMapper.GetIpmlBrokerCommission(quote.Input.BrokerCommissionCode);
			}
		}

		private static RLSCalculationBasis GetRlsCalculationBasis(string calculationBasisName)
		{
			var calculationBasis = RLSCalculationBasis.LifeCoverInput;
			// Pairs the IpML CoverInput name with RLS PremiumInput and the IpML PremiumInput name
			// with RLS LifeCoverInput; GetIpmlCalculationBasis uses the same crossed pairing in
			// reverse.
			if (ST_ProductCalculationBasisType.CoverInput.NameIs(calculationBasisName))
			{
				calculationBasis = RLSCalculationBasis.PremiumInput;
			}
			else if (ST_ProductCalculationBasisType.PremiumInput.NameIs(calculationBasisName))
			{
				calculationBasis = RLSCalculationBasis.LifeCoverInput;
			}
			else
			{
				throw new Exception("Invalid RLS Calculation Basis: " + calculationBasisName);

			}
			return calculationBasis;
		}

		private static RLSPremiumFrequency GetRlsPremiumFrequency(string premiumFrequencyName)
		{
			// The initial value is never returned unchanged, because each branch either assigns a
			// value or throws.
			var premiumFrequency = RLSPremiumFrequency.Annually;
			// Accepts only the annual, monthly, quarterly and semi-annual names, and any other
			// name throws.
			if (ST_Frequency.Annual.NameIs(premiumFrequencyName))
			{
				premiumFrequency = RLSPremiumFrequency.Annually;
			}
			else if (ST_Frequency.Monthly.NameIs(premiumFrequencyName))
			{
				premiumFrequency = RLSPremiumFrequency.Monthly;
			}
			else if (ST_Frequency.Quarterly.NameIs(premiumFrequencyName))
			{
				premiumFrequency = RLSPremiumFrequency.Quarterly;
			}
			else if (ST_Frequency.SemiAnnual.NameIs(premiumFrequencyName))
			{
				premiumFrequency = RLSPremiumFrequency.SemiAnnually;
			}
			else
			{
				throw new Exception("Invalid RLS Premium Frequency: " + premiumFrequencyName);
			}
			return premiumFrequency;
		}

		/// <summary>
		/// Only the VALBERELPlacement and Non commission ids are accepted. Every other id throws.
		/// </summary>
		private static CommissionOptions GetRlsBrokerCommissionCode(CommissionIDType surrenderCommission)
		{
			var brokerCommissionOption = CommissionOptions.Level_25;
			if (surrenderCommission == CommissionIDType.VALBERELPlacement)
			{
				brokerCommissionOption = CommissionOptions.Level_25;
			}
			else if (surrenderCommission == CommissionIDType.Non)
			{
				brokerCommissionOption = CommissionOptions.N_A;
			}
			else
			{
				throw new Exception("Invalid RLS Commission Surrender: " + surrenderCommission);
			}
			return brokerCommissionOption;
		}

		private static RLSBenefitBasis GetRlsBenefitBasis(string benefitBasisName)
		{
			// The ACB name maps to CancellationBenefit and the mortgage-amount name to
			// MortgageAmount; GetIpmlBenefitBasis applies the reverse mapping.
			var benefitBasis = RLSBenefitBasis.CancellationBenefit;
			if (ST_QuotationDataBenefitBasis.ACB.NameIs(benefitBasisName))
			{
				benefitBasis = RLSBenefitBasis.CancellationBenefit;
			}
			else if (ST_QuotationDataBenefitBasis.MortgageAmount.NameIs(benefitBasisName))
			{
				benefitBasis = RLSBenefitBasis.MortgageAmount;
			}
			else
			{
				throw new Exception("Invalid RLS Benefit Basis: " + benefitBasisName);
			}
			return benefitBasis;
		}

		/// <summary>
		/// Reverses GetRlsPremiumFrequency; the default branch throws for any enum value outside
		/// the four listed, such as an integer cast to the enum.
		/// </summary>
		private static ST_Frequency GetIpmlPremiumFrequency(RLSPremiumFrequency rlsFrequency)
		{
			var ipmlFrequency = ST_Frequency.Annual;
			switch (rlsFrequency)
			{
				case RLSPremiumFrequency.Annually:
					ipmlFrequency = ST_Frequency.Annual;
					break;
				case RLSPremiumFrequency.SemiAnnually:
					ipmlFrequency = ST_Frequency.SemiAnnual;
					break;
				case RLSPremiumFrequency.Monthly:
					ipmlFrequency = ST_Frequency.Monthly;
					break;
				case RLSPremiumFrequency.Quarterly:
					ipmlFrequency = ST_Frequency.Quarterly;
					break;
				default:
					throw new Exception("Invalid RLS Premium Frequency: " + rlsFrequency.EnumName());
			}
			return ipmlFrequency;
		}

		/// <summary>
		/// Reverses GetRlsCalculationBasis, so RLS PremiumInput becomes the IpML CoverInput type
		/// and LifeCoverInput becomes PremiumInput.
		/// </summary>
		private static ST_ProductCalculationBasisType GetIpmlCalculationBasis(RLSCalculationBasis rlsCalculationBasis)
		{
			var ipmlCalculationBasis = ST_ProductCalculationBasisType.PremiumInput;
			switch (rlsCalculationBasis)
			{
				case RLSCalculationBasis.PremiumInput:
					ipmlCalculationBasis = ST_ProductCalculationBasisType.CoverInput;
					break;
				case RLSCalculationBasis.LifeCoverInput:
					ipmlCalculationBasis = ST_ProductCalculationBasisType.PremiumInput;
					break;
				default:
					throw new Exception("Invalid RLS Calculation Basis: " + rlsCalculationBasis.EnumName());
			}
			return ipmlCalculationBasis;
		}

		/// <summary>
		/// Reverses GetRlsBenefitBasis; any value other than the two listed members throws.
		/// </summary>
		private static ST_QuotationDataBenefitBasis GetIpmlBenefitBasis(RLSBenefitBasis rlsBenefitBasis)
		{
			var ipmlBenefitBasis = ST_QuotationDataBenefitBasis.ACB;
			switch (rlsBenefitBasis)
			{
				case RLSBenefitBasis.CancellationBenefit:
					ipmlBenefitBasis = ST_QuotationDataBenefitBasis.ACB;
					break;
				case RLSBenefitBasis.MortgageAmount:
					ipmlBenefitBasis = ST_QuotationDataBenefitBasis.MortgageAmount;
					break;
				default:
					throw new Exception("Invalid RLS Benefit Basis: " + rlsBenefitBasis.EnumName());
			}
			return ipmlBenefitBasis;
		}
	}
}
