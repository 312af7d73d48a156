/*
 * Fills a Word report template that compares an annuity loan with an interest-only loan combined
 * with a pension insurance. ErsetzeTextvariablen casts the customer's scenario, optionally copies
 * the scenario's advisor into the global user configuration, and then calls the section helpers.
 * Those helpers write formatted values into placeholders, build year-by-year tables as
 * newline-joined column strings, and embed exported charts and a logo. After that it shows or
 * hides conditional blocks, and it hands over to the base class last. The only state of its own is
 * the useMasterBerater flag, which must be set before the replacement runs.
 */
using System;
using System.Diagnostics;
using System.Reflection;

using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Charting.ChartUtil;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Tool_Core.BRASANOR.Calc.Types;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Tool_Core.BRASANOR.Types.Enums;
using Tool_Core.BRASANOR.Util;
using Common_Base_Calc.Types.Enums;
using Common_Core.Util;

namespace Tool_Print.BRASANOR.Print
{
    public class TXTextGenReport : TXTextGenReportBasis
    {
        /// <summary>
        /// When false (the default), ErsetzeTextvariablen overwrites the advisor held by the global
        /// user configuration with the scenario's advisor. When true, it keeps whatever advisor is
        /// already configured there.
        /// </summary>
        private bool useMasterBerater;
        public TXTextGenReport() {
    }

    /// <summary>
    /// Affects only ErsetzeTextvariablen calls made after this setter. A later call changes which
    /// advisor the next replacement run writes into the shared configuration.
    /// </summary>
    public void setUseMasterBerater(bool value) {
        useMasterBerater = value;
    }

    /// <summary>
    /// The file name is appended directly to the configured template directory without adding a
    /// separator. The setting must therefore already end with one to form a valid path.
    /// </summary>
    public override String getFilePathVorlage()
    {
        return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonBRASANOR.doc";
    }

    /// <summary>
    /// The cast throws InvalidCastException if the customer's scenario is not a BRASANORSzenario.
    /// The advisor must be set before the advisor-name check further down, because that check reads
    /// the same singleton and so sees the scenario's advisor unless useMasterBerater is set.
    /// </summary>
    protected   override void ErsetzeTextvariablen()
    {
        BRASANORSzenario szenario = (Tool_Core.BRASANOR.Model.SzenarioDaten.BRASANORSzenario)getKunde(
            ).getSzenario();

        // This write goes to an application-wide singleton, so the scenario's advisor stays in
        // effect after the report is finished.
        if (!useMasterBerater) {
            Common_Core.UserConfig.UserConfigManager.getInstance().getBeraterdaten().setBerater(szenario.getBerater());
        }

        setDarlehensangaben(szenario);
        setRentenversicherung(szenario);
        setAnalyseDaten(szenario);
        setDetailAnalyseAnnuitäten(szenario);
        setDetailAnalyseFestwert(szenario);

        // The third argument is the hide condition, as the opposite conditions in the two
        // salutation calls below show. The personal-data block disappears when the prospect's name
        // is null or empty.
        hideTxCTextConditional("<varPersonendatenEingetragenStart>", "<varPersonendatenEingetragenEnde>", StringUtilJN.isNullOrEmpty(getKunde().getInteressent().getName(
        )));


        // The two salutation blocks use opposite conditions, so exactly one of them remains in the
        // document for any setting value.
        bool anredeVornameNameAnzeigen = ConfigManager.getInstance().getApplicationSettings().isAnredeVornameNameAnzeigen();

        hideTxCTextConditional("<varAnredeVornameNameAnzeigenStart>", "<varAnredeVornameNameAnzeigenEnde>", !anredeVornameNameAnzeigen);
        hideTxCTextConditional("<varAnredeVornameNameNichtAnzeigenStart>", "<varAnredeVornameNameNichtAnzeigenEnde>", anredeVornameNameAnzeigen);

        hideTxCTextConditional("<varBeraterdatenEingetragenStart>", "<varBeraterdatenEingetragenEnde>", StringUtilJN.isNullOrEmpty(Common_Core.UserConfig.UserConfigManager.getInstance().getBeraterdaten().getBerater().getName(
        )));

        // The block marked for "not a business customer" is hidden whenever the scenario is
        // flagged as a business customer.
        hideTxCTextConditional("<varFirmenkundeNeinStart>", "<varFirmenkundeNeinEnde>", szenario.getIstFirmenkunde());
        setTxCTextIfExists("<Verheiratet_{VI}>", getKunde().isVerheiratet() ? "ja" : "nein");
        setTxCTextIfExists("<varVersionTarifsoftware>", szenario.getRentenversicherung().getVersionTarifsoftware());

        // Only the surrounding block is hidden for the RISIKOE calculation basis. The shortfall
        // amount itself is still written into its placeholder unconditionally just below.
        hideTxCTextConditional("<varFehlbetragAnzeigenStart>", "<varFehlbetragAnzeigenEnde>", szenario.getRentenversicherung().getBerechnungsbasisBRASANOR(
        ) == BerechnungsbasisBRASANOR.RISIKOE);

        setTxCTextIfExists("<varFehlbetrag>", FormatJN.EUROWert(szenario.getRentenversicherung().getFehlbetrag(
        )));

        // String concatenation turns the number into plain default text without the euro or
        // percent formatting used elsewhere.
        setTxCTextIfExists("<varRentenversicherungZahlungsdauer>", "" +  szenario.getRentenversicherung().getBeitragsZahlungsDauer() );

        base.ErsetzeTextvariablen();
    }

