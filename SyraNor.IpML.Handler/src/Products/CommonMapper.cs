/*
 * Converts between IpML codes (integers, numeric strings and names) and QuariNia enum values for
 * indexation, escalation, deferral, education, desk work and commission, and reads fund choices
 * from the IpML "portfolioManagement" application section. Most conversions from IpML codes throw
 * a plain Exception on an unknown value, while GetWOPIndexationValue and GetIpmlBrokerCommission
 * fall back to a default instead. GetFundsSelected, IsFundAPM and GetAPMFundValue scan the same
 * section: the "automatic" entry marks the automatic fund, and other positive entries become Fund
 * objects whose type is parsed from the entry id.
 */
using SyraNor.IpML.Domain;
using SyraNor.IpML.Handler.Extension;
using SyraNor.IpML.Handler.Utility;
using SyraNor.Quotes.QuariNia.Benefits;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Enums;
using System;
using System.Collections.Generic;
using QuariNia = SyraNor.Quotes.QuariNia;

namespace SyraNor.IpML.Handler.Products
{
	internal static class CommonMapper
	{
		/// <summary>
		/// Accepts only 0, 1, 3, 5, 7, 10 and -1, with -1 selecting QPPIndexed; for example 2
		/// throws.
		/// </summary>
		public static QuariNia.Enums.WOPIndexation GetWOPIndexation(Int32 wopIndexationValue)
		{
			switch (wopIndexationValue)
			{
				case 0:
					return QuariNia.Enums.WOPIndexation.NotIndexed;
				case 1:
					return QuariNia.Enums.WOPIndexation.Indexed1;
				case 3:
					return QuariNia.Enums.WOPIndexation.Indexed3;
				case 5:
					return QuariNia.Enums.WOPIndexation.Indexed5;
				case 7:
					return QuariNia.Enums.WOPIndexation.Indexed7;
				case 10:
					return QuariNia.Enums.WOPIndexation.Indexed10;
				case -1:
					return QuariNia.Enums.WOPIndexation.QPPIndexed;
				default:
					throw (new Exception("Invalid BU WOP Indexation: " + wopIndexationValue));
			}
		}

		/// <summary>
		/// Reverses GetWOPIndexation, but an enum value not listed here maps to 0, so it
		/// round-trips as NotIndexed instead of throwing.
		/// </summary>
		public static Int32 GetWOPIndexationValue(QuariNia.Enums.WOPIndexation wopIndexation)
		{
			switch (wopIndexation)
			{
				case QuariNia.Enums.WOPIndexation.NotIndexed:
					return 0;
				case QuariNia.Enums.WOPIndexation.QPPIndexed:
					return -1;
				case QuariNia.Enums.WOPIndexation.Indexed1:
					return 1;
				case QuariNia.Enums.WOPIndexation.Indexed3:
					return 3;
				case QuariNia.Enums.WOPIndexation.Indexed5:
					return 5;
				case QuariNia.Enums.WOPIndexation.Indexed7:
					return 7;
				case QuariNia.Enums.WOPIndexation.Indexed10:
					return 10;
				default:
					return 0;
			}
		}

		public static QuariNia.Benefits.PreClaimIndexation GetBUPreClaimIndexation(String indexationValue)
		{
			QuariNia.Benefits.PreClaimIndexation bUPreClaimIndexation = QuariNia.Benefits.PreClaimIndexation.IndexedZero;
			// The string is parsed with the current culture's number format; null or non-numeric
			// text throws before any matching.
			Double parsedIndexationValue = Double.Parse(indexationValue);

			// Exact equality works because 0, 1, 1.5, 2.5, 3.5 and 5 are exactly representable as
			// doubles; for example "1.50" parses to 1.5 and matches, while "2" reaches the final
			// else and throws.
			if (parsedIndexationValue == (Double) 0.0)
			{
				bUPreClaimIndexation = QuariNia.Benefits.PreClaimIndexation.IndexedZero;
			}
			else if (parsedIndexationValue == (Double) 1.0)
			{
				bUPreClaimIndexation = QuariNia.Benefits.PreClaimIndexation.IndexedOne;
			}
			else if (parsedIndexationValue == (Double) 1.5)
			{
				bUPreClaimIndexation = QuariNia.Benefits.PreClaimIndexation.IndexedOnePointFive;
			}
			else if (parsedIndexationValue == (Double) 2.5)
			{
				bUPreClaimIndexation = QuariNia.Benefits.PreClaimIndexation.IndexedTwoPointFive;
			}
			else if (parsedIndexationValue == (Double) 3.5)
			{
				bUPreClaimIndexation = QuariNia.Benefits.PreClaimIndexation.IndexedThreePointFive;
			}
			else if (parsedIndexationValue == (Double) 5.0)
			{
				bUPreClaimIndexation = QuariNia.Benefits.PreClaimIndexation.IndexedFive;
			}
			else
			{
				throw (new Exception("Invalid BU Pre-claim Indexation: " + indexationValue));
			}

			return bUPreClaimIndexation;
		}

