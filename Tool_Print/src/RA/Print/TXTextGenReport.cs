/*
 * Fills the risk-analysis report template with the scenario's income items, expense items, totals
 * and coverage amounts, then writes a numbered contents list. ErsetzeTextvariablen runs the base
 * replacement and stores the cast scenario in a field. Only then does it call the three value
 * setters, because each of them reads that field. Every amount is formatted with
 * FormatJN.EUROWertLong.
 */
using System;
using System.Windows.Forms;
using Common_Base.Config;
using Common_Base.Print;
using Common_Base.Charting.PieChart3D;
using Common_Base.Charting.BarChart;
using Common_Base.Charting.ChartUtil;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.Util;
using Tool_Core.RisikoAnalyse.Model.Szenariodaten;
using Common_Base_Calc.Util;
using Common_Print.Util;

namespace Tool_Print.RA.Print
{
    public class TXTextGenReport : Common_Print.TextGenerators.TXTextGenReportBasis
    {
        /// <summary>
        /// Set in ErsetzeTextvariablen; setEinnahmen, setAusgaben and setSummen dereference it, so
        /// calling them before that assignment throws NullReferenceException.
        /// </summary>
        private RisikoAnalyseSzenario szenario;
        public TXTextGenReport()
            : base()
        {

        }
        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonRisikoanalyse.doc";
        }

        protected override void ErsetzeTextvariablen()
        {
            base.ErsetzeTextvariablen();
            // The cast throws InvalidCastException when the scenario is not a
            // RisikoAnalyseSzenario.
            szenario = (RisikoAnalyseSzenario)getKunde().getSzenario();

            setEinnahmen();
            setAusgaben();
            setSummen();


            // Numbering comes last and depends only on the print settings, not on the scenario.
            setTextNummer();
        }

        /// <summary>
        /// Writes each income source to its own placeholder, and the placeholder names differ from
        /// the getter names; for example, &lt;BfALVA&gt; takes getEinnahmenBFA and
        /// &lt;EinkommenEhepartner&gt; takes getEinnahmenPA.
        /// </summary>
        private void setEinnahmen()
        {
            setTxCTextIfExists("<Alterskasse>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getEinnahmenAlterkasse()));
            setTxCTextIfExists("<BfALVA>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getEinnahmenBFA()));
            setTxCTextIfExists("<MieteGebaeude>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getEinnahmenGebaeude()));
            setTxCTextIfExists("<MieteFlaeche>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getEinnahmenFlaeche()));
            setTxCTextIfExists("<ZinsenVerkaufUV>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getEinnahmenZinsenUmlauf()));
            setTxCTextIfExists("<ZinsenPrivatgeld>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getEinnahmenZinsenPrivat()));
            setTxCTextIfExists("<BerufsunfaehigkeitPrivat>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getEinnahmenPBU()));
            setTxCTextIfExists("<EinkommenEhepartner>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getEinnahmenPA()));
            setTxCTextIfExists("<SonstigeEinnahmen>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getEinnahmenSontiges()));
        }
        /// <summary>
        /// Writes the expense items one placeholder each, in the same currency format as the income
        /// items.
        /// </summary>
        private void setAusgaben()
        {
            setTxCTextIfExists("<Lebenshaltung>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getAusgabenLeben()));
            setTxCTextIfExists("<Nebenkosten>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getAusgabenNeben()));
            setTxCTextIfExists("<Altenteil>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getAusgabenAltenteil()));
            setTxCTextIfExists("<Kapitaldienst>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getAusgabenKapital()));
            setTxCTextIfExists("<Leasingraten>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getAusgabenLeasing()));
            setTxCTextIfExists("<Sonstiges>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getAusgabenSontiges()));
        }
        /// <summary>
        /// Writes the totals of income and expenses and the coverage figures for occupational
        /// disability and death. &lt;AbsicherungTodBestehend&gt; gets the existing death cover, and
        /// &lt;VersicherungssummeEmpfohlen&gt; gets the value of getVersicherungTod.
        /// </summary>
        private void setSummen()
        {
            setTxCTextIfExists("<SummeEinnahmen>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getSummeEinnahmen()));
            setTxCTextIfExists("<SummeAusgaben>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getSummeAusgaben()));
            setTxCTextIfExists("<AbsicherungBerufsunfaehigkeit>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getAbsicherungBU()));
            setTxCTextIfExists("<AbsicherungTod>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getAbsicherungTod()));
            setTxCTextIfExists("<BenoetigteAbsicherungTod>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getBenoetigteAbsicherungTod()));
            setTxCTextIfExists("<AbsicherungTodBestehend>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getVersicherungTodVorhanden()));
            setTxCTextIfExists("<VersicherungssummeEmpfohlen>", FormatJN.EUROWertLong(szenario.getRisikoAnalyseDaten().getVersicherungTod()));
        }

        /// <summary>
        /// Uses the same numbering scheme as the PVR report: the risk-coverage section is "2." when
        /// chkPersEinkommen is on and "1." otherwise. That number also fills
        /// varNummerRisikoabdeckung, and with both checkboxes off varInhalt is empty.
        /// </summary>
        private void setTextNummer()
        {
            string aufzaehlung = string.Empty;
            string linefeed = string.Empty;
            int nummer = 1;

            IListJN<PrintSettingsDetail> lstPrintSettingDetails = PrintSettings.getInstance().getPrintSettingsDetailListe();

            if (PrintSettingsDetail.getPrintSetting(lstPrintSettingDetails, "chkPersEinkommen"))
            {
                aufzaehlung += "1. Ihre persönliche Situation";
                nummer++;
            }
            if (PrintSettingsDetail.getPrintSetting(lstPrintSettingDetails, "chkRisikoanalyse"))
            {
                if (nummer > 1)
                {
                    linefeed = System.Environment.NewLine;
                }
                aufzaehlung += linefeed + nummer + ". Ihre benötigte Risikoabdeckung";
                setTxCTextIfExists("<varNummerRisikoabdeckung>", nummer + ".");
            }
            setTxCTextIfExists("<varInhalt>", aufzaehlung);
        }



    }
}
