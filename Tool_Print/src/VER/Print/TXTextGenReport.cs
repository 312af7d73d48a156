/*
 * Fills the VER report template. It shows the statutory-pension block only when there is a claim,
 * runs the base replacement, and then numbers the table of contents from the print settings.
 */
using System;

using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Charting.ChartUtil;
using Common_Core;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Base.Print;

using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Tool_Core.VER.Model.SzenarioDaten;

namespace Tool_Print.VER.Print
{
    public class TXTextGenReport : TXTextGenReportBasis
    {
    public TXTextGenReport() {
    }

    public override String getFilePathVorlage()
    {
        return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonVER.doc";
    }

    protected override void ErsetzeTextvariablen()
    {
        // There is a claim when the customer has a statutory old-age pension, or, only if married,
        // the partner has one.
        bool hatAnspruecheGRV = false;
        if (getKunde().getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.ICH)) {
            hatAnspruecheGRV = true;
        }
        if (getKunde().isVerheiratet() && getKunde().getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.PARTNER)) {
            hatAnspruecheGRV = true;
        }
        hideTxCTextConditional("<varVIPAHatAnspruecheGRVJaStart>", "<varVIPAHatAnspruecheGRVJaEnde>", !hatAnspruecheGRV);

        base.ErsetzeTextvariablen();

        setTextNummer();
    }

    /// <summary>
    /// Numbers the enabled sections in order, starting from 1. For example, with income off and tax
    /// saving and notes on, the result is "1. Ihre Vorsorge-Ersparnis", a newline, then "2.
    /// Informationen und Hinweise". The income section is always labelled "1." when enabled. The
    /// reinvestment and notes sections are added in the same way and also fill their number
    /// placeholders.
    /// </summary>
    private void setTextNummer()
    {
        String varInhalt = string.Empty;
        String trenner = string.Empty;
        int z = 1;

        IListJN<PrintSettingsDetail> alleChecks = PrintSettings.getInstance().getPrintSettingsDetailListe();

        if (PrintSettingsDetail.getPrintSetting(alleChecks, "chkPersEinkommen")) {
            varInhalt += "1. Ihre persönliche Situation";
            z++;
        }

        if (PrintSettingsDetail.getPrintSetting(alleChecks, "chkSteuerErsparnis")) {
            if (z > 1) {
                // Once set, the newline separator stays in place. Only the first listed entry has
                // no separator before it.
                trenner = Environment.NewLine;
            }
            varInhalt += trenner + z + ". Ihre Vorsorge-Ersparnis";
            setTxCTextIfExists("<varNummerSteuerersparnis>", z + ".");
            z++;
        }
        if (PrintSettingsDetail.getPrintSetting(alleChecks, "chkWiederanlage")) {
            if (z > 1) {
                trenner = Environment.NewLine;
            }
            varInhalt += trenner + z + ". Wiederanlage der Gesamtersparnis";
            setTxCTextIfExists("<varNummerWiederanlage>", z + ".");
            z++;
        }
        if (PrintSettingsDetail.getPrintSetting(alleChecks, "chkInfoHinweis")) {
            if (z > 1) {
                trenner = Environment.NewLine;
            }
            varInhalt += trenner + z + ". Informationen und Hinweise";
            setTxCTextIfExists("<varNummerHinweise>", z + ".");
        }

        setTxCTextIfExists("<varInhalt>", varInhalt);

    }
    }
}
