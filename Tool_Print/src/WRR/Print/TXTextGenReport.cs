/*
 * Fills the placeholders of a Word report template with values from the current Wohn-Riester
 * scenario: text fields, static and computed pictures, exported charts, and template regions
 * hidden by start/end markers. ErsetzeTextvariablen runs the base replacements first and then
 * fixed sections in order: wishes and goals, the comparison of up to three financing alternatives,
 * the detailed analyses, the background information, and the numbering of the table of contents.
 * Every section reads from the same readonly szenario field, which the constructor sets once by
 * casting the customer's scenario. Several sections share one condition, a savings duration above
 * zero combined with the user setting for the Riester pension contract, which chooses the wording
 * of alternative titles and whether the third alternative is hidden. The template file comes from
 * the configured template directory.
 */
using System;
using System.Data.SqlClient;

using Common_Base.Config;

using Common_Base.Print;
using Common_Base.Types.Finance;

using Common_Base_Calc.Util;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;

using Tool_Core.WRR.Model;
using Tool_Core.WRR.Model.SzenarioDaten;

using System.Windows.Forms;
using EvraRia.Util;
using EvraRia.Collection.Interfaces;
using Common_Base.Charting.ChartUtil;
using Infragistics.Win.UltraWinChart;


using Common_Print.TextGenerators;
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Common_Core.Util;
using Common_Core.UserConfig;
using Common_Core.Model.SzenarioDaten;
using Tool_Print.WRR.Util;

namespace Tool_Print.WRR.Print
{
  /// <summary>
  /// Text Generator Klasse für den Wohn-Riester-Report
  /// </summary>
  public class TXTextGenReport : TXTextGenReportBasis
  {
    /// <summary>
    /// kurzer Alias für das Szenario im privaten Kontext
    /// </summary>
    private readonly WRRSzenario szenario;

    /// <summary>
    /// The scenario is read and cast once, at construction, so the report always describes the
    /// scenario the customer held at that moment; a scenario of another type makes the cast throw
    /// InvalidCastException here, before any placeholder is touched.
    /// </summary>
    public TXTextGenReport()
    {
      szenario = (WRRSzenario) base.getKunde().getSzenario();
    }

    /// <summary>
    /// Pfad zu den Vorlagen setzen
    /// für die Methode setTXTextIfExists die benötigt werden
    /// </summary>
    public override string getFilePathVorlage()
    {
      // The file name is appended directly, with no separator inserted, so the configured template
      // path must already end in a directory separator for the result to point at the file.
      return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + @"ReportvorlageCommonWRR.doc";
    }



    /// <summary>
    /// den Platzhaltern im Report die Werte aus dem Szenario zuweisen
    ///
    /// </summary>
    protected override void ErsetzeTextvariablen()
    {
      // The base replacements run before any Wohn-Riester section, so placeholders common to all
      // reports are filled first.
      base.ErsetzeTextvariablen();                  // superclass


      // Sections are filled one after another on the same document, and each reads only from the
      // scenario, the user configuration or the print settings.
      SetWuenscheZiele();

      SetWohnRiesterVorteil();

      SetDetailAnalysen();

      SetInformationen();

      // Runs last and depends only on the print settings and the shared title condition, so it
      // sets only the chapter numbers and the table of contents.
      SetTextNummer();

    }



