/*
 * Fills the placeholder variables of a basis-pension report template with formatted values from a
 * VersorgungsWegBasisrente and from illustration offer data fetched through
 * VeryDirtyNotThreadSaveStuff. Callers set the template name with setFilePathForlage and the
 * pension object with setBasisrente, and both must be set before ErsetzeTextvariablen runs,
 * because that method reads basisrente with no null check. ErsetzeTextvariablen first lets the
 * base class replace its variables. It then fills scalar values, then one set of multi-line
 * columns built from per-year arrays, and finally per-growth-rate values read from illustration
 * indices 0 to 3.
 */
using System.Windows.Forms;
using Common_Base.Config;
using EvraRia.Util;
using Common_Core.Model.SzenarioDaten;
using Common_Print.TextGenerators;
using EvnoTo.Util;
using System.Text;
using Common_Core.Model;

namespace DrateMex.Print
{
    public class TXTextGenReportReportvorlageGNRNettowertentwicklungEinmaligeBeitraege : TXTextGenReportBasis
    {
        /// <summary>
        /// Null until setBasisrente is called, so ErsetzeTextvariablen throws a
        /// NullReferenceException if it runs before then.
        /// </summary>
        VersorgungsWegBasisrente basisrente;
        public TXTextGenReportReportvorlageGNRNettowertentwicklungEinmaligeBeitraege()
            : base()
        {
        }

        /// <summary>
        /// Stays empty until setFilePathForlage runs, so getFilePathVorlage returns an empty path
        /// before that.
        /// </summary>
        private string docName = string.Empty;
        internal void setFilePathForlage(string reportName)
        {
            // The template directory and the report name are joined by plain string concatenation,
            // so no path separator is added between them.
            docName = ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + reportName;
        }

        public override string getFilePathVorlage()
        {
            return docName;
        }

        public void setBasisrente(Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente basisrente)
        {
            this.basisrente = basisrente;
        }