		public static QuariNia.Benefits.PostClaimEscalation GetBUPostClaimEscalation(Int16 escalationValue)
		{
			// The initial Zero is always replaced or the method throws; only 0, 1 and 3 are
			// accepted.
			QuariNia.Benefits.PostClaimEscalation bUPostClaimEscalation = QuariNia.Benefits.PostClaimEscalation.Zero;
			if (escalationValue == 0)
			{
				bUPostClaimEscalation = QuariNia.Benefits.PostClaimEscalation.Zero;
			}
			else if (escalationValue == 1)
			{
				bUPostClaimEscalation = QuariNia.Benefits.PostClaimEscalation.One;
			}
			else if (escalationValue == 3)
			{
				bUPostClaimEscalation = QuariNia.Benefits.PostClaimEscalation.Three;
			}
			else
			{
				throw (new Exception("Invalid BU Post-claim Escalation: " + escalationValue));
			}

			return bUPostClaimEscalation;
		}

		public static QuariNia.Enums.DeferredPeriod GetBUDeferredPeriod(Int16 deferredPeriod)
		{
			// Only 0, 3 and 6 are accepted; for example 12 throws.
			QuariNia.Enums.DeferredPeriod bUDeferredPeriod = QuariNia.Enums.DeferredPeriod.Zero;
			if (deferredPeriod == 0)
			{
				bUDeferredPeriod = QuariNia.Enums.DeferredPeriod.Zero;
			}
			else if (deferredPeriod == 3)
			{
				bUDeferredPeriod = QuariNia.Enums.DeferredPeriod.Three;
			}
			else if (deferredPeriod == 6)
			{
				bUDeferredPeriod = QuariNia.Enums.DeferredPeriod.Six;
			}
			else
			{
				throw (new Exception("Invalid BU Deferred Period: " + deferredPeriod));
			}

			return bUDeferredPeriod;
		}

		public static QuariNia.Contacts.Contact_Enums.EducationLevels GetBUEducationLevel(String educationLevelName)
		{
			QuariNia.Contacts.Contact_Enums.EducationLevels bUEducationLevel = QuariNia.Contacts.Contact_Enums.EducationLevels.College;
			// Each branch compares the input with a constant's name through NameIs; a name that
			// matches none of the five throws, so the College default is never returned by itself.
			if (Constants.ST_QuotationDataEducation.College.NameIs(educationLevelName))
			{
				bUEducationLevel = QuariNia.Contacts.Contact_Enums.EducationLevels.College;
			}
			else if (Constants.ST_QuotationDataEducation.MastersDegree.NameIs(educationLevelName))
			{
				bUEducationLevel = QuariNia.Contacts.Contact_Enums.EducationLevels.Masters;
			}
			else if (Constants.ST_QuotationDataEducation.Phd.NameIs(educationLevelName))
			{
				bUEducationLevel = QuariNia.Contacts.Contact_Enums.EducationLevels.Phd;
			}
			else if (Constants.ST_QuotationDataEducation.University.NameIs(educationLevelName))
			{
				bUEducationLevel = QuariNia.Contacts.Contact_Enums.EducationLevels.University;
			}
			else if (Constants.ST_QuotationDataEducation.MedicalDegree.NameIs(educationLevelName))
			{
				bUEducationLevel = QuariNia.Contacts.Contact_Enums.EducationLevels.Medical_Degree;
			}
			else
			{
				throw (new Exception("Invalid BU Education Level: " + educationLevelName));
			}

			return bUEducationLevel;
		}

		public static QuariNia.Contacts.Contact_Enums.DeskworkAllocation GetBUDeskWorkAllocation(String deskWorkAllocation)
		{
			QuariNia.Contacts.Contact_Enums.DeskworkAllocation bUDeskworkAllocation = QuariNia.Contacts.Contact_Enums.DeskworkAllocation.None;
			// Same pattern as the education mapping: only the four listed names are accepted and
			// anything else throws.
			if (Constants.ST_QuotationDataDeskWorkAllocation.None.NameIs(deskWorkAllocation))
			{
				bUDeskworkAllocation = QuariNia.Contacts.Contact_Enums.DeskworkAllocation.None;
			}
			else if (Constants.ST_QuotationDataDeskWorkAllocation.Desk35.NameIs(deskWorkAllocation))
			{
				bUDeskworkAllocation = QuariNia.Contacts.Contact_Enums.DeskworkAllocation.Desk35;
			}
			else if (Constants.ST_QuotationDataDeskWorkAllocation.Desk50.NameIs(deskWorkAllocation))
			{
				bUDeskworkAllocation = QuariNia.Contacts.Contact_Enums.DeskworkAllocation.Desk50;
			}
			else if (Constants.ST_QuotationDataDeskWorkAllocation.Desk65.NameIs(deskWorkAllocation))
			{
				bUDeskworkAllocation = QuariNia.Contacts.Contact_Enums.DeskworkAllocation.Desk65;
			}
			else
			{
				throw (new Exception("Invalid BU Desk Work Allocation: " + deskWorkAllocation));
			}

			return bUDeskworkAllocation;
		}

