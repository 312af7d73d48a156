/*
 * Fills the BKV report template for one customer. It reads the customer's scenario and replaces
 * text placeholders with customer data, tariff and financing texts and contribution sums, and it
 * hides template sections that do not apply. It then runs a BKVService calculation, stores the
 * result on the scenario, and prints the after-tax, before-tax and tax figures for three variants:
 * normal taxation, net-wage taxation and flat-rate taxation. The three after-tax totals feed a bar
 * chart image placed in the document. The base class replacements run only after all of this.
 */
using System.Data;
using System.Windows.Forms;
using ChartingFactory.Interfaces.InputInterfaces;
using Common_Base;
using Common_Base.Application;
using Common_Base.Config;
using EvraRia;
using Common_Print.TextGenerators;
using Tool_Core.BKV.Model.Szenariodaten;
using ZaldeNor.Steuer.Input;
using EvraRia.Util;
using Common_Print;
using Common_Base.Enums;
using Tool_Core.BKV.Service;
using Tool_Core.BKV.Service.Output;
using ChartingFactory;
using UltraChartService.Factory;

namespace Tool_Print.BKV.Print
{
    public class TXTextGenReport : TXTextGenReportBasis
    {
        #region Fields

        /// <summary>
        /// Image bytes supplied by the caller and inserted as they are at the logo placeholder;
        /// this class never loads or alters them.
        /// </summary>
        private readonly byte[] firmenlogo;

        /// <summary>
        /// Set at the start of ErsetzeTextvariablen from the customer and reused by every later
        /// step of that method; it is null before that method runs.
        /// </summary>
        private BKVSzenario szenario;

        #endregion

        #region Construction

        public TXTextGenReport(byte[] firmenlogo1)
        {
            firmenlogo = firmenlogo1;
        }

        #endregion

        #region Public members

        public override string getFilePathVorlage()
        {
            // The file name is appended directly to the configured template path without adding a
            // separator, so that setting has to end with a directory separator for the path to
            // resolve.
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonBKV.doc";
        }

        #endregion Public members

        #region Private/protetced members

        /// <summary>
        /// Ersetzt alle in der doc vorhandenen Textelement-Variablen.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            // The cast assumes the customer's scenario is a BKVSzenario; any other scenario type
            // throws InvalidCastException here, before any placeholder is replaced.
            szenario = (BKVSzenario)getKunde().getSzenario();

            // Das abgerufene Firmenlogo wird im Textersetzungsverfahren
            // an der Stelle eingesetzt.
            setTxCGrafikIfExists("<varLogoVKBUKV>", firmenlogo);

            // Read once and reused for every after-tax figure and for the printed rate, so all
            // parts of the report work with the same rate.
            decimal unternehmensSteuersatz = szenario.getUnternehmensSteuersatz();