        protected override void ErsetzeTextvariablen()
        {
            // Base variables are replaced first, and the report-specific placeholders are filled
            // after them.
            base.ErsetzeTextvariablen();
            decimal fentatiaFondsAnteil = basisrente.getAnteilFENTATIAFonds();
            // "P0" formats the fraction as a percentage with no decimals, for example 0.25 becomes
            // 25 with the current culture's percent sign.
            this.setTxCTextIfExists("<varFENTATIAFondsanteilBasisrente>", fentatiaFondsAnteil.ToString("P0"));
            string dynamikText = "<varDynamikBasisrente>";                        
            decimal dynamik = basisrente.getBeitragsDynamik();
            this.setTxCTextIfExists(dynamikText, dynamik.ToString("P0"));
            this.setTxCTextIfExists("<varBasisrenteBruttoBeitragVersicherungsbeginn/12>", FormatJN.EUROWertLong(basisrente.getBruttobeitrag()));
            this.setTxCTextIfExists("<varBasisrenteBruttorente/12>", FormatJN.EUROWertLong(basisrente.getBruttorente()));
            this.setTxCTextIfExists("<varKapitalwertRentenbeginnBasisrente>", FormatJN.EUROWertLong(basisrente.getAngespartesKapital()));

            CommonPrintCL.FillVariablen(basisrente, "Basisrente", this, this.getKunde());
            this.setVersorgungsweg("Basisrente", basisrente);

            // The default illustration supplies the scalar GNR values and the per-year tables
            // below, while the loop at the end reads each growth-rate illustration separately.
            var defaultTarifAngebotsDatenValberel = VeryDirtyNotThreadSaveStuff.GetIllustrationAngebotsdaten(VeryDirtyNotThreadSaveStuff.IllustrationDefaultIndex);
            this.setTxCTextIfExists("<varEintrittsalter_GNR>", defaultTarifAngebotsDatenValberel.Eintrittsalter.ToString());
            this.setTxCTextIfExists("<varVersicherungsbeginn_GNR>", defaultTarifAngebotsDatenValberel.Versicherungsbeginn.ToShortDateString());
            this.setTxCTextIfExists("<varRentenBeginnDatum_GNR>", defaultTarifAngebotsDatenValberel.RentenbeginnDatum.ToShortDateString());
            this.setTxCTextIfExists("<varAufschubdauer_GNR>", defaultTarifAngebotsDatenValberel.Aufschubdauer);
            this.setTxCTextIfExists("<varBeitragzahlungsdauer_GNR>", defaultTarifAngebotsDatenValberel.Beitragszahlungsdauer);
            this.setTxCTextIfExists("<varGAF10K_GNR>", defaultTarifAngebotsDatenValberel.Gaf10K.ToString());
            this.setTxCTextIfExists("<varSumOfPremiums_GNR>", FormatJN.EUROWertLong(defaultTarifAngebotsDatenValberel.SumOfPremiums));
            this.setTxCTextIfExists("<varSinglePremium_GNR>", FormatJN.EUROWertLong(defaultTarifAngebotsDatenValberel.SinglePremium));
            this.setTxCTextIfExists("<varProjected_AnnuityLevel_PremiumLevel_GNR>", FormatJN.EUROWertLong(
                defaultTarifAngebotsDatenValberel.ProjectedAnnuityLevelPremiumLevel));
            this.setTxCTextIfExists("<varProjected_AnnuityLevel_PremiumIndex_GNR>", FormatJN.EUROWertLong(
                defaultTarifAngebotsDatenValberel.ProjectedAnnuityLevelPremiumIndex));
            this.setTxCTextIfExists("<varProjected_AnnuityIndex_PremiumLevel_GNR>", FormatJN.EUROWertLong(
                defaultTarifAngebotsDatenValberel.ProjectedAnnuityIndexPremiumLevel));
            this.setTxCTextIfExists("<varMaturityValue_Projected_PremiumLevel_GNR>", FormatJN.EUROWertLong(
                defaultTarifAngebotsDatenValberel.MaturityValueProjectedPremiumLevel));
            this.setTxCTextIfExists("<varMaturityValue_Guaranteed_PremiumLevel_GNR>", FormatJN.EUROWertLong(
                VeryDirtyNotThreadSaveStuff.MaturityValueGuaranteedPremiumLevel));
            this.setTxCTextIfExists("<varMaturityValue_Guaranteed_PremiumIndexed_GNR>", FormatJN.EUROWertLong(
                defaultTarifAngebotsDatenValberel.MaturityValueGuaranteedPremiumIndexed));

            // The row count is taken from FinalRegularPremium alone, so FundValues must have 4
            // rows and at least this many columns, or the inner loop throws
            // IndexOutOfRangeException.
            int numRows = defaultTarifAngebotsDatenValberel.FinalRegularPremium.Length; // length is 0 if nothing is in
            var varListIndex = new StringBuilder();
            var varListFinalRegularPremium = new StringBuilder();
            var varListFundValuesGrowthRate1 = new StringBuilder();
            var varListFundValuesGrowthRate2 = new StringBuilder();
            var varListFundValuesGrowthRate3 = new StringBuilder();
            var varListFundValuesGrowthRate4 = new StringBuilder();
            // The four builders are kept in an array so that growth-rate index 0 to 3 picks its
            // column both when rows are appended and when the variables are set.
            StringBuilder[] fundGrowthRates = new StringBuilder[] { varListFundValuesGrowthRate1, varListFundValuesGrowthRate2, 
                varListFundValuesGrowthRate3, varListFundValuesGrowthRate4 };
            // Row numbers run from 1, and the arrays are read at rowIndex - 1. With numRows = 3,
            // the index column becomes "1", "2", "3", each on its own line, and every other column
            // gets three matching lines.
            for (int rowIndex = 1; rowIndex <= numRows; rowIndex++)
            {
                varListIndex.AppendLine(rowIndex.ToString());
                varListFinalRegularPremium.AppendLine(FormatJN.EUROWert(defaultTarifAngebotsDatenValberel.FinalRegularPremium[rowIndex - 1]));
                for (int growthRateIndex = 0; growthRateIndex <= 3; growthRateIndex++)
                {
                    // Every entry, including the last one, ends with a newline, so the columns
                    // line up row for row in the template.
                    fundGrowthRates[growthRateIndex].AppendLine(FormatJN.EUROWert(
                        defaultTarifAngebotsDatenValberel.FundValues[growthRateIndex, rowIndex - 1]));
                }
            }
            this.setTxCTextIfExists("<varListIndex_GNR>", varListIndex.ToString());
            this.setTxCTextIfExists("<varListFinalRegularPremium_GNR>", varListFinalRegularPremium.ToString());
            for (int growthRateIndex = 0; growthRateIndex <= 3; growthRateIndex++)
            {
                // Growth-rate index 0 gives "<varListFundValuesGrowthRate1_GNR>", so the
                // placeholder suffixes run from 1 to 4.
                string growthRateTxVariableName = "<varListFundValuesGrowthRate" + (growthRateIndex + 1) + "_GNR>";
                this.setTxCTextIfExists(growthRateTxVariableName, fundGrowthRates[growthRateIndex].ToString());
            }
            for (int growthRateIndex = 0; growthRateIndex <= 3; growthRateIndex++)
            {
                string finalMaturityValueVariable = "<varMaturityValueGrowthRate" + (growthRateIndex + 1) + "_GNR>";
                string projected_AnnuityLevel_PremiumIndex = "<varProjected_AnnuityLevel_PremiumIndexGrowthRate" +
                    (growthRateIndex + 1) + "_GNR>"; // jährliche Rentenleistung
                string projected_AnnuityIndex_PremiumIndex = "<varProjected_AnnuityIndex_PremiumIndexGrowthRate" +
                    (growthRateIndex + 1) + "_GNR>"; // jährliche Rentenleistung
                // The illustration index equals the growth-rate index, so illustrations 0 to 3
                // provide the maturity value and the two projected annuities for growth rates 1 to
                // 4.
                var angebotsdatenValberel = VeryDirtyNotThreadSaveStuff.GetIllustrationAngebotsdaten(growthRateIndex);
                this.setTxCTextIfExists(finalMaturityValueVariable, FormatJN.EUROWert(angebotsdatenValberel.MaturityValue));
                this.setTxCTextIfExists(projected_AnnuityLevel_PremiumIndex, FormatJN.EUROWertLong(angebotsdatenValberel.ProjectedAnnuityLevelPremiumIndex));
                // jährliche Rentenleistung
                this.setTxCTextIfExists(projected_AnnuityIndex_PremiumIndex, FormatJN.EUROWertLong(angebotsdatenValberel.ProjectedAnnuityIndexPremiumIndex));
            }
        }
    }
}