    /// <summary>
    /// Writes the loan parameters for both variants. The relevant and current marginal tax rates
    /// come first, then the shared amount and term, then a set of interest, fixing-period and
    /// payment-mode placeholders for the annuity loan, followed by the same set for the fixed loan.
    /// </summary>
    private void setDarlehensangaben(BRASANORSzenario szenario) {
        setTxCTextIfExists("<varRelevanterSteuersatz>", FormatJN.ProzentWert(szenario.getRentenversicherung().getRelevanterSteuersatz(
        )));

        // The current marginal tax rate is either computed from the whole customer through
        // SteuerUtil or taken from the override stored in the income data. The flag decides which
        // source is used, and both feed the same placeholder.
        if (szenario.getBRASANOREinkommensdaten().isGrenzsteuersatzHeuteBerechnen()) {
            decimal grenzsteuersatzGesamtHeute = SteuerUtil.getGrenzsteuersatzGesamtHeute(getKunde());
            setTxCTextIfExists("<varGrenzsteuersatzGesamtHeute>", FormatJN.ProzentWert(grenzsteuersatzGesamtHeute));
        } else {
            setTxCTextIfExists("<varGrenzsteuersatzGesamtHeute>", FormatJN.ProzentWert(szenario.getBRASANOREinkommensdaten().getGrenzsteuersatzHeuteUeberschrieben()));
        }

        setTxCTextIfExists("<varDarlehenssumme>", FormatJN.EUROWert(szenario.getDarlehensangaben().getDarlehensbetrag()));

        setTxCTextIfExists("<varAnnuitaetAuszahlung>", FormatJN.ProzentWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen(
        ).getAuszahlung()));
        // Term and fixing periods are inserted as plain numbers via string concatenation, not
        // through FormatJN.
        setTxCTextIfExists("<varLaufzeitDarlehen>", "" + szenario.getDarlehensangaben().getLaufzeit());
        setTxCTextIfExists("<varAnnuitaetZinssatzNominal>", FormatJN.ProzentWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen(
        ).getZinssatzNominal()));
        setTxCTextIfExists("<varAnnuitaetzinssatz1Effektiv>", FormatJN.ProzentWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen(
        ).getZinssatzEffektiv()));
        setTxCTextIfExists("<varAnnuitaetFestschreibung>", "" + szenario.getDarlehensangaben().getAnnuitaetenDarlehen(
        ).getFestschreibungZinsSatzJahre());
        setTxCTextIfExists("<varAnnuitaetJahreZinssatz2Effektiv>", FormatJN.ProzentWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen(
        ).getZinssatzNachFestschreibung()));
        // Payment modes are shown as the display text that EnumTextPairProvider pairs with the
        // enum value, not as the enum name.
        setTxCTextIfExists("<varAnnuitaetZahlungsweise>", EnumTextPairProvider.getEnumTextPair(
            szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getZahlungsweise()).getText());

        // The placeholders named after the interest-only (Tilgungsaussetzung) variant are filled
        // from the FestDarlehen object of the loan data.
        setTxCTextIfExists("<varTilgungsaussetzungAuszahlung>", FormatJN.ProzentWert(szenario.getDarlehensangaben().getFestDarlehen(
        ).getAuszahlung()));
        setTxCTextIfExists("<varTilgungsaussetzungZinssatzNominal>", FormatJN.ProzentWert(szenario.getDarlehensangaben().getFestDarlehen(
        ).getZinssatzNominal()));
        setTxCTextIfExists("<varTilgungsaussetzungZinssatz1Effektiv>", FormatJN.ProzentWert(szenario.getDarlehensangaben().getFestDarlehen(
        ).getZinssatzEffektiv()));
        setTxCTextIfExists("<varTilgungsaussetzungFestschreibung>", "" + szenario.getDarlehensangaben().getFestDarlehen(
        ).getFestschreibungZinsSatzJahre());
        setTxCTextIfExists("<varTilgungsaussetzungZinssatz2Effektiv>", FormatJN.ProzentWert(szenario.getDarlehensangaben().getFestDarlehen(
        ).getZinssatzNachFestschreibung()));
        setTxCTextIfExists("<varTilgungsaussetzungZahlungsweise>", EnumTextPairProvider.getEnumTextPair(
            szenario.getDarlehensangaben().getFestDarlehen().getZahlungsweise()).getText());
    }

    /// <summary>
    /// Virtual, so a subclass can replace or extend the insurance section while
    /// ErsetzeTextvariablen keeps calling it at the same point in the sequence.
    /// </summary>
    protected virtual void setRentenversicherung(BRASANORSzenario szenario)
    {
        setTxCTextIfExists("<varTarif>", EnumTextPairProvider.getEnumTextPair(szenario.getRentenversicherung().getTarif()).getText());
        // The amount shown is the premium per payment period from the helper below, not
        // necessarily the annual figure.
        setTxCTextIfExists("<varNoetigerBeitragJahrVersicherung>", 
            FormatJN.EUROWert(getNoetigeBeitraegeJahrVersicherung(szenario)));
        setTxCTextIfExists("<varBeginnRentenversicherung>", szenario.getRentenversicherung().getBeginnRentenversicherung().toShortDateString());
        setTxCTextIfExists("<varRentenversicherungZahlungsweise>", 
            EnumTextPairProvider.getEnumTextPair(szenario.getRentenversicherung().getZahlungsweise()).getText());
        setTxCTextIfExists("<varNoetigeAblaufleistungVersicherung>",  
            FormatJN.EUROWert(szenario.getRentenversicherung().getNoetigeAblaufleistungVersicherung()));

        // The first text is used when the condition holds. Single payment gives "Einmalbeitrag",
        // and every other payment mode gives "Jahresbeitrag".
        setTxCTextConditional("<varTextBeitrag>", szenario.getRentenversicherung().getZahlungsweise() == Zahlungsweise.EINMAL, 
            "Einmalbeitrag", "Jahresbeitrag");
        
        setTxCTextIfExists("<varKapitalBerechnungsbasis>", EnumTextPairProvider.getEnumTextPair(
                szenario.getRentenversicherung().getBerechnungsbasisBRASANOR()).getText());
    }

    /// <summary>
    /// Converts the required annual premium into the amount per payment. For 1200 per year,
    /// semi-annual gives 600, quarterly 300 and monthly 100. Single payment returns the total of
    /// all required premiums instead. Any other payment mode falls through to 0.
    /// </summary>
    private decimal getNoetigeBeitraegeJahrVersicherung(BRASANORSzenario szenario)
    {
        if (szenario.getRentenversicherung().getZahlungsweise() == Zahlungsweise.JAHRLICH) {
            return szenario.getRentenversicherung().getNoetigeBeitraegeJahrVersicherung();
        } else if (szenario.getRentenversicherung().getZahlungsweise() == Zahlungsweise.HALBJAEHRLICH) {
            return szenario.getRentenversicherung().getNoetigeBeitraegeJahrVersicherung() / new decimal(2);
        } else if (szenario.getRentenversicherung().getZahlungsweise() == Zahlungsweise.VIERTELJAEHRLICH) {
            return szenario.getRentenversicherung().getNoetigeBeitraegeJahrVersicherung() / new decimal(4);
        } else if (szenario.getRentenversicherung().getZahlungsweise() == Zahlungsweise.MONATLICH) {
            return szenario.getRentenversicherung().getNoetigeBeitraegeJahrVersicherung() / new decimal(12);
        } else if (szenario.getRentenversicherung().getZahlungsweise() == Zahlungsweise.EINMAL) {
            return szenario.getRentenversicherung().getSummeNoetigeBeitraegeVersicherung();
        }

        return  new decimal(0);
    }

    /// <summary>
    /// Writes the summary totals for both variants. For the annuity loan, the gross outlay is total
    /// repayment plus total interest, e.g. 100000 + 35000 = 135000. For the fixed loan with
    /// insurance, it is the required premiums plus the interest plus the shortfall, e.g. 60000 +
    /// 45000 + 5000 = 110000.
    /// </summary>
    private void setAnalyseDaten(BRASANORSzenario szenario)
    {
        setTxCTextIfExists("<varSummeTilgung_{Annuitaetendarlehen}>", 
            FormatJN.EUROWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeTilgung()));
        setTxCTextIfExists("<varSummeZinsen_{Annuitaetendarlehen}>", 
            FormatJN.EUROWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeZinsen()));
        decimal summeAutwendungen = szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeTilgung(
        ) + szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeZinsen();
        setTxCTextIfExists("<varBruttoaufwand_{Annuitaetendarlehen}>", 
            FormatJN.EUROWert(summeAutwendungen));
        setTxCTextIfExists("<varSummeSteuerabzugZinsen_{Annuitaetendarlehen}>", 
            FormatJN.EUROWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeSteuerabzugZinsen()));
        setTxCTextIfExists("<varSummeNettoaufwand_{Annuitaetendarlehen}>", 
            FormatJN.EUROWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeNettoaufwand()));
        setTxCTextIfExists("<varSummeNettoaufwandAbdiskontiert_{Annuitaetendarlehen}>", 
            FormatJN.EUROWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeNettoaufwandAbdiskontiert()));
        setTxCTextIfExists("<varAbdiskontierungsFaktor>", 
            FormatJN.ProzentWert(szenario.getDarlehensangaben().getAbdiskontierungsFaktor()));

        setTxCTextIfExists("<varSummeNoetigeBeitraege>", 
            FormatJN.EUROWert(szenario.getRentenversicherung().getSummeNoetigeBeitraegeVersicherung()));
        setTxCTextIfExists("<varSummeZinsen_{Festdarlehen+Versicherung}>", 
            FormatJN.EUROWert(szenario.getFestDarlehenUndVersicherung().getSummeZinsen()));
        // The same local variable is reused for the second variant. It now also includes the
        // shortfall, which is added even when the shortfall block is hidden.
        summeAutwendungen = szenario.getRentenversicherung().getSummeNoetigeBeitraegeVersicherung() + szenario.getFestDarlehenUndVersicherung(
        ).getSummeZinsen() + szenario.getRentenversicherung().getFehlbetrag();

        setTxCTextIfExists("<varBruttoaufwand_{Festdarlehen+Versicherung}>", FormatJN.EUROWert(summeAutwendungen));
        setTxCTextIfExists("<varSummeSteuerabzugZinsen_{Festdarlehen+Versicherung}>", 
            FormatJN.EUROWert(szenario.getFestDarlehenUndVersicherung().getSummeSteuerabzug()));
        setTxCTextIfExists("<varSummeNettoaufwand_{Festdarlehen+Versicherung}>", 
            FormatJN.EUROWert(szenario.getFestDarlehenUndVersicherung().getSummeNettoaufwand()));
        setTxCTextIfExists("<varSummeMinderaufwand_{Festdarlehen+Versicherung}>", 
            FormatJN.EUROWert(szenario.getFestDarlehenUndVersicherung().getSummeMinderaufwand()));
        setTxCTextIfExists("<varProzentSummeMinderaufwand_{Festdarlehen+Versicherung}>", 
            FormatJN.ProzentWert(szenario.getFestDarlehenUndVersicherung().getProzentSummeMinderaufwand()));
        setTxCTextIfExists("<varSummeNettoaufwandAbdiskontiert_{Festdarlehen+Versicherung}>", 
            FormatJN.EUROWert(szenario.getFestDarlehenUndVersicherung(
        ).getSummeNettoaufwandAbdiskontiert()));

        // "Mehraufwand" is chosen only when the fixed-loan net outlay is strictly greater than the
        // annuity net outlay. Equal values produce "Minderaufwand".
        setTxCTextConditional("<varMinderMehrAufwand>", szenario.getFestDarlehenUndVersicherung().getSummeNettoaufwand(
        ) > szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeNettoaufwand(), "Mehraufwand", 
                              "Minderaufwand");
    }

    /// <summary>
    /// Builds one string per table column for the annuity loan, with one line per loan year. The
    /// separator is empty for the first year and a newline from then on. Two years therefore give
    /// "a", newline, "b", with no trailing newline. With no years, every column stays empty and the
    /// computed gross sum stays 0.
    /// </summary>
    private void setDetailAnalyseAnnuitäten(BRASANORSzenario szenario)
    {
       
        // Counts the years already processed. Its only use is to switch the separator to a newline
        // after the first year.
        int z = 0;

        String trenner = string.Empty;
        String tabAnnuitaetZahl = string.Empty;
        String tabRestschuldAlleJahre = string.Empty;
        String tabZinsenAnnuitaetendarlehenAlleJahre = string.Empty;
        String varTabTilgungAlleJahre = string.Empty;
        String tabAnnuitaetAlleJahre = string.Empty;
        decimal tabAnnuitaetBruttoaufwandssumme = new decimal(0);
        String tabAnnuitaetBruttoaufwand = string.Empty;
        String tabSteuerabzugAnnuitaetendarlehenAlleJahre = string.Empty;
        String tabNettoaufwandAnnuitaetendarlehenAlleJahre = string.Empty;
        String tabNettoaufwandAbdiskontiertAnnuitaetendarlehenAlleJahre = string.Empty;
        String tabNull = string.Empty;

        foreach (DarlehenJahr darlehenJahr in szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getAlleJahre()) {

            if (z > 0) {
                trenner = Environment.NewLine;
            }
            tabAnnuitaetZahl += trenner + darlehenJahr.getJahr();

            // A column holding a zero amount for every year, so it always has the same row count
            // as the other columns.
            tabNull += trenner + FormatJN.EUROWert(0.0m, string.Empty);

            tabRestschuldAlleJahre += trenner + FormatJN.EUROWert(darlehenJahr.getRestschuldJahr(), string.Empty);
            tabZinsenAnnuitaetendarlehenAlleJahre += trenner + FormatJN.EUROWert(darlehenJahr.getJahresZinsenStatisch(), string.Empty);
            varTabTilgungAlleJahre += trenner + FormatJN.EUROWert(darlehenJahr.getTilgungJahr(), string.Empty);
            tabAnnuitaetAlleJahre += trenner + FormatJN.EUROWert(darlehenJahr.getAnnuitaetJahr(), string.Empty);
            // The yearly gross outlay is repayment plus static yearly interest. Its running total
            // is computed here, whereas the other total rows take their sums from the scenario.
            decimal darlehenBruttoAufwand = darlehenJahr.getTilgungJahr(
            ) + darlehenJahr.getJahresZinsenStatisch();
            tabAnnuitaetBruttoaufwandssumme += darlehenBruttoAufwand;
            tabAnnuitaetBruttoaufwand += trenner + FormatJN.EUROWert(darlehenBruttoAufwand, string.Empty);
            tabSteuerabzugAnnuitaetendarlehenAlleJahre += trenner + FormatJN.EUROWert(darlehenJahr.getSteuerabzugZinsenJahr(), string.Empty);
            tabNettoaufwandAnnuitaetendarlehenAlleJahre += trenner + FormatJN.EUROWert(darlehenJahr.getNettoAufwandJahr(), string.Empty);
            tabNettoaufwandAbdiskontiertAnnuitaetendarlehenAlleJahre += trenner + FormatJN.EUROWert(
            darlehenJahr.getNettoaufwandAbdiskontiertJahr(), string.Empty);
            z++;

        }

        setTxCTextIfExists("<varTabNull>", tabNull);

        setTxCTextIfExists("<varTabAnnuitaetZahl>", tabAnnuitaetZahl);
        setTxCTextIfExists("<varTabRestschuldAlleJahre>", tabRestschuldAlleJahre);
        setTxCTextIfExists("<varTabZinsenAnnuitaetendarlehenAlleJahre>", tabZinsenAnnuitaetendarlehenAlleJahre);
        setTxCTextIfExists("<varTabTilgungAlleJahre>", varTabTilgungAlleJahre);
        setTxCTextIfExists("<varTabAnnuitaetAlleJahre>", tabAnnuitaetAlleJahre);
        setTxCTextIfExists("<varTabAnnuitaetBruttoaufwand>", tabAnnuitaetBruttoaufwand);
        setTxCTextIfExists("<varTabSteuerabzugAnnuitaetendarlehenAlleJahre>", tabSteuerabzugAnnuitaetendarlehenAlleJahre);
        setTxCTextIfExists("<varTabNettoaufwandAnnuitaetendarlehenAlleJahre>", tabNettoaufwandAnnuitaetendarlehenAlleJahre);
        setTxCTextIfExists("<varTabNettoaufwandAbdiskontiertAnnuitaetendarlehenAlleJahre>", 
            tabNettoaufwandAbdiskontiertAnnuitaetendarlehenAlleJahre);

        // The totals rows use the scenario's precomputed sums, with the same FormatJN overload as
        // the per-year cells.
        setTxCTextIfExists("<varTabZinsenAnnuitaetendarlehen>", 
            FormatJN.EUROWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeZinsen(), string.Empty));
        setTxCTextIfExists("<varTabTilgungenAnnuitaetendarlehen>", 
            FormatJN.EUROWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeTilgung(), string.Empty));
        setTxCTextIfExists("<varTabAnnuitaetAnnuitaetendarlehen>", 
            FormatJN.EUROWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeAnnuitaet(), string.Empty));
        setTxCTextIfExists("<varTabAnnuitaetBruttoaufwandssumme>", 
            FormatJN.EUROWert(tabAnnuitaetBruttoaufwandssumme, string.Empty));
        setTxCTextIfExists("<varTabSteuerabzugZinsenAnnuitaetendarlehen>", 
            FormatJN.EUROWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeSteuerabzugZinsen(), 
                          string.Empty));
        setTxCTextIfExists("<varTabNettoaufwandAnnuitaetendarlehen>", 
            FormatJN.EUROWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeNettoaufwand(), string.Empty));
        setTxCTextIfExists("<varTilgungssatz_Beginnjahr>", 
            FormatJN.ProzentWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getTilgungsSatzBeginnJahr()));

        setTxCTextIfExists("<varTabNettoaufwandAbdiskontiertAnnuitaetendarlehen>", 
            FormatJN.EUROWert(szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeNettoaufwandAbdiskontiert(
        ), string.Empty));
        // The chart factory gets the annuity years as its first argument, null for the second and
        // true. The fixed-loan chart below passes these the other way round with false. The chart
        // is exported at 600 by 450.
        setTxCGrafikIfExists("<IMAGE_BELASTUNGANNUITAET>", TeeChartUtil.exportChart(
            ChartFactoryBRASANOR.createBarChartBRASANOR(
                szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getAlleJahre(), null, true), 600, 450));
        // The logo is loaded from the same template directory as the report template, using direct
        // concatenation.
        setTxCGrafikIfExists("<varLogo>", LoadImageInStream(ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "logoReport.jpg"));
    }

    /// <summary>
    /// Same column-building scheme for the fixed loan with insurance, driven by that object's list
    /// of years. The loan-amount column repeats the full loan amount on every row. Gross outlay per
    /// year is interest plus required premium, summed locally for its totals row.
    /// </summary>
    private void setDetailAnalyseFestwert(BRASANORSzenario szenario)
    {

        int z = 0;

        String tabFestZahl = string.Empty;
        String tabDarlehenssumme = string.Empty;
        String tabZinsenFestdarlehenAlleJahre = string.Empty;
        String tabNoetigeBeitraege = string.Empty;
        String tabTilgungsaussetzungAufwandBrutto = string.Empty;
        decimal tabTilgungsaussetzungAufwandBruttoSumme = new decimal(0);

        String tabSteuerabzugFestdarlehenAlleJahre = string.Empty;
        String tabNettoaufwandFestdarlehenAlleJahre = string.Empty;
        String tabMinderaufwandFestdarlehenAlleJahre = string.Empty;
        String tabNettoaufwandAbdiskontiertFestdarlehenAlleJahre = string.Empty;

        String trenner = string.Empty;

        foreach (FestDarlehenUndVersicherungJahr jahr in szenario.getFestDarlehenUndVersicherung().getAlleJahre()) {
            if (z > 0) {
                trenner = Environment.NewLine;
            }
            tabFestZahl += trenner + jahr.getJahr();
            tabDarlehenssumme += trenner + FormatJN.EUROWert(szenario.getDarlehensangaben().getDarlehensbetrag(), string.Empty);
            tabZinsenFestdarlehenAlleJahre += trenner + FormatJN.EUROWert(jahr.getZinsen(), string.Empty);

            tabNoetigeBeitraege += trenner + FormatJN.EUROWert(jahr.getNoetigerBeitrag(), string.Empty);

            // For example, 3000 interest plus 2400 premium gives a gross outlay of 5400 for that
            // year, which is also added to the running sum.
            decimal darlehenBruttoAufwand = jahr.getZinsen() + jahr.getNoetigerBeitrag();
            tabTilgungsaussetzungAufwandBruttoSumme += darlehenBruttoAufwand;
            tabTilgungsaussetzungAufwandBrutto += trenner + FormatJN.EUROWert(darlehenBruttoAufwand, string.Empty);
            tabSteuerabzugFestdarlehenAlleJahre += trenner + FormatJN.EUROWert(jahr.getSteuerabzug(), string.Empty);
            tabNettoaufwandFestdarlehenAlleJahre += trenner + FormatJN.EUROWert(jahr.getNettoAufwandJahr(), string.Empty);
            tabMinderaufwandFestdarlehenAlleJahre += trenner + FormatJN.EUROWert(jahr.getMinderaufwandJahr(), string.Empty);
            tabNettoaufwandAbdiskontiertFestdarlehenAlleJahre += trenner + FormatJN.EUROWert(
                    jahr.getNettoaufwandAbdiskontiertJahr(), string.Empty);
            z++;

        }

        setTxCTextIfExists("<varTabFestZahl>", tabFestZahl);
        setTxCTextIfExists("<varTabDarlehenssumme>", tabDarlehenssumme);
        setTxCTextIfExists("<varTabZinsenFestdarlehenAlleJahre>", tabZinsenFestdarlehenAlleJahre);
        setTxCTextIfExists("<varTabNoetigeBeitraege>", tabNoetigeBeitraege);
        setTxCTextIfExists("<varTabTilgungsaussetzungAufwandBrutto>", tabTilgungsaussetzungAufwandBrutto);
        setTxCTextIfExists("<varTabSteuerabzugFestdarlehenAlleJahre>", tabSteuerabzugFestdarlehenAlleJahre);
        setTxCTextIfExists("<varTabNettoaufwandFestdarlehenAlleJahre>", tabNettoaufwandFestdarlehenAlleJahre);
        setTxCTextIfExists("<varTabMinderaufwandFestdarlehenAlleJahre>", tabMinderaufwandFestdarlehenAlleJahre);
        setTxCTextIfExists("<varTabNettoaufwandAbdiskontiertFestdarlehenAlleJahre>", tabNettoaufwandAbdiskontiertFestdarlehenAlleJahre);

        setTxCTextIfExists("<varTabZinsenFestdarlehen>", FormatJN.EUROWert(szenario.getFestDarlehenUndVersicherung().getSummeZinsen(), 
                           string.Empty));
        setTxCTextIfExists("<varTabBeitraegeRentenversicherung>", FormatJN.EUROWert(szenario.getRentenversicherung(
        ).getSummeNoetigeBeitraegeVersicherung(), string.Empty));
        setTxCTextIfExists("<varTabTilgungsaussetzungAufwandBruttoSumme>", FormatJN.EUROWert(tabTilgungsaussetzungAufwandBruttoSumme, 
                          string.Empty));
        setTxCTextIfExists("<varTabSteuerabzugFestdarlehen>", FormatJN.EUROWert(szenario.getFestDarlehenUndVersicherung(
        ).getSummeSteuerabzug(), string.Empty));
        setTxCTextIfExists("<varTabNettoaufwandFestdarlehen>", FormatJN.EUROWert(szenario.getFestDarlehenUndVersicherung(
        ).getSummeNettoaufwand(), string.Empty));
        setTxCTextIfExists("<varTabMinderaufwandFestdarlehen>", FormatJN.EUROWert(szenario.getFestDarlehenUndVersicherung(
        ).getSummeMinderaufwand(), string.Empty));
        setTxCTextIfExists("<varTabNettoaufwandAbdiskontiertFestdarlehen>", 
            FormatJN.EUROWert(szenario.getFestDarlehenUndVersicherung().getSummeNettoaufwandAbdiskontiert(),
            string.Empty));
        // The arguments mirror the annuity chart: no annuity years, the fixed-loan years, and
        // false.
        setTxCGrafikIfExists("<IMAGE_BELASTUNGFESTDARLEHEN>", TeeChartUtil.exportChart(
            ChartFactoryBRASANOR.createBarChartBRASANOR(null, szenario.getFestDarlehenUndVersicherung().getAlleJahre(), false), 600, 450));
    }

    /// <summary>
    /// Reads the product version from the file version info of the assembly that contains this
    /// class.
    /// </summary>
    protected override String getApplicationProduktversion()
    {
        return FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly().Location).ProductVersion;
    }
    }
}