            setTxCTextIfExists("<varBKVTarif>", EnumTextPairProvider.getEnumTextPair(szenario.getTarifTyp()).Text);
            setTxCTextIfExists("<varNameUnternehmen>", getKunde().getInteressent().getName());
            // The address block is hidden only when street, postcode and town are all empty; if
            // any one of them has text, the block stays.
            hideTxCTextConditional("<varAdresseUnternehmenVorhandenStart>", "<varAdresseUnternehmenVorhandenEnde>", getKunde().getAdresse().getOrt().Length == 0 && getKunde().getAdresse().getPlz().Length ==0 && getKunde().getAdresse().getStrasse().Length==0);
            setTxCTextIfExists("<varStraßeUnternehmen>", getKunde().getAdresse().getStrasse());
            setTxCTextIfExists("<varPLZUnternehmen>", getKunde().getAdresse().getPlz());
            setTxCTextIfExists("<varOrtUnternehmen>", getKunde().getAdresse().getOrt());
            setTxCTextIfExists("<varBundeslandUnternehmen>", EnumTextPairProvider.getEnumTextPair(getKunde().getBundesland()).Text);
            // This line and the next apply the same test: VOLL financing gives "vollständig" and
            // "16-66", and any other financing value gives "teilweise" and "30-39".
            setTxCTextConditional("<varTextVollTeilFinanzierung>", szenario.getFinanzierung() == Tool_Core.BKV.Model.Types.Finanzierung.VOLL, "vollständig", "teilweise");
            setTxCTextConditional("<varBeispielalterBKVVollTeil>", szenario.getFinanzierung() == Tool_Core.BKV.Model.Types.Finanzierung.VOLL, "16-66", "30-39");
            // Each of the four tariff sections is hidden unless its type equals the scenario's
            // tariff. For START, BASIS, COMFORT or PREMIUM exactly one section remains; for any
            // other type, such as CHECK, all four are hidden.
            hideTxCTextConditional("<varBKVStartStart>", "<varBKVStartEnde>", szenario.getTarifTyp() != Tool_Core.BKV.Model.Types.Tariftyp.START);
            hideTxCTextConditional("<varBKVBasisStart>", "<varBKVBasisEnde>", szenario.getTarifTyp() != Tool_Core.BKV.Model.Types.Tariftyp.BASIS);
            hideTxCTextConditional("<varBKVComfortStart>", "<varBKVComfortEnde>", szenario.getTarifTyp() != Tool_Core.BKV.Model.Types.Tariftyp.COMFORT);
            hideTxCTextConditional("<varBKVPremiumStart>", "<varBKVPremiumEnde>", szenario.getTarifTyp() != Tool_Core.BKV.Model.Types.Tariftyp.PREMIUM);
            // The same flat-rate flag also decides below whether the chart gets its third row.
            hideTxCTextConditional("<varPauschalierung40ESTGSTart>", "<varPauschalierung40ESTGEnde>", !szenario.isPauschalBesteuerung());
            // The combination counts only if the scenario flag is set and the tariff is not CHECK;
            // with CHECK the flag is ignored.
            bool kombiVorsorgePro = szenario.isKombiVorsorgePro() && (szenario.getTarifTyp() != Tool_Core.BKV.Model.Types.Tariftyp.CHECK);
            hideTxCTextConditional("<varVorsorgeProKombinationStart>", "<varVorsorgeProKombinationEnde>", !kombiVorsorgePro);
            // The plain VorsorgePro section is shown when the combination applies or the tariff is
            // CHECK. Example: CHECK with the flag set gives kombiVorsorgePro false, so the
            // combination section is hidden and this one is shown.
            hideTxCTextConditional("<varVorsorgeProStart>", "<varVorsorgeProEnde>", !kombiVorsorgePro && (szenario.getTarifTyp() != Tool_Core.BKV.Model.Types.Tariftyp.CHECK));
            setTxCTextIfExists("<varUnternehmenssteuersatz>", unternehmensSteuersatz.ProzentWert());
            decimal summeVersicherungsbeitraegeAG = szenario.getGesamtBeitrag(30, szenario.getTarifTyp(), szenario.getFinanzierung());
            setTxCTextIfExists("<varGesamtbeitragBKV>", summeVersicherungsbeitraegeAG.EUROWertLong());
            // With a START tariff or full financing, the employer share printed is the whole sum
            // from the line above; otherwise the employer share configured on the scenario is
            // printed.
            setTxCTextConditional("<varArbeitgeberbeitragBKV>", szenario.getTarifTyp() == Tool_Core.BKV.Model.Types.Tariftyp.START || szenario.getFinanzierung() == Tool_Core.BKV.Model.Types.Finanzierung.VOLL, summeVersicherungsbeitraegeAG.EUROWertLong(), szenario.getAGAnteilBKV().EUROWertLong());
            setTxCTextIfExists("<varMitarbeiterbeitragBKV>", szenario.getBeitragMitarbeiter(30, szenario.getTarifTyp()).EUROWertLong());

