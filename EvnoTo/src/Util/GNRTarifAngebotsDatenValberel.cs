/*
 * Turns a GNR_Quote into a flat object of quote figures: ages, start and retirement dates,
 * contribution and deferral periods as German text, projected annuities and maturity values, and
 * per-year premiums and fund values. The constructor does all the work. It first sets defaults
 * (today's date, empty strings, empty arrays), then overwrites them from the quote's Input and, if
 * present and valid, its Output. The Input part must run first, because the number of contribution
 * years it computes sizes the per-year arrays. After construction every value is a plain property
 * with a public setter.
 */
using System;
using SyraNor.Quotes.QuariNia.Products.GNR;

namespace EvnoTo.Util
{
    public class GNRTarifAngebotsDatenValberel
    {
        /// <summary>
        /// Accepts null: the defaults set first keep every string and array non-null, so readers
        /// need no null checks.
        /// </summary>
        public GNRTarifAngebotsDatenValberel(GNR_Quote valberelAngebot)
        {
            versicherungsbeginn = DateTime.Today;
            rentenbeginnDatum = DateTime.Today;
            beitragszahlungsdauer = string.Empty;
            aufschubdauer = string.Empty;
            finalRegularPremium = new decimal[0];
            fundValues = new decimal[0, 0];
            if (valberelAngebot != null)
            {
                // Stays 0 when Input is null, so even a valid Output then yields empty per-year
                // arrays.
                int beitragsMaxIdx = 0;
                if (valberelAngebot.Input != null)
                {
                    Eintrittsalter = valberelAngebot.Input.AgeAtCommencement;
                    Rentenbeginnalter = valberelAngebot.Input.AgeAtRetirement;
                    // PolicyStartDate is nullable and falls back to today; MaturityDate and
                    // PremiumPaymentEndDate are taken as they are.
                    Versicherungsbeginn = valberelAngebot.Input.PolicyStartDate != null ? (DateTime) valberelAngebot.Input.PolicyStartDate : DateTime.Today;
                    RentenbeginnDatum = valberelAngebot.Input.MaturityDate;
                    var beitragszahlungEnde = valberelAngebot.Input.PremiumPaymentEndDate;
                    // Both durations are measured from the Versicherungsbeginn property set just
                    // above, so that assignment has to come first.
                    Beitragszahlungsdauer = calcDauer(Versicherungsbeginn, beitragszahlungEnde);
                    Aufschubdauer = calcDauer(Versicherungsbeginn, RentenbeginnDatum);
                    beitragsMaxIdx = calcDauerVolleJahre(Versicherungsbeginn, beitragszahlungEnde);
                }
                // Output figures are copied only when Output exists and its validation passed;
                // otherwise they stay 0 and the arrays stay empty.
                if (valberelAngebot.Output != null && valberelAngebot.OutputValidationResult.IsValid)
                {
                    projectedAnnuityLevelPremiumLevel = valberelAngebot.Output.Projected_AnnuityLevel_PremiumLevel;
                    projectedAnnuityLevelPremiumIndex = valberelAngebot.Output.Projected_AnnuityLevel_PremiumIndex;
                    projectedAnnuityIndexPremiumLevel = valberelAngebot.Output.Projected_AnnuityIndex_PremiumLevel;
                    projectedAnnuityIndexPremiumIndex = valberelAngebot.Output.Projected_AnnuityIndex_PremiumIndex;
                    maturityValue = valberelAngebot.Output.MaturityValue;
                    maturityValueProjectedPremiumLevel = valberelAngebot.Output.MaturityValue_Projected_PremiumLevel;
                    // Filled from FundRateFENTATIAGuar of the output.
                    maturityValueGuaranteedPremiumIndexed = valberelAngebot.Output.FundRateFENTATIAGuar;
                    gaf10K = valberelAngebot.Output.GAF10K;
                    sumOfPremiums = valberelAngebot.Output.SumOfPremiums;
                    singlePremium = valberelAngebot.Output.SinglePremium;
                    // Holds one entry per started contribution year: a payment period of 10 years
                    // and 3 months gives 11 entries. fundValues holds four rows of that length.
                    finalRegularPremium = new decimal[beitragsMaxIdx];
                    fundValues = new decimal[4,beitragsMaxIdx];
                    // The quote's per-year indexer counts from 1, so year i lands at array index
                    // i-1. The fund index fi runs from 0 to 3 and is passed on unchanged.
                    for (short i = 1; i <= beitragsMaxIdx; i++)
                    {
                        finalRegularPremium[i-1] = valberelAngebot.Output[i];
                        for (short fi = 0; fi <= 3; fi++)
                        {
                            fundValues[fi, i-1] = valberelAngebot.Output.get_FundValues(fi, i);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Counts the months needed to reach end by stepping from start one month at a time, so a
        /// started month counts as a whole one. From the 15th of a month to the 10th of the month
        /// 14 months later gives 14 months, shown as 1 Jahr und 2 Monate. When start is not before
        /// end, the text Berechnung nicht möglich is returned instead.
        /// </summary>
        private string calcDauer(DateTime start, DateTime end)
        {
            string result = string.Empty;
            if (start.Date >= end.Date)
            {
                return "Berechnung nicht möglich";
            }
            int monate = 0;
            // Each step adds a month to the previous date, not to start. Once a short month cuts
            // the day (for example the 31st to the 30th), later steps keep the shorter day.
            for (DateTime pDate = start.Date; pDate < end.Date; pDate = pDate.AddMonths(1))
            {
                monate++;
            }
            int jahre = monate / 12;
            int restMonate = monate % 12;
            result = jahre.ToString();
            // Singular and plural are chosen for years and months separately. Whole years get no
            // month part, so 24 months gives 2 Jahre.
            if (jahre == 1)
            {
               result += " Jahr";
            }
            else
            {
               result += " Jahre";
            }
            if (restMonate > 0)
            {
                result += " und " + restMonate.ToString();
                if (restMonate == 1)
                {
                    result += " Monat";
                }
                else
                {
                    result += " Monate";
                }
            }

            return result;
        }

        /// <summary>
        /// Uses the same month count as calcDauer but rounds up to whole years. 14 months gives 2
        /// and 24 gives 2; a start on or after end gives 0 because the loop never runs.
        /// </summary>
        private int calcDauerVolleJahre(DateTime start, DateTime end)
        {
            int result = 0;
            int monate = 0;
            for (DateTime pDate = start.Date; pDate < end.Date; pDate = pDate.AddMonths(1))
            {
                monate++;
            }
            result = monate / 12;
            int restMonate = monate % 12;
            if (restMonate > 0)
            {
                result++;
            }

            return result;
        }


        /// <summary>
        /// Plain pass-through properties. The array properties hand out the stored arrays
        /// themselves, so changes made through them alter this object.
        /// </summary>
        public decimal MaturityValue
        {
            get { return maturityValue; }
            set { maturityValue = value; }
        }

        public decimal ProjectedAnnuityIndexPremiumIndex
        {
            get { return projectedAnnuityIndexPremiumIndex; }
            set { projectedAnnuityIndexPremiumIndex = value; }
        }
        public decimal SinglePremium
        {
            get { return singlePremium; }
            set { singlePremium = value; }
        }

        public decimal SumOfPremiums
        {
            get { return sumOfPremiums; }
            set { sumOfPremiums = value; }
        }

        /// <summary>
        /// The only double value; all the other figures are decimal.
        /// </summary>
        public double Gaf10K
        {
            get { return gaf10K; }
            set { gaf10K = value; }
        }

        public decimal[,] FundValues
        {
            get { return fundValues; }
            set { fundValues = value; }
        }

        public decimal[] FinalRegularPremium
        {
            get { return finalRegularPremium; }
            set { finalRegularPremium = value; }
        }

        public decimal MaturityValueGuaranteedPremiumIndexed
        {
            get { return maturityValueGuaranteedPremiumIndexed; }
            set { maturityValueGuaranteedPremiumIndexed = value; }
        }

        public decimal MaturityValueProjectedPremiumLevel
        {
            get { return maturityValueProjectedPremiumLevel; }
            set { maturityValueProjectedPremiumLevel = value; }
        }

        public decimal ProjectedAnnuityIndexPremiumLevel
        {
            get { return projectedAnnuityIndexPremiumLevel; }
            set { projectedAnnuityIndexPremiumLevel = value; }
        }

        public decimal ProjectedAnnuityLevelPremiumIndex
        {
            get { return projectedAnnuityLevelPremiumIndex; }
            set { projectedAnnuityLevelPremiumIndex = value; }
        }

        public decimal ProjectedAnnuityLevelPremiumLevel
        {
            get { return projectedAnnuityLevelPremiumLevel; }
            set { projectedAnnuityLevelPremiumLevel = value; }
        }

        public string Aufschubdauer
        {
            get { return aufschubdauer; }
            set { aufschubdauer = value; }
        }

        public string Beitragszahlungsdauer
        {
            get { return beitragszahlungsdauer; }
            set { beitragszahlungsdauer = value; }
        }

        public int Eintrittsalter
        {
            get { return eintrittsalter; }
            set { eintrittsalter = value; }
        }

        public int Rentenbeginnalter
        {
            get { return rentenbeginnalter; }
            set { rentenbeginnalter = value; }
        }

        public DateTime Versicherungsbeginn
        {
            get { return versicherungsbeginn; }
            set { versicherungsbeginn = value; }
        }

        public DateTime RentenbeginnDatum
        {
            get { return rentenbeginnDatum; }
            set { rentenbeginnDatum = value; }
        }

        private int eintrittsalter;
        private int rentenbeginnalter;
        private DateTime versicherungsbeginn;
        private DateTime rentenbeginnDatum;
        private string beitragszahlungsdauer;
        private string aufschubdauer;
        decimal projectedAnnuityLevelPremiumLevel;
        decimal projectedAnnuityLevelPremiumIndex;
        decimal projectedAnnuityIndexPremiumLevel;
        decimal projectedAnnuityIndexPremiumIndex;
        decimal maturityValueProjectedPremiumLevel;
        decimal maturityValueGuaranteedPremiumIndexed;
        decimal maturityValue;
        decimal[] finalRegularPremium;
        decimal[,] fundValues;
        double gaf10K;
        decimal sumOfPremiums;
        decimal singlePremium;
    }
}
