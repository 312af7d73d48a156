/*
 * Fills the placeholders of the generated text report for the SyraNor scenario, whose figures come
 * from its pension insurance and fixed-loan objects. ErsetzeTextvariablen writes the insurance
 * totals, tax rate and value growth, then hands over to the base report, and finally numbers the
 * chapters. setRentenversicherung overrides a base hook to fill the insurance contract details.
 * setTextNummer reads the shared PrintSettings detail list, so the chapter numbers and the
 * contents text match the sections chosen for printing.
 */
using System;

using Common_Base.Enums;
using EvraRia.Util;
using EvraRia.Collection.Interfaces;
using Common_Base.Print;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Tool_Print.BRASANOR.Print;
using Common_Base_Calc.Types.Enums;
using BRASANOR_Core_CustSyraNor.Model.SzenarioDaten;

namespace BRASANOR_UI_CustSyraNor.Print
{
    public class TXTextGenReport: Tool_Print.BRASANOR.Print.TXTextGenReport
    {
        public TXTextGenReport()
            : base()
        {
        }

        /// <summary>
        /// Fills this scenario's own placeholders before the base replacements, then numbers the
        /// table of contents last. getKunde().getSzenario() must return a BRASANORSzenarioSyraNor, or
        /// the cast throws.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            BRASANORSzenarioSyraNor m_Szenario = (BRASANORSzenarioSyraNor)getKunde().getSzenario();
            setUseMasterBerater(true);
            setTxCTextIfExists("<varTabBeitraegeRentenversicherung>", FormatJN.EUROWert(m_Szenario.getRentenversicherungCL().getSummeNoetigeBeitraegeVersicherung(), ""));
            // Gross cost of the fixed-loan variant is the required insurance premiums plus the
            // total loan interest. For example, 20,000 in premiums and 15,000 in interest give
            // 35,000, formatted as euros.
            decimal bruttoaufwandFestdehen = m_Szenario.getRentenversicherungCL().getSummeNoetigeBeitraegeVersicherung() + m_Szenario.getFestDarlehenUndVersicherung().getSummeZinsen();
            setTxCTextIfExists("<varBruttoaufwand_{Festdarlehen+Versicherung}>", FormatJN.EUROWert(bruttoaufwandFestdehen));
            setTxCTextIfExists("<varSummeNoetigeBeitraege>", FormatJN.EUROWert(m_Szenario.getRentenversicherungCL().getSummeNoetigeBeitraegeVersicherung()));
            setTxCTextIfExists("<varRelevanterSteuersatz>", FormatJN.ProzentWert(m_Szenario.getRentenversicherungCL().getRelevanterSteuersatz()));
            setTxCTextIfExists("<varWertentwickungPrivateRente>", FormatJN.ProzentWert(m_Szenario.getRentenversicherungCL().getWertentwicklung()));
            base.ErsetzeTextvariablen();
            setTextNummer();
        }

        /// <summary>
        /// Fills the insurance contract details: tariff and payment mode as display text from
        /// EnumTextPairProvider, the required yearly premium, the start date and the required
        /// maturity value. The scenario passed in must be a BRASANORSzenarioSyraNor, or the cast
        /// throws.
        /// </summary>
        protected override void setRentenversicherung(BRASANORSzenario szenario)
        {
            BRASANORSzenarioSyraNor m_Szenario = (BRASANORSzenarioSyraNor)szenario;
            setTxCTextIfExists("<varTarif>", EnumTextPairProvider.getEnumTextPair(m_Szenario.getRentenversicherungCL().getTarif()).getText());
            setTxCTextIfExists("<varBeitragProMonat*12>", FormatJN.EUROWert(m_Szenario.getRentenversicherungCL().getNoetigeBeitraegeJahrVersicherung()));
            setTxCTextIfExists("<varBeginnRentenversicherung>", m_Szenario.getRentenversicherungCL().getBeginnRentenversicherung().toShortDateString());
            setTxCTextIfExists("<varRentenversicherungZahlungsweise>", EnumTextPairProvider.getEnumTextPair(m_Szenario.getRentenversicherungCL().getZahlungsweise()).getText());
            setTxCTextIfExists("<varNoetigeAblaufleistungVersicherung>", FormatJN.EUROWert(m_Szenario.getRentenversicherungCL().getNoetigeAblaufleistungVersicherung()));
            // Single payment labels the premium "Einmalbeitrag"; every other payment mode labels
            // it "Jahresbeitrag".
            setTxCTextConditional("<varTextBeitrag>", m_Szenario.getRentenversicherungCL().getZahlungsweise() == Zahlungsweise.einmalZahlung, "Einmalbeitrag", "Jahresbeitrag");
        }

        /// <summary>
        /// Builds the table of contents and the chapter-number placeholders from three print
        /// settings. i is the next free chapter number, and each enabled block writes its numbers
        /// and advances i, so a disabled block leaves no gap. With all three on, the personal
        /// situation is 1, the recommendation chapters are 2 to 7 and the information chapter is 8.
        /// With none on, &lt;varInhalt&gt; becomes empty.
        /// </summary>
        private void setTextNummer()
        {
            string entireText = string.Empty;
            string inhalt = string.Empty;
            int i = 1;
            IListJN<PrintSettingsDetail> printSettingsDetailListe = PrintSettings.getInstance().getPrintSettingsDetailListe();
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkPersEinkommen"))
            {
                entireText += "1. Ihre persönliche Situation";
                i++;
            }
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkEmpfehlung"))
            {
                // A line break comes before this block only when an earlier chapter exists, so the
                // contents never start with an empty line.
                if (i > 1)
                {
                    inhalt = System.Environment.NewLine;
                }
                setTxCTextIfExists("<varNummerVorbemerkungen>", i + ".");
                entireText += inhalt + i + ". Allgemeine Vorbemerkungen";
                i++;
                // Every later entry in this block follows an earlier one, so from here on the
                // separator is always a line break.
                inhalt = System.Environment.NewLine;
                setTxCTextIfExists("<varNummerDarlehensangaben>", i + ".");
                entireText += inhalt + i + ". Darlehensangaben";
                i++;
                setTxCTextIfExists("<varNummerEmpfehlung>", i + ".");
                entireText += inhalt + i + ". Empfehlung";
                i++;
                setTxCTextIfExists("<varNummerDetailanalysenAnnuitätendarlehen>", i + ".");
                entireText += inhalt + i + ". Detailanalysen Annuitätendarlehen";
                i++;
                setTxCTextIfExists("<varNummerDetailanalysenFestdarlehen>", i + ".");
                entireText += inhalt + i + ". Detailanalysen Festdarlehen mit Rentenversicherung";
                i++;
                setTxCTextIfExists("<varNummerVergleichAnnuitätendarlehenFestdarlehen>", i + ".");
                entireText += inhalt + i + ". Vergleich Annuitätendarlehen mit Festdarlehen mit Rentenversicherung";
                i++;
            }
            // Information and notes is the last chapter, so i is not advanced after it.
            if (PrintSettingsDetail.getPrintSetting(printSettingsDetailListe, "chkInfoHinweis"))
            {
                if (i > 1)
                {
                    inhalt = System.Environment.NewLine;
                }
                entireText += inhalt + i + ". Informationen und Hinweise";
                setTxCTextIfExists("<varNummerHinweise>", i + ".");
            }
            // The assembled contents, one chapter per line, replace the <varInhalt> placeholder.
            setTxCTextIfExists("<varInhalt>", entireText);
        }
    }
}