            // The cost-takeover flag is passed negated, so this argument is true exactly when
            // isKostenuebernahmeInEuro is false. The calculation date comes from the application
            // context, the same source used for the church tax rate below.
            IOutputBKV outputs = new BKVService().Calculate(szenario.getMitarbeiter(), szenario.getTarife(), szenario.getTarifTyp(), szenario.getFinanzierung(), szenario.getAGAnteilBKV(), AppContextProvider.getApplicationContext().getBerechnungsdatum(), !szenario.isKostenuebernahmeInEuro(), getKunde().getBundesland(), szenario.isKombiVorsorgePro());

            
            // The result is stored on the scenario, and every figure below is read back through
            // getOutputBkv rather than from the local variable.
            szenario.setOutputBkv(outputs);
            // This wage sum is shared by all three variants: it is the base of their percentage
            // figures and the wage bar in the chart.
            decimal gesamtlohnsumme = szenario.getOutputBkv().getGesamtlohnsumme();
            setTxCTextIfExists("<varSummeVersicherungsbeitragAG>", szenario.getOutputBkv().getSummeVersicherungsbeitraege().EUROWertLong());
            setTxCTextIfExists("<varGesamtlohnsummeNachSteuern>", szenario.getOutputBkv().getGesamtlohnsummeNachSteuern(unternehmensSteuersatz).EUROWertLong());
            // The variable ergebnisse is reused for the three targets in turn. Each after-tax
            // total is also kept in its own local, because the chart needs all three after the
            // variable has moved on.
            var ergebnisse = szenario.getOutputBkv().getOutput(BerechnungsTarget.BKV);
            decimal aufwandNachSteuern = ergebnisse.getAufwandNachSteuern(unternehmensSteuersatz);
            setTxCTextIfExists("<varGesamtaufwandBKVNachSteuernNormal>", aufwandNachSteuern.EUROWertLong());
            // The percentage relates the expense to the total wage sum; the same second argument 0
            // is passed for all three variants.
            setTxCTextIfExists("<varGesamtaufwandBKVProzentNormal>", ergebnisse.getGesamtAufwandInProzent(gesamtlohnsumme, 0).ProzentWert());
            setTxCTextIfExists("<varSummeMehraufwandSVAGNormal>", ergebnisse.getSVAGAnteil().EUROWertLong());
            setTxCTextIfExists("<varGesamtaufwandBKVVorSteuernNormal>", ergebnisse.getAufwandVorSteuern().EUROWertLong());
            setTxCTextIfExists("<varUnternehmenSteuernNormal>", ergebnisse.getUnternehmensSteuern(unternehmensSteuersatz).EUROWertLong());
            ergebnisse = szenario.getOutputBkv().getOutput(BerechnungsTarget.NETTOLOHN);
            decimal nettolohnAufwandNachSteuern = ergebnisse.getAufwandNachSteuern(unternehmensSteuersatz);
            setTxCTextIfExists("<varGesamtaufwandBKVNachSteuernNettolohn>", nettolohnAufwandNachSteuern.EUROWertLong());
            setTxCTextIfExists("<varGesamtaufwandBKVProzentNettolohn>", ergebnisse.getGesamtAufwandInProzent(gesamtlohnsumme, 0).ProzentWert());
            setTxCTextIfExists("<varSummeGeahltserhoehungNettolohnbesteuerung>", ergebnisse.getAufwandErhoehung().EUROWertLong());
            setTxCTextIfExists("<varSummeMehraufwandSVAGNettolohn>", ergebnisse.getSVAGAnteil().EUROWertLong());
            setTxCTextIfExists("<varGesamtaufwandBKVVorSteuernNettolohn>", ergebnisse.getAufwandVorSteuern().EUROWertLong());
            setTxCTextIfExists("<varUnternehmenSteuernNettolohn>", ergebnisse.getUnternehmensSteuern(unternehmensSteuersatz).EUROWertLong());
            // Only the flat-rate target prints the employee social security share and the wage
            // tax, solidarity surcharge and church tax amounts. These placeholders are filled even
            // when the flat-rate section is hidden.
            ergebnisse = szenario.getOutputBkv().getOutput(BerechnungsTarget.PAUSCHAL);
            decimal pauschalAufwandNachSteuern = ergebnisse.getAufwandNachSteuern(unternehmensSteuersatz);
            setTxCTextIfExists("<varGesamtaufwandBKVNachSteuernPauschal>", pauschalAufwandNachSteuern.EUROWertLong());
            setTxCTextIfExists("<varGesamtaufwandBKVProzentPauschal>", ergebnisse.getGesamtAufwandInProzent(gesamtlohnsumme, 0).ProzentWert());
            setTxCTextIfExists("<varSummeMehraufwandSVAGPauschal>", ergebnisse.getSVAGAnteil().EUROWertLong());
            setTxCTextIfExists("<varSummeMehraufwandSVANPauschal>", ergebnisse.getSVANAnteil().EUROWertLong());
            setTxCTextIfExists("<varSummePauschalsteuerPauschal>", ergebnisse.getAufwandLST().EUROWertLong());
            setTxCTextIfExists("<varSummeSolZPauschal>", ergebnisse.getAufwandSOLZ().EUROWertLong());
            setTxCTextIfExists("<varSummeKirchensteuerPauschal>", ergebnisse.getAufwandKIST().EUROWertLong());
            setTxCTextIfExists("<varGesamtaufwandBKVVorSteuernPauschal>", ergebnisse.getAufwandVorSteuern().EUROWertLong());
            setTxCTextIfExists("<varUnternehmenSteuernPauschal>", ergebnisse.getUnternehmensSteuern(unternehmensSteuersatz).EUROWertLong());
            setTxCTextIfExists("<varAnzahlMAGKV>", szenario.getAnzahlMitarbeiterGesetzlich().ToString());
            // The flat-rate church tax rate is looked up for the year of the calculation date and
            // for the customer's state.
            setTxCTextIfExists("<varKirchensteuersatzPauschal>", ZaldeNor.Steuer.Input.Kernparameter.KernparameterST.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getKirchensteuerSatzPauschal(getKunde().getBundesland()).ProzentWert());