		public static CommissionIDType GetIpmlBrokerCommission(QuariNia.Enums.CommissionOptions brokerCommission)
		{
			// An option not listed below falls to this default, so it maps to ZERO just as
			// ZeroPointZeroZero does.
			var commissionType = CommissionIDType.ZERO;
			switch (brokerCommission)
			{
				case QuariNia.Enums.CommissionOptions.ZeroPointZeroZero:
					return CommissionIDType.ZERO;
				case QuariNia.Enums.CommissionOptions.ZeroPointFiveZero:
					return CommissionIDType.FIVE_ZERO_ZERO;
				case QuariNia.Enums.CommissionOptions.OnePointZeroZero:
					return CommissionIDType.ONE_ZERO_ZERO_ZERO;
				case QuariNia.Enums.CommissionOptions.OnePointOneZero:
					return CommissionIDType.ONE_ONE_ZERO_ZERO;
				case QuariNia.Enums.CommissionOptions.OnePointTwoZero:
					return CommissionIDType.ONE_TWO_ZERO_ZERO;
				case QuariNia.Enums.CommissionOptions.OnePointThreeZero:
					return CommissionIDType.ONE_THREE_ZERO_ZERO;
				case QuariNia.Enums.CommissionOptions.OnePointFourZero:
					return CommissionIDType.ONE_FOUR_ZERO_ZERO;
				case QuariNia.Enums.CommissionOptions.OnePointFiveZero:
					return CommissionIDType.ONE_FIVE_ZERO_ZERO;
				case QuariNia.Enums.CommissionOptions.FlatFeeRenewal:
					return CommissionIDType.FLAT_FEE_RENEWAL;
				case QuariNia.Enums.CommissionOptions.FlatFeeInitial:
					return CommissionIDType.FLAT_FEE_INITIAL;
				default:
					return commissionType;
			}
		}

		/// <summary>
		/// Returns an empty list when application is null or no section has the id
		/// "portfolioManagement"; every such section adds its funds.
		/// </summary>
		public static List<QuariNia.Fund> GetFundsSelected(Domain.IpML ipml)
		{
			var fundsSelected = new List<QuariNia.Fund>();

			if (ipml.application != null)
			{
				foreach (Section section in ipml.application)
				{
					if (section.id.Equals("portfolioManagement"))
					{
						KeyValue[] funds = section.sectionData;
						foreach (KeyValue field in funds)
						{
							// Skips "automatic" and "SUWPX" and any value of 0 or less; each value
							// is converted through ToString and int.Parse, so a non-integer value
							// throws. For example id "X" with value "25" gives a Fund named X at
							// 25 percent.
							if (!field.id.Equals("automatic") && !field.id.Equals("SUWPX") && int.Parse(field.value.ToString()) > 0)
							{
								fundsSelected.Add(new QuariNia.Fund
								{
									name = field.id,
									percentage = int.Parse(field.value.ToString()),
									type = GetFundType(field.id)
								});
							}
						}
					}
				}
			}

			return fundsSelected;
		}

		public static bool IsFundAPM(Domain.IpML ipml)
		{
			if (ipml.application != null)
			{
				foreach (Section section in ipml.application)
				{
					if (section.id.Equals("portfolioManagement"))
					{
						KeyValue[] funds = section.sectionData;
						foreach (KeyValue field in funds)
						{
							// Returns true at the first "automatic" entry with a positive value; a
							// zero or negative value keeps scanning.
							if (field.id.Equals("automatic") && int.Parse(field.value.ToString()) > 0)
								return true;
						}
					}
				}
			}

			return false;
		}

		/// <summary>
		/// The automatic fund takes whatever the FENTATIA fund leaves. For example, FENTATIA 30 gives 70 and
		/// FENTATIA 0 gives 100. With no automatic fund the result is 0, and a FENTATIA value above 100 gives
		/// a negative result.
		/// </summary>
		public static Int32 GetAPMFundValue(Domain.IpML ipml, Int32 FENTATIAFundPercentage)
		{
			// IsFundAPM rescans the application sections, while the percentage comes from the
			// caller rather than from the IpML.
			var isFundAPM = IsFundAPM(ipml);

			if (!isFundAPM)
				return 0;

			if (isFundAPM && FENTATIAFundPercentage == 0)
				return 100;

			return 100 - FENTATIAFundPercentage;
		}

		public static QuariNia.Enums.FundType GetFundType(String value)
		{
			// Enum.Parse here is case-sensitive and throws ArgumentException for a name that is
			// not a FundType member.
			return (QuariNia.Enums.FundType)Enum.Parse(typeof(QuariNia.Enums.FundType), value);
		}
	}
}
