/*
 * Extension methods that read from and write into an IpML document held in memory. The readers
 * resolve a reference by comparing an element's href with a person's or company's id, or take the
 * first entry whose type or id matches an enum through NameIs. The amount and benefit-data getters
 * fall back to 0 or null, so callers can chain them after a lookup that found nothing. The writers
 * build a fresh element and upsert it into one of the document's arrays: a matching entry is
 * replaced at its index, otherwise the array is reallocated one slot longer with the new element
 * last. Product methods dereference ipml.product unchecked, and the header writers do nothing
 * until AddHeader has set a header.
 */
namespace SyraNor.IpML.Handler.Utility
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using SyraNor.IpML.Domain;
    using SyraNor.IpML.Constants;
    using SyraNor.IpML.Handler.Extension;

    /// <summary>
    /// Internal and static, so these extensions are visible only inside this assembly.
    /// </summary>
    internal static class IpMLUtils
    {
        /// <summary>
        /// Returns null when there is no applicant or no person whose id equals the applicant's
        /// href; ipml.person itself must be non-null, since FirstOrDefault throws on a null source.
        /// </summary>
        public static Person GetPersonPolicyOwner(this IpML ipml)
        {
            Applicant policyOwner = ipml.applicant;
            return ipml.person.FirstOrDefault(p => policyOwner is not null && p.id == policyOwner.href);
        }

        /// <summary>
        /// Mirrors the person lookup against the company array and also returns null when no
        /// company id matches the applicant's href.
        /// </summary>
        public static Company GetCompanyPolicyOwner(this IpML ipml)
        {
            Applicant policyOwner = ipml.applicant;
            return ipml.company.FirstOrDefault(p => policyOwner is not null && p.id == policyOwner.href);
        }

        public static Person GetFirstLife(this IpML ipml)
        {
            // Takes the first LifeAssured whose type names LifeAssured1, then resolves its href to
            // a person; AddLifeAssured keeps one entry per type, so when the array was built
            // through it this first match is the only one.
            LifeAssured firstLife = ipml.lifeAssured.FirstOrDefault(l => ST_LifeAssuredType.LifeAssured1.NameIs(l.type));
            return ipml.person.FirstOrDefault(p => firstLife is not null && p.id == firstLife.href);
        }

        public static Person GetSecondLife(this IpML ipml)
        {
            // Same two-step resolution as GetFirstLife using the LifeAssured2 type; a document
            // with no LifeAssured2 entry yields null.
            LifeAssured secondLife = ipml.lifeAssured.FirstOrDefault(l => ST_LifeAssuredType.LifeAssured2.NameIs(l.type));
            return ipml.person.FirstOrDefault(p => secondLife is not null && p.id == secondLife.href);
        }

        public static Premium GetPremium(this IpML ipml, ST_ProductPremiumType premiumType)
        {
            // Unlike GetIncome, the premium array is read without a null check, so product and
            // product.premium must both be set.
            return ipml.product.premium.FirstOrDefault(p => premiumType.NameIs(p.type));
        }

        public static Income GetIncome(this IpML ipml, ST_ProductIncomeType incomeType)
        {
            // The null-conditional makes a missing income array return null instead of throwing.
            return ipml.product.income?.FirstOrDefault(p => incomeType.NameIs(p.type));
        }

        public static MaturityValue GetMaturityValue(this IpML ipml, ST_ProductMaturityValueType maturityValueType)
        {
            // Here product.maturityValue must be non-null, as FirstOrDefault throws on a null
            // source.
            return ipml.product.maturityValue.FirstOrDefault(p => maturityValueType.NameIs(p.type));
        }

        /// <summary>
        /// benefitType is a plain Enum, so any enum can be passed whose name matches a benefit's
        /// type string; a null benefit array gives null.
        /// </summary>
        public static Benefit GetBenefit(this IpML ipml, Enum benefitType)
        {
            Benefit benefit = null;

            if (ipml.product.benefit is not null)
                benefit = ipml.product.benefit.FirstOrDefault(b => benefitType.NameIs(b.type));

            return benefit;
        }

        /// <summary>
        /// Narrows the match to a benefit whose lifeAssured href equals the person's id, skipping
        /// benefits with no lifeAssured; a null person short-circuits to null, so results of
        /// GetFirstLife or GetSecondLife can be passed straight in.
        /// </summary>
        public static Benefit GetBenefit(this IpML ipml, Enum benefitType, Person person)
        {
            Benefit benefit = null;

            if (ipml.product.benefit is not null && person is not null)
                benefit = ipml.product.benefit.FirstOrDefault(b => benefitType.NameIs(b.type) && b.lifeAssured is not null && b.lifeAssured.href == person.id);

            return benefit;
        }

        /// <summary>
        /// Gives the Ratio entry of benefitData as a decimal, or 0 for a null benefit, null data or
        /// no Ratio entry.
        /// </summary>
        public static decimal GetBenefitRatio(this Benefit benefit)
        {
            decimal ratio = 0;
            if (benefit is not null)
            {
                // With no Ratio entry the expression becomes null ?? 0m, a boxed decimal 0, so the
                // unboxing cast still succeeds; AddBenefit stores ratios as decimal, which is the
                // type this cast unboxes.
                if (benefit.benefitData is not null)
                    ratio = (decimal)(benefit.benefitData.FirstOrDefault(b => ST_BenefitDataId.Ratio.NameIs(b.id))?.value ?? 0m);
            }
            return ratio;
        }

        /// <summary>
        /// Returns null rather than 0 when the ClaimEndAge entry is absent, so callers can tell a
        /// missing end age from a stored one.
        /// </summary>
        public static int? GetBenefitRequestedBenefitEndAge(this Benefit benefit)
        {
            int? maxAge = null;

            if (benefit is not null && benefit.benefitData is not null)
            {
                // KeyValueComparer decides whether an entry with the ClaimEndAge id exists; the
                // value is then unboxed to int, matching the int that AddBenefit stores for this
                // id.
                if (benefit.benefitData.Contains(new KeyValue() { id = ST_BenefitDataId.ClaimEndAge.EnumName() }, new KeyValueComparer()))
                    maxAge = (int)benefit.benefitData.FirstOrDefault(b => ST_BenefitDataId.ClaimEndAge.NameIs(b.id)).value;
            }

            return maxAge;
        }

        /// <summary>
        /// Same pattern as the end-age getter, except a missing benefit, data array or entry gives
        /// 0 instead of null.
        /// </summary>
        public static int GetWOPIndexationRate(this Benefit benefit)
        {
            int indexation = 0;

            if (benefit is not null && benefit.benefitData is not null)
            {
                // The (int) cast unboxes the stored object, which AddBenefit writes as an int for
                // WOPIndexation.
                if (benefit.benefitData.Contains(new KeyValue() { id = ST_BenefitDataId.WOPIndexation.EnumName() }, new KeyValueComparer()))
                    indexation = (int)benefit.benefitData.FirstOrDefault(b => ST_BenefitDataId.WOPIndexation.NameIs(b.id)).value;
            }

            return indexation;
        }

        /// <summary>
        /// A result of 0 cannot be told apart from a null benefit or a null amount; callers that
        /// need the difference must check the benefit first.
        /// </summary>
        public static decimal GetBenefitAmount(this Benefit benefit)
        {
            decimal amount = 0;
            if (benefit is not null && benefit.amount is not null)
            {
                amount = benefit.amount.value;
            }
            return amount;
        }

        /// <summary>
        /// Same null-to-zero fallback as GetBenefitAmount, taking a Premium found by GetPremium.
        /// </summary>
        public static decimal GetPremiumAmount(this Premium premium)
        {
            decimal amount = 0;
            if (premium is not null && premium.amount is not null)
            {
                amount = premium.amount.value;
            }
            return amount;
        }

        /// <summary>
        /// Same null-to-zero fallback, so it can follow GetIncome, which may return null.
        /// </summary>
        public static decimal GetIncomeAmount(this Income income)
        {
            decimal amount = 0;
            if (income is not null && income.amount is not null)
            {
                amount = income.amount.value;
            }
            return amount;
        }

        /// <summary>
        /// Same null-to-zero fallback for a MaturityValue found by GetMaturityValue.
        /// </summary>
        public static decimal GetMaturityValueAmount(this MaturityValue maturityValue)
        {
            decimal amount = 0;
            if (maturityValue is not null && maturityValue.amount is not null)
            {
                amount = maturityValue.amount.value;
            }
            return amount;
        }

        /// <summary>
        /// The broker null check sits inside the lambda, so a missing broker reference gives null
        /// after scanning; ipml.person must still be non-null.
        /// </summary>
        public static Person GetBroker(this IpML ipml)
        {
            return ipml.person.FirstOrDefault(p => ipml.broker is not null && p.id == ipml.broker.href);
        }

        /// <summary>
        /// Same as GetBroker but resolves the brokerage href against the company array.
        /// </summary>
        public static Company GetBrokerage(this IpML ipml)
        {
            return ipml.company.FirstOrDefault(p => ipml.brokerage is not null && p.id == ipml.brokerage.href);
        }

        /// <summary>
        /// Sections are matched by id; after AddApplicationSection with isUnique false several
        /// sections can share an id, and the first in array order is returned.
        /// </summary>
        public static Section GetSection(this IpML ipml, ST_ApplicationSectionId sectionId)
        {
            return ipml.application.FirstOrDefault(s => sectionId.NameIs(s.id));
        }

        /// <summary>
        /// Upserts a premium keyed on type alone, so each premium type appears at most once as long
        /// as every premium is added here.
        /// </summary>
        public static void AddPremium(this IpML ipml, ST_ProductPremiumType premiumType, ST_Frequency? frequency, decimal? amount = null)
        {
            Premium newPremium = new Premium();
            newPremium.type = premiumType.EnumName();
            // Frequency and amount are written only when supplied; an amount is tagged CAD.
            if (frequency is not null)
                newPremium.frequency = frequency.EnumName();
            if (amount is not null)
            {
                newPremium.amount = new Amount();
                newPremium.amount.currency = ST_Currency.CAD.EnumName();
                newPremium.amount.value = amount.Value;
            }

            // premiumCount stays 0 for a null array, so the add branch allocates a one-element
            // array.
            int premiumCount = 0;
            bool isAdd = true;
            if (ipml.product.premium is not null)
            {
                premiumCount = ipml.product.premium.Length;
                for (int i = 0; i < premiumCount; i++)
                {
                    // A match replaces the whole element, so a frequency or amount on the old
                    // premium is lost if the new call omits it.
                    if (ipml.product.premium[i].type == newPremium.type)
                    {
                        ipml.product.premium[i] = newPremium;
                        isAdd = false;
                        break;
                    }
                }
            }

            if (isAdd)
            {
                // Example: two premiums of other types give a new array of three, with slots 0 and
                // 1 copied and the new premium in slot 2.
                Premium[] aNewPremium = new Premium[premiumCount + 1];
                if (premiumCount > 0)
                {
                    Array.Copy(ipml.product.premium, aNewPremium, premiumCount);
                }
                aNewPremium[premiumCount] = newPremium;
                ipml.product.premium = aNewPremium;
            }
        }

        /// <summary>
        /// Builds a benefit for one life and upserts it keyed on type plus lifeAssured href, so the
        /// same benefit type can exist once per life; optional arguments left null are not written.
        /// </summary>
        public static void AddBenefit(this IpML ipml, ST_ProductBenefitType benefitType, string lifeAssuredId, ST_LifeAssuredType lifeAssuredType,
            decimal? amount = null, bool selected = false, bool outputSelected = false, int? termYears = null, int? retirementAge = null, string frequency = null, decimal? ratio = null, 
            int? claimEndAge = null, int? wopIndexation = null)
        {
            Benefit newBenefit = new Benefit();
            newBenefit.type = benefitType.EnumName();
            newBenefit.lifeAssured = new LifeAssured();
            newBenefit.lifeAssured.href = lifeAssuredId;
            newBenefit.lifeAssured.type = lifeAssuredType.EnumName();

            if (amount is not null)
            {
                newBenefit.amount = new Amount();
                newBenefit.amount.currency = ST_Currency.CAD.EnumName();
                newBenefit.amount.value = amount.Value;
            }

            // outputSelected goes to selectedSpecified separately from the selected value, so the
            // two flags are set independently of each other.
            newBenefit.selected = selected;
            newBenefit.selectedSpecified = outputSelected;

            // termYears takes precedence: when both termYears and retirementAge are given, only
            // the term is written.
            if (termYears is not null)
            {
                newBenefit.duration = new Duration();
                newBenefit.duration.term = new Term();
                newBenefit.duration.term.years = termYears.Value;
            }
            else if (retirementAge is not null)
            {
                newBenefit.duration = new Duration();
                newBenefit.duration.retirementAge = retirementAge.Value;
                // retirementAgeSpecified is set together with the age; the term branch has no such
                // flag.
                newBenefit.duration.retirementAgeSpecified = true;
            }
            if (frequency is not null)
            {
                newBenefit.frequency = frequency;
            }

            // Data entries are added in the order Ratio, ClaimEndAge, WOPIndexation; the getters
            // find them by id, so this order does not affect reads.
            List<KeyValue> data = new List<KeyValue>();
            if (ratio is not null)
            {
                data.Add(AddBenefitData(ST_BenefitDataId.Ratio.EnumName(), ratio.Value));
            }
            // A claimEndAge of 0 or below is treated as absent and no entry is stored, so
            // GetBenefitRequestedBenefitEndAge then returns null.
            if (claimEndAge is not null && claimEndAge > 0)
            {
                data.Add(AddBenefitData(ST_BenefitDataId.ClaimEndAge.EnumName(), claimEndAge.Value));
            }
            // A wopIndexation of 0 is still stored, unlike a claimEndAge of 0.
            if (wopIndexation is not null)
            {
                data.Add(AddBenefitData(ST_BenefitDataId.WOPIndexation.EnumName(), wopIndexation.Value));
            }
            // benefitData stays null when no data was given, and the benefit-data getters then
            // return their defaults.
            if (data.Count > 0)
            {
                newBenefit.benefitData = new KeyValue[data.Count];
                newBenefit.benefitData = data.ToArray();
            }

            int benefitCount = 0;
            bool isAdd = true;
            if (ipml.product.benefit is not null)
            {
                benefitCount = ipml.product.benefit.Length;
                for (int i = 0; i < benefitCount; i++)
                {
                    // Example: a benefit of the same type for the second life does not match the
                    // first life's entry, so it is appended and both remain.
                    if (ipml.product.benefit[i].type == newBenefit.type &&
                        ipml.product.benefit[i].lifeAssured.href == newBenefit.lifeAssured.href)
                    {
                        ipml.product.benefit[i] = newBenefit;
                        isAdd = false;
                        break;
                    }
                }
            }

            if (isAdd)
            {
                Benefit[] aNewBenefit = new Benefit[benefitCount + 1];
                if (benefitCount > 0)
                {
                    Array.Copy(ipml.product.benefit, aNewBenefit, benefitCount);
                }
                aNewBenefit[benefitCount] = newBenefit;
                ipml.product.benefit = aNewBenefit;
            }
        }

        /// <summary>
        /// Each overload boxes the value with its own type, which is what the (int) and (decimal)
        /// casts in the getters unbox.
        /// </summary>
        private static KeyValue AddBenefitData(string type, int value)
        {
            return new KeyValue { id = type, value = value };

        }

        private static KeyValue AddBenefitData(string type, decimal value)
        {
            return new KeyValue { id = type, value = value };

        }

        //non E10, add benefit without claimEndAge and Indexation
        public static void AddBenefit(this IpML ipml, ST_ProductBenefitType benefitType, string lifeAssuredId, ST_LifeAssuredType lifeAssuredType,
            decimal amount, bool selected, bool outputSelected)
        {
            AddBenefit(ipml, benefitType, lifeAssuredId, lifeAssuredType, amount, selected, outputSelected, null, null, null, null, null);
        }

        //non E10, add benefit without ratio, selected and outputSelected = false     
        public static void AddBenefit(this IpML ipml, ST_ProductBenefitType benefitType, string lifeAssuredId, ST_LifeAssuredType lifeAssuredType,
            decimal amount)
        {
            AddBenefit(ipml, benefitType, lifeAssuredId, lifeAssuredType, amount, false, false, null, null, null, null, null);
        }

        //non E10, add benefit with termYears
        public static void AddBenefit(this IpML ipml, ST_ProductBenefitType benefitType, string lifeAssuredId, ST_LifeAssuredType lifeAssuredType,
            decimal amount, int termYears)
        {
            AddBenefit(ipml, benefitType, lifeAssuredId, lifeAssuredType, amount, false, false, termYears, null, null, null, null);
        }

        //non E10, add benefit with frequency
        public static void AddBenefit(this IpML ipml, ST_ProductBenefitType benefitType, string lifeAssuredId, ST_LifeAssuredType lifeAssuredType,
            decimal amount, string frequency)
        {
            AddBenefit(ipml, benefitType, lifeAssuredId, lifeAssuredType, amount, false, false, null, null, frequency, null, null);
        }

        /// <summary>
        /// Builds a CAD maturity value and upserts it keyed on type plus lifeAssured href, using
        /// the same replace-or-append step as AddBenefit.
        /// </summary>
        public static void AddMaturityValue(this IpML ipml, ST_ProductMaturityValueType matValueType, string lifeAssuredId, ST_LifeAssuredType lifeAssuredType,
            decimal amount, bool outputRate, double rate)
        {
            MaturityValue newMatValue = new MaturityValue();
            newMatValue.type = matValueType.EnumName();
            newMatValue.lifeAssured = new LifeAssured();
            newMatValue.lifeAssured.href = lifeAssuredId;
            newMatValue.lifeAssured.type = lifeAssuredType.EnumName();
            newMatValue.amount = new Amount();
            newMatValue.amount.currency = ST_Currency.CAD.EnumName();
            newMatValue.amount.value = amount;
            // rateSpecified is set to true on every call, and the rate is written as given.
            newMatValue.rateSpecified = true;
            newMatValue.rate = rate;

            int matValueCount = 0;
            bool isAdd = true;
            if (ipml.product.maturityValue is not null)
            {
                matValueCount = ipml.product.maturityValue.Length;
                for (int i = 0; i < matValueCount; i++)
                {
                    if (ipml.product.maturityValue[i].type == newMatValue.type &&
                        ipml.product.maturityValue[i].lifeAssured.href == newMatValue.lifeAssured.href)
                    {
                        ipml.product.maturityValue[i] = newMatValue;
                        isAdd = false;
                        break;
                    }
                }
            }

            if (isAdd)
            {
                MaturityValue[] aNewMatValue = new MaturityValue[matValueCount + 1];
                if (matValueCount > 0)
                {
                    Array.Copy(ipml.product.maturityValue, aNewMatValue, matValueCount);
                }
                aNewMatValue[matValueCount] = newMatValue;
                ipml.product.maturityValue = aNewMatValue;
            }
        }

        //non E10, add maturity value with rate = 0
        public static void AddMaturityValue(this IpML ipml, ST_ProductMaturityValueType matValueType, string lifeAssuredId,
            ST_LifeAssuredType lifeAssuredType, decimal amount)
        {
            // The maturity value built here still carries rate 0 with rateSpecified true.
            AddMaturityValue(ipml, matValueType, lifeAssuredId, lifeAssuredType, amount, false, 0);
        }

        /// <summary>
        /// Upserts an income keyed on type plus lifeAssured href; the dates array reference is
        /// stored as given, and frequency is written only when outputFrequency is true.
        /// </summary>
        public static void AddIncome(this IpML ipml, ST_ProductIncomeType incomeType, string lifeAssuredId, ST_LifeAssuredType lifeAssuredType,
            decimal amount, bool outputFrequency, ST_Frequency frequency, Date[] dates)
        {
            Income newIncome = new Income();
            newIncome.type = incomeType.EnumName();
            newIncome.lifeAssured = new LifeAssured();
            newIncome.lifeAssured.href = lifeAssuredId;
            newIncome.lifeAssured.type = lifeAssuredType.EnumName();
            newIncome.amount = new Amount();
            newIncome.amount.currency = ST_Currency.CAD.EnumName();
            newIncome.amount.value = amount;
            if (outputFrequency)
            {
                newIncome.frequency = frequency.EnumName();
            }
            newIncome.date = dates;

            int incomeCount = 0;
            bool isAdd = true;
            if (ipml.product.income is not null)
            {
                incomeCount = ipml.product.income.Length;
                for (int i = 0; i < incomeCount; i++)
                {
                    if (ipml.product.income[i].type == newIncome.type && ipml.product.income[i].lifeAssured.href == newIncome.lifeAssured.href)
                    {
                        ipml.product.income[i] = newIncome;
                        isAdd = false;
                        break;
                    }
                }
            }

            if (isAdd)
            {
                Income[] aNewIncome = new Income[incomeCount + 1];
                if (incomeCount > 0)
                {
                    Array.Copy(ipml.product.income, aNewIncome, incomeCount);
                }
                aNewIncome[incomeCount] = newIncome;
                ipml.product.income = aNewIncome;
            }
        }

        //non IR, add Income without Dates settings
        public static void AddIncome(this IpML ipml, ST_ProductIncomeType incomeType, string lifeAssuredId, ST_LifeAssuredType lifeAssuredType,
            decimal amount, bool outputFrequency, ST_Frequency frequency)
        {
            AddIncome(ipml, incomeType, lifeAssuredId, lifeAssuredType, amount, outputFrequency, frequency, null);
        }

        //IR, add Income without Frequency and Dates settings
        public static void AddIncome(this IpML ipml, ST_ProductIncomeType incomeType, string lifeAssuredId, ST_LifeAssuredType lifeAssuredType,
            decimal amount)
        {
            // The literal 0 converts implicitly to ST_Frequency; with outputFrequency false it is
            // never written, and the chain ends in the full overload with null dates.
            AddIncome(ipml, incomeType, lifeAssuredId, lifeAssuredType, amount, false, 0);
        }

        /// <summary>
        /// With overwrite the existing messages are cleared before the new list is appended; a null
        /// or empty list with overwrite leaves header.message null.
        /// </summary>
        public static void AddMessages(this IpML ipml, List<HeaderMessage> messages, bool overwrite)
        {
            if (overwrite && ipml.header is not null)
            {
                ipml.header.message = null;
            }

            if (messages is not null && messages.Count > 0 && ipml.header is not null)
            {
                int existingCount = 0;
                if (ipml.header.message is not null)
                {
                    existingCount = ipml.header.message.Length;
                }

                // Example: two existing messages and three new ones give an array of five, the
                // existing ones in slots 0 and 1 and the new ones in slots 2 to 4.
                HeaderMessage[] newMessages = new HeaderMessage[existingCount + messages.Count];

                if (existingCount > 0)
                {
                    Array.Copy(ipml.header.message, newMessages, existingCount);
                }

                // After the copy, existingCount serves as the write cursor into the new array.
                foreach (HeaderMessage msg in messages)
                {
                    newMessages[existingCount] = msg;
                    existingCount++;
                }

                ipml.header.message = newMessages;
            }
        }

        /// <summary>
        /// Upserts one quotation entry keyed on its id string; dataValue is stored as the object
        /// given, so a reader must cast to the type written here.
        /// </summary>
        public static void AddQuotationData(this IpML ipml, ST_QuotationDataId dataId, object dataValue)
        {
            KeyValue newQuoteData = new KeyValue();
            newQuoteData.id = dataId.EnumName();
            newQuoteData.value = dataValue;


            int dataCount = 0;
            bool isAdd = true;
            if (ipml.product.quotationData is not null)
            {
                dataCount = ipml.product.quotationData.Length;
                for (int i = 0; i < dataCount; i++)
                {
                    if (ipml.product.quotationData[i].id == newQuoteData.id)
                    {
                        ipml.product.quotationData[i] = newQuoteData;
                        isAdd = false;
                        break;
                    }
                }
            }

            if (isAdd)
            {
                KeyValue[] aNewQuoteData = new KeyValue[dataCount + 1];
                if (dataCount > 0)
                {
                    Array.Copy(ipml.product.quotationData, aNewQuoteData, dataCount);
                }
                aNewQuoteData[dataCount] = newQuoteData;
                ipml.product.quotationData = aNewQuoteData;
            }
        }

        /// <summary>
        /// With isUnique true the first section with the same id is replaced; with false the
        /// section is appended regardless, so duplicate ids can build up.
        /// </summary>
        public static void AddApplicationSection(this IpML ipml, Section newSection, bool isUnique)
        {
            int sectionCount = 0;
            bool isAdd = true;
            if (ipml.application is not null)
            {
                sectionCount = ipml.application.Length;
                // When isUnique is false the scan is skipped and isAdd stays true.
                if (isUnique)
                {
                    for (int i = 0; i < sectionCount; i++)
                    {
                        if (ipml.application[i].id == newSection.id)
                        {
                            ipml.application[i] = newSection;
                            isAdd = false;
                            break;
                        }
                    }
                }
            }

            if (isAdd)
            {
                Section[] aNewSection = new Section[sectionCount + 1];
                if (sectionCount > 0)
                {
                    Array.Copy(ipml.application, aNewSection, sectionCount);
                }
                aNewSection[sectionCount] = newSection;
                ipml.application = aNewSection;
            }
        }

        /// <summary>
        /// Does nothing while the header is null, so AddHeader must run first.
        /// </summary>
        public static void SetHeaderStatus(this IpML ipml, ST_HeaderStatus status)
        {
            if (ipml.header is not null)
            {
                ipml.header.status = status.EnumName();
            }
        }

        /// <summary>
        /// Replaces any existing header outright, dropping its status and messages, so it belongs
        /// before SetHeaderStatus and AddMessages.
        /// </summary>
        public static void AddHeader(this IpML ipml, string initiatorId, string recipientId)
        {
            Header header = new Header();
            // The "D" format gives the hyphenated GUID form; creationTimestamp uses local time
            // from DateTime.Now.
            header.identifier = System.Guid.NewGuid().ToString("D");
            header.creationTimestamp = DateTime.Now;
            header.messageVersion = "1.0.0.0";
            header.initiatorId = initiatorId;
            header.recipientId = recipientId;
            ipml.header = header;
        }

        /// <summary>
        /// Upserts by id, replacing a person in place so its array position and any href that names
        /// the id stay valid; a null person is ignored.
        /// </summary>
        public static void AddPerson(this IpML ipml, Person person)
        {
            if (person is not null)
            {
                int personCount = 0;
                bool isAdd = true;
                if (ipml.person is not null)
                {
                    personCount = ipml.person.Length;
                    for (int i = 0; i < personCount; i++)
                    {
                        if (ipml.person[i].id == person.id)
                        {
                            ipml.person[i] = person;
                            isAdd = false;
                            break;
                        }
                    }
                }

                if (isAdd)
                {
                    Person[] aNewPerson = new Person[personCount + 1];
                    if (personCount > 0)
                    {
                        Array.Copy(ipml.person, aNewPerson, personCount);
                    }
                    aNewPerson[personCount] = person;

                    ipml.person = aNewPerson;
                }
            }
        }

        /// <summary>
        /// Same id-keyed upsert as AddPerson for the company array; a null company is ignored.
        /// </summary>
        public static void AddCompany(this IpML ipml, Company company)
        {
            if (company is not null)
            {
                int companyCount = 0;
                bool isAdd = true;
                if (ipml.company is not null)
                {
                    companyCount = ipml.company.Length;
                    for (int i = 0; i < companyCount; i++)
                    {
                        if (ipml.company[i].id == company.id)
                        {
                            ipml.company[i] = company;
                            isAdd = false;
                            break;
                        }
                    }
                }

                if (isAdd)
                {
                    Company[] aNewCompany = new Company[companyCount + 1];
                    if (companyCount > 0)
                    {
                        Array.Copy(ipml.company, aNewCompany, companyCount);
                    }
                    aNewCompany[companyCount] = company;

                    ipml.company = aNewCompany;
                }
            }
        }

        /// <summary>
        /// Keyed on type rather than href: a new LifeAssured1 entry replaces the previous one even
        /// when it points at another person, which keeps one entry per type for GetFirstLife and
        /// GetSecondLife.
        /// </summary>
        public static void AddLifeAssured(this IpML ipml, LifeAssured lifeAssured)
        {
            if (lifeAssured is not null)
            {
                int lifeAssuredCount = 0;
                bool isAdd = true;
                if (ipml.lifeAssured is not null)
                {
                    lifeAssuredCount = ipml.lifeAssured.Length;
                    for (int i = 0; i < lifeAssuredCount; i++)
                    {
                        if (ipml.lifeAssured[i].type == lifeAssured.type)
                        {
                            ipml.lifeAssured[i] = lifeAssured;
                            isAdd = false;
                            break;
                        }
                    }
                }

                if (isAdd)
                {
                    LifeAssured[] aNewLifeAssured = new LifeAssured[lifeAssuredCount + 1];
                    if (lifeAssuredCount > 0)
                    {
                        Array.Copy(ipml.lifeAssured, aNewLifeAssured, lifeAssuredCount);
                    }
                    aNewLifeAssured[lifeAssuredCount] = lifeAssured;

                    ipml.lifeAssured = aNewLifeAssured;
                }
            }
        }
    }
}