            // hier beginnen Charts
            IChartBKV chartBKV;
            // The chart is sized at 700 by 400 before its data is set. Each table row is one
            // category that shows the same wage sum beside one variant's after-tax BKV expense.
            chartBKV = new ChartBKV();
            chartBKV.setWidth(700);
            chartBKV.setHeight(400);
            var tab = new DataTable();
            tab.Columns.Add("Bezeichnung", typeof(string));
            tab.Columns.Add("Aufwand Lohn", typeof(decimal));
            tab.Columns.Add("Aufwand bKV", typeof(decimal));
            // The labels contain CRLF, so each category label is split over two lines in the
            // chart.
            tab.Rows.Add("Normal-\r\nbesteuerung", gesamtlohnsumme, aufwandNachSteuern);
            tab.Rows.Add("Nettolohn-\r\nversteuerung", gesamtlohnsumme, nettolohnAufwandNachSteuern);
            // The chart has two rows, or three when flat-rate taxation is enabled, which matches
            // the flat-rate section shown in the text.
            if (szenario.isPauschalBesteuerung())
            {
                tab.Rows.Add("Pauschalierung\r\n§40 EStG", gesamtlohnsumme, pauschalAufwandNachSteuern);
            }
            chartBKV.setData(tab);

            // Bild in den Report einfügen
            setTxCGrafikIfExists("<IMAGE_BKVVergleich>", chartBKV.getImage(true));

            // The base replacements run last, after every BKV-specific placeholder above has been
            // replaced.
            base.ErsetzeTextvariablen();
        }



        #endregion

    }
}