    /// <summary>
    /// Fills the wishes-and-goals chapter: purchase time, security of income, property figures, the
    /// two path pictures with their recommendation labels, and the titles of both alternatives.
    /// </summary>
    private void SetWuenscheZiele()
    {
      // The purchase time is stored on the Wohn-Riester way, and the scenario turns it into
      // display text.
      setTxCTextIfExists("<varAnsparRange>", szenario.getTextForKaufzeit(szenario.getVersorgungsWegWohnRiester().getKaufzeit()));

      // false writes "weniger sicher" and true writes "sehr sicher"; any other value reaches the
      // default branch and writes "nicht gewählt".
      switch (szenario.getErwerbssicherheit())
      {
        case false:
          setTxCTextIfExists("<varSicherheit>", "weniger sicher");
          break;
        case true:
          setTxCTextIfExists("<varSicherheit>", "sehr sicher");
          break;
        default:
          setTxCTextIfExists("<varSicherheit>", "nicht gewählt");
          break;
      }

      // Money values go through FormatJN.EUROWert, so the template receives text that is already
      // formatted, not raw decimals.
      setTxCTextIfExists("<varImmobilienpreis>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getImmobilienpreis()));
      setTxCTextIfExists("<varEigenkapital>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getEigenkapital()));
      setTxCTextIfExists("<varDarlehenssumme_{BausparvertragOhneRiester}>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getDarlehenssumme_BausparvertragOhneRiester()));


      // The age is written with plain ToString, without currency or percent formatting.
      setTxCTextIfExists("<varDarlehensEndAlterAnzeige>", szenario.getDarlehensEndeAlterAnzeige().ToString());

      // A fixed picture from the resources, the same for every scenario.
      setTxCGrafikIfExists("<varGrafikHaus>", LoadImageInStream(ResourceHelper.getResourceImage("wrr_WuenscheZiele.png")));

      // The picture name depends on the Wohn-Riester way and the income security, so the same
      // inputs give the same picture.
      setTxCGrafikIfExists("<varGrafikWeg1>", LoadImageInStream(ResourceHelper.getResourceImage(Bilder.getBildNameWegMitWohnRiester(szenario.getVersorgungsWegWohnRiester(), szenario.getErwerbssicherheit()))));

      setTxCGrafikIfExists("<varGrafikWeg2>", LoadImageInStream(ResourceHelper.getResourceImage(Bilder.getBildNameWegRiesterEntnahme(szenario.getVersorgungsWegWohnRiester(), szenario.getErwerbssicherheit()))));

      // The picture name for the first path is computed again and mapped to a label: the red,
      // yellow and green left pictures give "nicht empfehlenswert", "bedingt empfehlenswert" and
      // "empfehlenswert", each wrapped in literal double quotes; any other name writes an empty
      // string, so the placeholder is still replaced.
      switch (Bilder.getBildNameWegMitWohnRiester(szenario.getVersorgungsWegWohnRiester(), szenario.getErwerbssicherheit()))
      {
        case "wrr_rot_links.png":
          setTxCTextIfExists("<varEmpfehlungAlternative1>", "\"nicht empfehlenswert\"");
          break;
        case "wrr_gelb_links.png":
          setTxCTextIfExists("<varEmpfehlungAlternative1>", "\"bedingt empfehlenswert\"");
          break;
        case "wrr_gruen_links.png":
          setTxCTextIfExists("<varEmpfehlungAlternative1>", "\"empfehlenswert\"");
          break;
        default:
          setTxCTextIfExists("<varEmpfehlungAlternative1>", string.Empty);
          break;
      }

      // Same mapping as above for the second path, keyed on the right-hand picture names, so each
      // label always matches the picture shown beside it.
      switch (Bilder.getBildNameWegRiesterEntnahme(szenario.getVersorgungsWegWohnRiester(), szenario.getErwerbssicherheit()))
      {
        case "wrr_rot_rechts.png":
          setTxCTextIfExists("<varEmpfehlungAlternative2>", "\"nicht empfehlenswert\"");
          break;
        case "wrr_gelb_rechts.png":
          setTxCTextIfExists("<varEmpfehlungAlternative2>", "\"bedingt empfehlenswert\"");
          break;
        case "wrr_gruen_rechts.png":
          setTxCTextIfExists("<varEmpfehlungAlternative2>", "\"empfehlenswert\"");
          break;
        default:
          setTxCTextIfExists("<varEmpfehlungAlternative2>", string.Empty);
          break;
      }

      // The condition is true only when the savings duration is above zero and the user setting
      // for the Riester pension contract is on; with a savings duration of 0 the result is false
      // whatever the setting.
      setTxCTextConditional("<varBezeichnungWuenscheZieleAlternative1>", szenario.getVersorgungsWegWohnRiester().getAnsparDauer() > 0 && UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag(),
                            "Finanzierung mit Riester-Bausparvertrag", "Baufinanzierung ohne Wohn-Riester-Förderung");


      // Uses the same condition as the first title, so both titles always switch together.
      setTxCTextConditional("<varBezeichnungWuenscheZieleAlternative2>", szenario.getVersorgungsWegWohnRiester().getAnsparDauer() > 0 && UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag(),
                            "Finanzierung mit Entnahme aus Riester-Renten-Vertrag", "Baufinanzierung mit Wohn-Riester-Förderung");

    }


    /// <summary>
    /// Fills the comparison chapter with the own financing cost, the Wohn-Riester subsidy, the
    /// discounted Riester tax and the resulting advantage for each alternative, plus one house
    /// picture per alternative.
    /// </summary>
    private void SetWohnRiesterVorteil()
    {
      // Same shared condition as in the wishes chapter, so the comparison titles follow the same
      // case.
      setTxCTextConditional("<varBezeichnungAlternative1>", szenario.getVersorgungsWegWohnRiester().getAnsparDauer() > 0 && UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag(),
                            "Finanzierung mit Bausparvertrag (ohne Wohn-Riester)", "Finanzierung ohne Riester-Förderung");

      setTxCTextIfExists("<varSummeEigenerFinanzierungsaufwand_{BausparvertragOhneRiester}>",
                         FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeEigenerFinanzierungsaufwand_BausparvertragOhneRiester()));

      // The alternative without Riester has no subsidy, no Riester tax and no advantage, so these
      // three placeholders always get a formatted zero instead of a scenario value.
      setTxCTextIfExists("<varSummeWohnRiesterFoerderung_{BausparvertragOhneRiester}>", FormatJN.EUROWert(0m));
      setTxCTextIfExists("<varSummeRiesterSteuerAbgezinst_{BausparvertragOhneRiester}>", FormatJN.EUROWert(0m));

      setTxCTextIfExists("<varWohnRiesterVorteil_{BausparvertragOhneRiester}>", FormatJN.EUROWert(0m));

      // The second title uses the same condition again, keeping it in step with the first.
      setTxCTextConditional("<varBezeichnungAlternative2>", szenario.getVersorgungsWegWohnRiester().getAnsparDauer() > 0 && UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag(),
                            "Finanzierung mit Riester-Bausparvertrag", "Finanzierung mit Riester-Förderung");


      setTxCTextIfExists("<varSummeEigenerFinanzierungsaufwand_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeEigenerFinanzierungsaufwand_BausparvertragMitRiester()));

      setTxCTextIfExists("<varSummeWohnRiesterFoerderung_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeWohnRiesterFoerderung_BausparvertragMitRiester()));

      setTxCTextIfExists("<varSummeRiesterSteuerAbgezinst_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeRiesterSteuerAbgezinst_BausparvertragMitRiester()));

      setTxCTextIfExists("<varWohnRiesterVorteil_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getWohnRiesterVorteil_BausparvertragMitRiester()));

      // The hide condition for the third-alternative region is true when the savings duration is 0
      // or the pension-contract setting is off; for a savings duration of zero or more this is
      // exactly the opposite of the title condition, so the region shows only in the case where
      // the titles name the Riester-Bauspar and pension-contract variants.
      hideTxCTextConditional("<varAlternative3VorhandenStart>", "<varAlternative3VorhandenEnde>", szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0 || !UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag());

      // The third alternative's title and figures are written even when its region is hidden, so
      // the placeholders never stay unreplaced.
      setTxCTextIfExists("<varBezeichnungAlternative3>", "Finanzierung mit Entnahme aus Riester-Renten-Vertrag");

      setTxCTextIfExists("<varSummeEigenerFinanzierungsaufwand_{RiesterRentenVertrag}>",
                         FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeEigenerFinanzierungsaufwand_RiesterRentenVertrag()));

      setTxCTextIfExists("<varSummeWohnRiesterFoerderung_{RiesterRentenVertrag}>",
                         FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeWohnRiesterFoerderung_RiesterRentenVertrag()));

      setTxCTextIfExists("<varSummeRiesterSteuerAbgezinst_{RiesterRentenVertrag}>",
                         FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeRiesterSteuerAbgezinst_RiesterRentenVertrag()));

      setTxCTextIfExists("<varWohnRiesterVorteil_{RiesterRentenVertrag}>",
                         FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getWohnRiesterVorteil_RiesterRentenVertrag()));


      // The first house picture is fixed; the other two are chosen from the Wohn-Riester way.
      setTxCGrafikIfExists("<varGrafik_{BausparvertragOhneRiester}>", LoadImageInStream(ResourceHelper.getResourceImage("wrrhaus_00.png")));
      setTxCGrafikIfExists("<varGrafik_{BausparvertragMitRiester}>", LoadImageInStream(ResourceHelper.getResourceImage(Bilder.getBildNameHausWohnRiester(szenario.getVersorgungsWegWohnRiester()))));
      setTxCGrafikIfExists("<varGrafik_{RiesterRentenVertrag}>", LoadImageInStream(ResourceHelper.getResourceImage(Bilder.getBildNameHausRiesterEntnahme(szenario.getVersorgungsWegWohnRiester()))));
    }

    /// <summary>
    /// Fills the two detail chapters: a shared title and the regions that depend on the savings
    /// duration, then one method for each Riester alternative.
    /// </summary>
    private void SetDetailAnalysen()
    {

      setTxCTextConditional("<varBezeichnung_{BausparvertragMitRiester}>", szenario.getVersorgungsWegWohnRiester().getAnsparDauer() > 0 && UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag(),
                            "Finanzierung mit Riester-Bausparvertrag", "Finanzierung mit Wohn-Riester-Förderung");

      // The two regions exclude each other. With a savings duration of 5, 5 <= 0 is false and 5 !=
      // 0 is true, so only the first region stays visible. With 0, only the second stays visible.
      // A negative duration would hide both.
      hideTxCTextConditional("<varAnsparDauerGroeßerNullStart>", "<varAnsparDauerGroeßerNullEnde>", szenario.getVersorgungsWegWohnRiester().getAnsparDauer() <= 0);

      hideTxCTextConditional("<varAnspardauerGleichNullStart>", "<varAnspardauerGleichNullEnde>", szenario.getVersorgungsWegWohnRiester().getAnsparDauer() != 0);

      // GEZILLMERT selects "gezillmert"; every other contract type selects "ungezillmert".
      setTxCTextConditional("<varBeitragsvariante>", szenario.getVersorgungsWegWohnRiester().getRiesterVertragsart() == RiesterVertragsart.GEZILLMERT,
                                 "gezillmert", "ungezillmert");

      // The savings-phase list without Riester is fetched once and passed to both detail methods,
      // where each pairs it with its own Riester list for the comparison bar chart.
      var ansparphaseListeOhneRiester = szenario.getAnsparphaseWohnRiester(WohnRiesterVertragsart.OHNE_WOHN_RIESTER);

      // The Riester-Bauspar method also writes unsuffixed placeholders such as the loan start and
      // end year, the tax start and end age, and the values for the alternative without Riester.
      setDetailAnalysen_BausparvertragMitRiester(ansparphaseListeOhneRiester);

      setDetailAnalysen_RiesterRentenVertrag(ansparphaseListeOhneRiester);

    }





    /// <summary>
    /// Fills the detail chapter for taking money out of a Riester pension contract: savings-phase
    /// values and chart, loan-phase values for the start year and their chart, loan-phase sums,
    /// taxation in the first tax year, and the faster-repayment region.
    /// </summary>
    private void setDetailAnalysen_RiesterRentenVertrag(IListJN<AnsparphaseWohnRiester> ansparphaseListeOhneRiester)
    {
      // Textplatzhalter vergeben --> "Finanzierung mit Entnahme aus Riester-Renten-Vertrag (Ansparphase)"

      setTxCTextIfExists("<varSparleistungAnsparphaseAktuellesJahr_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSparleistungAnsparphaseAktuellesJahr_RiesterRentenVertrag()));

      // The equity value at the end of saving and the subsidy in the savings phase come from the
      // Wohn-Riester way, each tied to this alternative by the getter's suffix.
      setTxCTextIfExists("<varEigenkapitalwertAnsparEndjahr_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getEigenkapitalwertAnsparEndjahr_RiesterRentenVertrag()));

      setTxCTextIfExists("<varWohnRiesterFoerderungAnsparphase_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getWohnRiesterFoerderungAnsparphase_RiesterRentenVertrag()));

      setTxCTextIfExists("<varZinsenRiesterFoerderungAnsparphase_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getZinsenRiesterFoerderungAnsparphase_RiesterRentenVertrag()));

      // The Riester list for this alternative is chosen by its contract type, and the same type is
      // passed to the chart factory.
      var ansparphaseListeMitRiester = szenario.getAnsparphaseWohnRiester(WohnRiesterVertragsart.RIESTERRENTEN_WOHNRIESTER);

      // The bar chart compares the list without Riester against the pension-contract list, is
      // exported at 600 by 300 with its legend at the bottom, and goes into the image placeholder
      // like the resource pictures.
      setTxCGrafikIfExists("<IMAGE_ANSPARPHASE_RIESTERRENTENVERTRAG>", TeeChartUtil.exportChart(ChartFactory.createBarChartAnsparphaseWohnRiester(ansparphaseListeOhneRiester, ansparphaseListeMitRiester, WohnRiesterVertragsart.RIESTERRENTEN_WOHNRIESTER), 600,300,LegendPlacement.Bottom));


      setTxCTextIfExists("<varDarlehenssumme_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getDarlehenssumme_RiesterRentenVertrag()));

      // The loan-phase values all refer to the loan start year, not to sums over the whole loan.
      setTxCTextIfExists("<varZinslastBankdarlehenDarlehensStartjahr_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getZinslastBankdarlehenDarlehensStartjahr_RiesterRentenVertrag()));

      setTxCTextIfExists("<varTilgungBankdarlehenDarlehensStartjahr_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getTilgungBankdarlehenDarlehensStartjahr_RiesterRentenVertrag()));

      setTxCTextIfExists("<varZulagenDarlehensphaseDarlehensStartjahr_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getZulagenDarlehensphaseDarlehensStartjahr_RiesterRentenVertrag()));

      setTxCTextIfExists("<varSteuerersparnisDarlehensphaseDarlehensStartjahr_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSteuerersparnisDarlehensphaseDarlehensStartjahr_RiesterRentenVertrag()));

      // These two placeholder names have no "var" prefix, so they match the template only if it
      // spells them the same way.
      setTxCTextIfExists("<EigenerFinanzierungsaufwandDarlehensphaseDarlehensStartjahr_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getEigenerFinanzierungsaufwandDarlehensphaseDarlehensStartjahr_RiesterRentenVertrag()));

      setTxCTextIfExists("<RiesterFoerderungDarlehensphaseDarlehensStartjahr_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getRiesterFoerderungDarlehensphaseDarlehensStartjahr_RiesterRentenVertrag()));

      // Only the year of the last repayment date is written, as a plain number.
      setTxCTextIfExists("<varLetztesTilgungsjahr_{RiesterRentenVertrag}>",
                         szenario.getVersorgungsWegWohnRiester().getLetztesTilgungsjahr_RiesterRentenVertrag().getYear().ToString());

      setTxCTextIfExists("<varSparleistungDarlehensphaseDarlehensStartjahr_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSparleistungDarlehensphaseDarlehensStartjahr_RiesterRentenVertrag()));



      // The loan-phase rows for this alternative are fetched here, and the chart also gets the
      // savings duration.
      var listDarlehensphaseWohnRiester = szenario.getDarlehensphaseWohnRiester(WohnRiesterVertragsart.RIESTERRENTEN_WOHNRIESTER);

      setTxCGrafikIfExists("<IMAGE_DARLEHENSPHASE_{RIESTERRENTENVERTRAG}>", TeeChartUtil.exportChart(ChartFactory.createChartDarlehensphaseWohnRiester(listDarlehensphaseWohnRiester, WohnRiesterVertragsart.RIESTERRENTEN_WOHNRIESTER, szenario.getVersorgungsWegWohnRiester().getAnsparDauer()), 600, 300, LegendPlacement.Bottom));


      setTxCTextIfExists("<varSummeZulagenDarlehensphase_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeZulagenDarlehensphase_RiesterRentenVertrag()));

      setTxCTextIfExists("<varSummeSteuerersparnisDarlehensphase_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeSteuerersparnisDarlehensphase_RiesterRentenVertrag()));

      setTxCTextIfExists("<varErsparteDarlehenszinsen_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getErsparteDarlehenszinsen_RiesterRentenVertrag()));

      setTxCTextIfExists("<varWohnRiesterFoerderungDarlehensphase_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getWohnRiesterFoerderungDarlehensphase_RiesterRentenVertrag()));

      setTxCTextIfExists("<varSummeZinslast_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeZinslast_RiesterRentenVertrag()));

      setTxCTextIfExists("<varSummeRiesterFoerderungDarlehensphase_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeRiesterFoerderungDarlehensphase_RiesterRentenVertrag()));

      setTxCTextIfExists("<varErsparteDarlehenszinsen_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getErsparteDarlehenszinsen_RiesterRentenVertrag()));

      // Taxation values refer to the first year in which the Riester amount is taxed.
      setTxCTextIfExists("<varZuVersteuernderRiesterBetragBesteuerungsStartjahr_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getZuVersteuernderRiesterBetragBesteuerungsStartjahr_RiesterRentenVertrag()));

      setTxCTextIfExists("<varRiesterSteuerBesteuerungsStartjahr_{RiesterRentenVertrag}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getRiesterSteuerBesteuerungsStartjahr_RiesterRentenVertrag()));

      // The faster-repayment region is hidden when the last repayment year is on or after the loan
      // end year. If repayment ends five years before the loan end year, the comparison is false
      // and the region stays visible; if both years are the same, it is hidden.
      hideTxCTextConditional("<varSchnellereTilgungStart_{RiesterRentenVertrag}>", "<varSchnellereTilgungEnde_{RiesterRentenVertrag}>",
        szenario.getVersorgungsWegWohnRiester().getLetztesTilgungsjahr_RiesterRentenVertrag().getYear() >=
        szenario.getVersorgungsWegWohnRiester().getDarlehensEndJahr().getYear());
    }

    /// <summary>
    /// Fills the detail chapter for the Riester-Bauspar contract: current-year savings figures,
    /// savings-phase sums and chart, the split into Bauspar loan and bank loan with the allocation
    /// quota, start-year loan values and chart, sums, the taxation ages and amounts, and the
    /// faster-repayment region.
    /// </summary>
    private void setDetailAnalysen_BausparvertragMitRiester(IListJN<AnsparphaseWohnRiester> ansparphaseListeOhneRiester)
    {
      // Textplatzhalter vergeben --> "Finanzierung mit Riester-Bausparvertrag (Ansparphase)"

      setTxCTextIfExists("<varSparleistungAnsparphaseAktuellesJahr_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSparleistungAnsparphaseAktuellesJahr_BausparvertragMitRiester()));

      // The allowance, own contribution, tax saving and net contribution for the current year have
      // no alternative suffix, so only this method writes them.
      setTxCTextIfExists("<varZulageAnsparphaseAktuellesJahr>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getZulageAnsparphaseAktuellesJahr()));

      setTxCTextIfExists("<varEigenbeitragAnsparphaseAktuellesJahr>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getEigenbeitragAnsparphaseAktuellesJahr()));

      setTxCTextIfExists("<varSteuerersparnisAnsparphaseAktuellesJahr>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSteuerersparnisAnsparphaseAktuellesJahr()));

      setTxCTextIfExists("<varNettobeitragAnsparphaseAktuellesJahr>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getNettobeitragAnsparphaseAktuellesJahr()));

      setTxCTextIfExists("<varWohnRiesterFoerderungAnsparphase_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getWohnRiesterFoerderungAnsparphase_BausparvertragMitRiester()));

      setTxCTextIfExists("<varEigenkapitalwertAnsparEndjahr_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getEigenkapitalwertAnsparEndjahr_BausparvertragMitRiester()));



      // The equity value for the alternative without Riester is written here as well, so the
      // chapter can show both values side by side.
      setTxCTextIfExists("<varEigenkapitalwertAnsparEndjahr_{BausparvertragOhneRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getEigenkapitalwertAnsparEndjahr_BausparvertragOhneRiester()));

      // The savings-phase sums of allowances and tax savings are also unsuffixed and belong only
      // to this chapter.
      setTxCTextIfExists("<varSummeZulagenAnsparphase>", FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeZulagenAnsparphase()));

      setTxCTextIfExists("<varSummeSteuerersparnisAnsparphase>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeSteuerersparnisAnsparphase()));

      setTxCTextIfExists("<varZinsenRiesterFoerderungAnsparphase_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getZinsenRiesterFoerderungAnsparphase_BausparvertragMitRiester()));


      // The Riester list for the Bauspar alternative is paired with the shared list without
      // Riester, in the same way as in the pension-contract method.
      var ansparphaseListeMitRiester = szenario.getAnsparphaseWohnRiester(WohnRiesterVertragsart.BAUSPARVERTRAG_WOHNRIESTER);

      setTxCGrafikIfExists("<IMAGE_ANSPARPHASE_BAUSPARVERTRAGMITRIESTER>", TeeChartUtil.exportChart(ChartFactory.createBarChartAnsparphaseWohnRiester(ansparphaseListeOhneRiester, ansparphaseListeMitRiester, WohnRiesterVertragsart.BAUSPARVERTRAG_WOHNRIESTER),600,300,LegendPlacement.Bottom));




      // The loan amount is shown as a total and then split into Bauspar loan and bank loan.
      setTxCTextIfExists("<varDarlehenssumme_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getDarlehenssumme_BausparvertragMitRiester()));

      setTxCTextIfExists("<varBauspardarlehen_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getBauspardarlehen_BausparvertragMitRiester()));

      setTxCTextIfExists("<varBankdarlehen_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getBankdarlehen_BausparvertragMitRiester()));


      // The allocation quota is a rate, so it goes through ProzentWert instead of EUROWert.
      setTxCTextIfExists("<varZuteilungsQuote_{BausparvertragMitRiester}>",
        FormatJN.ProzentWert(szenario.getVersorgungsWegWohnRiester().getZuteilungsQuote_BausparvertragMitRiester()));

      setTxCTextIfExists("<varBausparsumme_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getBausparsumme_BausparvertragMitRiester()));


      // The loan start year has no suffix and is written only here, as the plain year number.
      setTxCTextIfExists("<varDarlehensStartjahr>",
                         szenario.getVersorgungsWegWohnRiester().getDarlehensStartJahr().getYear().ToString());

      setTxCTextIfExists("<varZinslastBauspardarlehenDarlehensStartjahr_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getZinslastBauspardarlehenDarlehensStartjahr_BausparvertragMitRiester()));

      setTxCTextIfExists("<varTilgungBauspardarlehenDarlehensStartjahr_BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getTilgungBauspardarlehenDarlehensStartjahr_BausparvertragMitRiester()));

      setTxCTextIfExists("<varZinslastBankdarlehenStartjahr_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getZinslastBankdarlehenStartjahr_BausparvertragMitRiester()));

      setTxCTextIfExists("<varTilgungBankdarlehenDarlehensStartjahr_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getTilgungBankdarlehenDarlehensStartjahr_BausparvertragMitRiester()));

      setTxCTextIfExists("<varZulagenDarlehensphaseDarlehensStartjahr_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getZulagenDarlehensphaseDarlehensStartjahr_BausparvertragMitRiester()));

      setTxCTextIfExists("<varSteuerersparnisDarlehensphaseDarlehensStartjahr_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSteuerersparnisDarlehensphaseDarlehensStartjahr_BausparvertragMitRiester()));

      setTxCTextIfExists("<varEigenerFinanzierungsaufwandBauspardarlehenDarlehensStartjahr_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getEigenerFinanzierungsaufwandBauspardarlehenDarlehensStartjahr_BausparvertragMitRiester()));

      setTxCTextIfExists("<varAnnuitaetBankdarlehenDarlehensStartjahr_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getAnnuitaetBankdarlehenDarlehensStartjahr_BausparvertragMitRiester()));

      setTxCTextIfExists("<RiesterFoerderungDarlehensphaseDarlehensStartjahr_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getRiesterFoerderungDarlehensphaseDarlehensStartjahr_BausparvertragMitRiester()));

      setTxCTextIfExists("<varLetztesTilgungsjahr_{BausparvertragMitRiester}>",
                         szenario.getVersorgungsWegWohnRiester().getLetztesTilgungsjahr_BausparvertragMitRiester().getYear().ToString());

      // The loan end year is also unsuffixed; the faster-repayment checks in both detail methods
      // compare against the same date.
      setTxCTextIfExists("<varDarlehensEndjahr>",
                         szenario.getVersorgungsWegWohnRiester().getDarlehensEndJahr().getYear().ToString());

      setTxCTextIfExists("<varSparleistungDarlehensphaseDarlehensStartjahr_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSparleistungDarlehensphaseDarlehensStartjahr_BausparvertragMitRiester()));


      // Loan-phase rows for the Bauspar alternative, charted together with the savings duration.
      var listDarlehensphaseWohnRiester = szenario.getDarlehensphaseWohnRiester(WohnRiesterVertragsart.BAUSPARVERTRAG_WOHNRIESTER);

      setTxCGrafikIfExists("<IMAGE_DARLEHENSPHASE_{BSVMITRIESTERFOERDERUNG}>", TeeChartUtil.exportChart(ChartFactory.createChartDarlehensphaseWohnRiester(listDarlehensphaseWohnRiester, WohnRiesterVertragsart.BAUSPARVERTRAG_WOHNRIESTER, szenario.getVersorgungsWegWohnRiester().getAnsparDauer()), 600, 300, LegendPlacement.Bottom));

      setTxCTextIfExists("<varSummeZulagenDarlehensphase_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeZulagenDarlehensphase_BausparvertragMitRiester()));

      setTxCTextIfExists("<varSummeSteuerersparnisDarlehensphase_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeSteuerersparnisDarlehensphase_BausparvertragMitRiester()));

      setTxCTextIfExists("<varErsparteDarlehenszinsen_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getErsparteDarlehenszinsen_BausparvertragMitRiester()));

      setTxCTextIfExists("<varWohnRiesterFoerderungDarlehensphase_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getWohnRiesterFoerderungDarlehensphase_BausparvertragMitRiester()));

      // aus Alternative 1 (BausparvertragOhneRiester) übernehmen
      setTxCTextIfExists("<varSummeZinslast_{BausparvertragOhneRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeZinslast_BausparvertragOhneRiester()));

      // The total interest burden for this alternative follows the one taken over from the
      // alternative without Riester.
      setTxCTextIfExists("<varSummeZinslast_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeZinslast_BausparvertragMitRiester()));

      setTxCTextIfExists("<varSummeRiesterFoerderungDarlehensphase_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getSummeRiesterFoerderungDarlehensphase_BausparvertragMitRiester()));

      setTxCTextIfExists("<varErsparteDarlehenszinsen_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getErsparteDarlehenszinsen_BausparvertragMitRiester()));

      // The tax start and end ages are whole numbers written with ToString, with no alternative
      // suffix.
      setTxCTextIfExists("<varBesteuerungsStartAlter>",
                         szenario.getVersorgungsWegWohnRiester().getBesteuerungsStartAlter().ToString());

      setTxCTextIfExists("<varBesteuerungsEndAlter>",
                         szenario.getVersorgungsWegWohnRiester().getBesteuerungsEndAlter().ToString());

      setTxCTextIfExists("<varZuVersteuernderRiesterBetragBesteuerungsStartjahr_{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getZuVersteuernderRiesterBetragBesteuerungsStartjahr_BausparvertragMitRiester()));

      setTxCTextIfExists("<varRiesterSteuerBesteuerungsStartjahr{BausparvertragMitRiester}>",
        FormatJN.EUROWert(szenario.getVersorgungsWegWohnRiester().getRiesterSteuerBesteuerungsStartjahr_BausparvertragMitRiester()));

      // Same rule as in the pension-contract chapter: the region is hidden once the last repayment
      // year reaches or passes the loan end year.
      hideTxCTextConditional("<varSchnellereTilgungStart_{BausparvertragMitRiester}>", "<varSchnellereTilgungEnde_{BausparvertragMitRiester}>",
        szenario.getVersorgungsWegWohnRiester().getLetztesTilgungsjahr_BausparvertragMitRiester().getYear() >=
        szenario.getVersorgungsWegWohnRiester().getDarlehensEndJahr().getYear());

    }


    /// <summary>
    /// Numbers only the chapters enabled in the print settings and builds the table of contents
    /// from them. count starts at 1, and each enabled chapter takes the current value and raises
    /// it. With personal situation off but wishes and comparison on, wishes gets "1.", comparison
    /// gets "2.", and the contents read "1. Ihre Wünsche und Ziele", a line break, then "2. Ihr
    /// Wohn-Riester-Vorteil".
    /// </summary>
    private void SetTextNummer()
    {
      // Vorhandene Kapitel zählen, und dementsprechend die Übersichte füllen

      string inhalt = String.Empty;
      // Stays empty until a first chapter has been added, so the contents never start with a line
      // break; once set to Environment.NewLine it keeps that value.
      string newLine = String.Empty;
      // count is the number the next enabled chapter will get.
      var count = 1;

      // Each chapter is switched on or off by a named check key in this print-settings list.
      var pdl = PrintSettings.getInstance().getPrintSettingsDetailListe();

      // 1. Ihre persönliche Situation
      if (PrintSettingsDetail.getPrintSetting(pdl, "chkPersEinkommen"))
      {
        // The first chapter can only ever be number 1, so its text is fixed and it has no number
        // placeholder.
        inhalt = inhalt + "1. Ihre persönliche Situation";
        count++;
      }

      // 2. Ihre Wünsche und Ziele
      if (PrintSettingsDetail.getPrintSetting(pdl, "chkWuenscheZiele"))
      {
        // count > 1 means an earlier chapter was already added, so a line break has to separate
        // the two entries.
        if (count > 1)
          newLine = Environment.NewLine;
        inhalt = inhalt + newLine + count + ". Ihre Wünsche und Ziele";
        // The chapter's own number placeholder gets the same number as its entry in the contents.
        setTxCTextIfExists("<varNummerWuenscheZiele>", count + ".");
        count++;
      }

      // 3. Ihr Wohn-Riester-Vorteil
      if (PrintSettingsDetail.getPrintSetting(pdl, "chkWohnRiesterVergleich"))
      {
        if (count > 1)
          newLine = Environment.NewLine;
        inhalt = inhalt + newLine + count + ". Ihr Wohn-Riester-Vorteil";
        setTxCTextIfExists("<varNummerWohnRiesterVergleich>", count + ".");
        count++;
      }

      // 4. Detailanalysen (Riester-Bausparvertrag bzw. Wohn-Riester-Förderung)
      if (PrintSettingsDetail.getPrintSetting(pdl, "chkBausparvertragMitRiester"))
      {
        if (count > 1)
          newLine = Environment.NewLine;

        // This is the negated form of the shared title condition, so the contents entry uses the
        // same title as the detail chapter.
        if (szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0 ||
          !UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag())
          inhalt = inhalt + newLine + count + ". Finanzierung mit Wohn-Riester-Förderung";
        else
          inhalt = inhalt + newLine + count + ". Finanzierung mit Riester-Bausparvertrag";

        setTxCTextIfExists("<varNummerDetailanalysen1>", count + ".");
        count++;
      }

      // 5. Finanzierung mit Riester-Renten-Vertrag
      if (PrintSettingsDetail.getPrintSetting(pdl, "chkRiesterRentenVertrag"))
      {
        // This chapter is listed whenever its print setting is on, independent of the condition
        // that hides the third alternative in the comparison.
        if (count > 1)
          newLine = Environment.NewLine;
        inhalt = inhalt + newLine + count + ". Finanzierung mit Riester-Renten-Vertrag";
        setTxCTextIfExists("<varNummerDetailanalysen2>", count + ".");
        count++;
      }


      // 6. Informationen und Hinweise
      if (PrintSettingsDetail.getPrintSetting(pdl, "chkInfoHinweis"))
      {
        // The last chapter does not raise count, since nothing is numbered after it.
        if (count > 1)
          newLine = Environment.NewLine;
        inhalt = inhalt + newLine + count + ". Informationen und Hinweise";
        setTxCTextIfExists("<varNummerHinweise>", count + ".");
      }

      // Written even when no chapter is enabled, in which case the contents are an empty string.
      setTxCTextIfExists("<varInhalt>", inhalt);
    }

    /// <summary>
    /// Fills the information chapter: the Riester pension start year, the loan durations, the
    /// Bauspar and bank rates from the customer's calculation parameters, and the cost figures,
    /// product variant and Zillmer text of the Riester pension way.
    /// </summary>
    private void SetInformationen()
    {
      setTxCTextIfExists("<varRiesterRentenStartjahr>",
                         szenario.getVersorgungsWegWohnRiester().getRiesterRentenStartjahr().getYear().ToString());

      setTxCTextIfExists("<varBauspardarlehensDauer>", szenario.getVersorgungsWegWohnRiester().getBauspardarlehensDauer().ToString());

      setTxCTextIfExists("<varDarlehensDauer>", szenario.getVersorgungsWegWohnRiester().getDarlehensDauer().ToString());

      // These rates come from the customer's calculation parameters, not from the scenario, and
      // are all formatted as percentages.
      setTxCTextIfExists("<varBruttorenditeAnsparphaseBSV>", FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getWohnRiester().getZinsAnsparphaseBausparvertrag()));

      setTxCTextIfExists("<varMindestZuteilungsQuote>", FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getWohnRiester().getMindestZuteilungsQuote()));

      setTxCTextIfExists("<varAbschlusskostenBSV>", FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getWohnRiester().getQuoteBausparabschlussgebuehr()));

      setTxCTextIfExists("<varDarlehenszinsBSV>", FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getWohnRiester().getZinsDarlehensphaseBausparvertrag()));

      setTxCTextIfExists("<varDarlehenszinsBankdarlehen>", FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getWohnRiester().getZinsBankdarlehen()));

      // wenn Entnahme aus RiesterRenten-Vertrag

      var riesterWeg = (VersorgungswegRente)szenario.getVersorgungsWegWohnRiester().getRiesterWeg();

      // riesterWeg comes from a hard cast to VersorgungswegRente, which throws
      // InvalidCastException when the Riester way is of another type; everything from here on
      // reads from it.
      setTxCTextIfExists("<varBruttorenditeAnsparphaseRelevantRiester_{VI}>", FormatJN.ProzentWert(riesterWeg.getVersorgungsweg().getVersorgungVI().getBruttorenditeAnsparphase()));

      setTxCTextIfExists("<varVerwaltungskostenRiesterProduktvarianteRelevant>", FormatJN.ProzentWert(riesterWeg.getVerwaltungskostenSatz()));
      setTxCTextIfExists("<varAbschlusskostenRiesterProduktvarianteRelevant>", FormatJN.ProzentWert(riesterWeg.getAbschlusskostenSatz()));

      // Only ProduktVariante.Klassisch selects "klassische"; every other variant selects
      // "fondsgebundene".
      setTxCTextConditional("<varProduktvarianteRelevantRiester>", riesterWeg.getProduktVariante() == ProduktVariante.Klassisch, "klassische", "fondsgebundene");

      // Both texts are built before the call, so string.Format always runs. With 5 distribution
      // years, the second text reads "in % der Beitragssumme, verteilt über 5 Jahre".
      setTxCTextConditional("<varZillmerungRiesterRente>", szenario.getVersorgungsWegWohnRiester().getRiesterVertragsart() == RiesterVertragsart.UNGEZILLMERT,
        "in % des jährlichen Beitrags", string.Format("in % der Beitragssumme, verteilt über {0} Jahre", riesterWeg.getAnzahlVerteiljahre()));
    }
  }
}
