/*
 * Fills a Word report template with the detail analysis of one provision path. The base class does
 * its replacements first, then `ErsetzeTextvariablen` hides every template block except the one
 * matching the selected analysis and pension type, and `setVersorgungsweg` sends control to one
 * filler for capital values, contributions, payouts, net return or efficiency. The path is held as
 * `IVorsorgeWegCore`. Pension fillers cast it back to `VersorgungswegRente` or
 * `VersorgungsWegRiester`, while capital fillers read its generic output. A fund switch is kept
 * beside a substitute capital path, and the capital, payout, return and efficiency fillers branch
 * on whether the switch is null. Placeholder names are built from the path name and a person
 * suffix, yearly values are joined by new lines into one cell per column, and charts are embedded
 * as JPEG bytes or exported chart data.
 */
using System;
using System.Linq;
using System.Text;
using Common_Base.Config;
using System.Windows.Forms;
using System.Drawing.Imaging;
using Common_Base_Calc.Util;
using Common_Base.Types.Chart.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base.Charting.ChartUtil;
using Common_Core.Model;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_Base.Charting.CylinderColumnChart3D;
using Common_Base.Charting.PieChart3D;
using Common_Base.Print;
using Common_Base.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Core.Basisklassen.Interfaces;
using Infragistics.Win.UltraWinChart;
using Common_Core.Basisklassen;
using EvraRia;
using Common_Print.Util;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Financial.Types;
using Common_Print;

namespace Common_Print.TextGenerators
{
    /// <summary>
    /// Fills the detail analysis template for one pension or capital path. Only the block matching
    /// the selected analysis and pension type stays visible, and tables, sums and charts are
    /// written into its placeholders.
    /// </summary>
    public class TXTextGenReportDetailanalysen : TXTextGenReportBasis
    {
        /// <summary>
        /// Set once by each constructor and read only when the single-premium block's visibility is
        /// decided. It has no effect on the figures, which come from the path objects alone.
        /// </summary>
        private readonly bool isEinmalBeitrag;
        #region Eigenschaften

        /// <summary>
        /// The selected analysis drives two separate switches: which template blocks stay visible
        /// in `ErsetzeTextvariablen`, and which filler runs in `setVersorgungsweg`. When an
        /// analysis value is added, both places must change together, or the shown block stays
        /// empty or a filled block stays hidden.
        /// </summary>
        private AuswahlDetailAnalysen auswahl;
        /// <summary>
        /// The path whose figures are printed. With the fund-switch constructor this is a capital
        /// path built from the switch's pension type and product variant. Type, product and some
        /// output values are still read from it in that case, while the switch-specific totals come
        /// from `wegFondswechsel`.
        /// </summary>
        private IVorsorgeWegCore weg;
        /// <summary>
        /// When true, every table reads the monthly value object of each row, and
        /// `&lt;varJahrMonat&gt;` gets "Monat". Otherwise the tables read the yearly fields and the
        /// label is "Jahr". The same flag is passed to the chart factories so that charts and
        /// tables show one unit.
        /// </summary>
        private Boolean monatswerte;
        /// <summary>
        /// Null after the pension and capital constructors, and non-null only after the fund-switch
        /// constructor. The capital-value, capital-contribution, payout, net-return and efficiency
        /// fillers test it to choose between the plain path output and the switch's own sums and
        /// rows.
        /// </summary>
        private VersorgungswegFondswechsel wegFondswechsel;

        #endregion Eigenschaften

        #region Konstruktoren

        /// <summary>
        /// The template variables are replaced later through the base class, so the constructors
        /// only store the inputs.
        /// </summary>
        public TXTextGenReportDetailanalysen(VersorgungswegRente weg, AuswahlDetailAnalysen auswahl, Boolean monatswerte, bool isEinmalBeitrag)
        {
            // The pension path is stored through the interface and cast back by the fillers. The
            // Riester fillers cast to `VersorgungsWegRiester`, so a Riester report needs the
            // passed object to be of that type, or those casts throw when the section is filled.
            setWeg(weg);
            setAuswahl(auswahl);
            setMonatswerte(monatswerte);
            this.isEinmalBeitrag = isEinmalBeitrag;
        }

        /// <summary>
        /// A capital path is stored without a fund switch, so `wegFondswechsel` stays null. The
        /// capital fillers then take all their figures from `getVersorgungsweg()` of this path.
        /// </summary>
        public TXTextGenReportDetailanalysen(VersorgungswegKapital wegKapital, AuswahlDetailAnalysen auswahl, Boolean monatswerte, bool isEinmalBeitrag)
        {
            setWeg(wegKapital);
            setAuswahl(auswahl);
            setMonatswerte(monatswerte);
            this.isEinmalBeitrag = isEinmalBeitrag;
        }

        public TXTextGenReportDetailanalysen(VersorgungswegFondswechsel wegKapital, AuswahlDetailAnalysen auswahl, Boolean monatswerte, bool isEinmalBeitrag)
        {
            // The switch must be stored before the next statement, because that statement reads
            // the pension type and product variant back through `getWegFondswechsel()`.
            setWegFondswechsel(wegKapital);
            // The fund-switch path builds a plain capital path from the switch's pension type and
            // product variant, so that `getWeg()` still answers type, product and output queries.
            // The switch object is kept separately, and every method branches on
            // `getWegFondswechsel() == null` to pick its figures from the right source.
            VersorgungswegKapital weg = new VersorgungswegKapital(getWegFondswechsel().getRententyp(), getWegFondswechsel().getProduktVariante());
            // The base-class customer is attached to the substitute path before it is stored, so
            // that calls on `getWeg()` that need the customer do not find it unset.
            weg.setKunde(getKunde());
            setWeg(weg);
            setAuswahl(auswahl);
            setMonatswerte(monatswerte);
            this.isEinmalBeitrag = isEinmalBeitrag;
        }

        #endregion Konstruktoren

        #region Methoden

        public void setAuswahl(AuswahlDetailAnalysen value) { auswahl = value; }

        public AuswahlDetailAnalysen getAuswahl() { return this.auswahl; }

        /// <summary>
        /// Both the block visibility and the filler dispatch read `getWeg()` when the replacements
        /// run, not when it is set. Replacing the path afterwards changes which blocks are shown
        /// and which figures are printed.
        /// </summary>
        public void setWeg(IVorsorgeWegCore value) { weg = value; }

        public IVorsorgeWegCore getWeg() { return this.weg; }

        public void setMonatswerte(Boolean value) { monatswerte = value; }

        public Boolean getMonatswerte() { return this.monatswerte; }

        /// <summary>
        /// Setting a non-null switch moves the capital fillers to their switch branches. The
        /// substitute path in `weg` is not rebuilt here, so type and product still come from
        /// whatever path was stored.
        /// </summary>
        public void setWegFondswechsel(VersorgungswegFondswechsel value) { wegFondswechsel = value; }

        public VersorgungswegFondswechsel getWegFondswechsel() { return this.wegFondswechsel; }

        /// <summary>
        /// The configured template directory and the file name are joined by `string.Format` with
        /// no separator, so the configured path has to end with a directory separator. For example,
        /// a setting of `Templates\` yields `Templates\ReportvorlageCommonDetailanalysen.doc`.
        /// </summary>
        public override string getFilePathVorlage()
        {
            return string.Format("{0}ReportvorlageCommonDetailanalysen.doc", ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates());
        }


        /// <summary>
        /// Runs the base replacements first. It then sets section visibility, the pension-start
        /// years and the path-specific content through `setVersorgungsweg`.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            // Runs first, so the base class's replacements are done before this class hides blocks
            // and writes the path-specific placeholders. The visibility calls below do not depend
            // on the filled values, but the filler placeholders have to exist in the loaded
            // template.
            base.ErsetzeTextvariablen();

            // The third argument hides the block when true, so the single-premium section stays
            // only when `isEinmalBeitrag` is set.
            hideTxCTextConditional("<varEinmalbeitragJaStart>", "<varEinmalbeitragJaEnde>", !isEinmalBeitrag);
            // The "no" text for voluntarily insured members is hidden when the default setting
            // says the pension is taken into account.
            hideTxCTextConditional("<varBeruecksichtigungRenteBeiFreiwilligKrankenversichertNeinStart>", "<varBeruecksichtigungRenteBeiFreiwilligKrankenversichertNeinEnde>", ConfigManager.getInstance().getApplicationSettings().getDefaultSettings().isBeruecksichtigungRenteBeiFreiwilligKrankenversichert());

            // The pension-start year is read from the customer's base data for VI.
            // `setAngespartesKapitalKapitalWerte` later reads its own start year from the path
            // itself for `<varRentenbeginnjahr_{PeriodeI}>`.
            setTxCTextIfExists("<varRentenbeginnjahr>", getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear().ToString());
            // Year before the pension start, e.g. a start in 2040 prints 2039.
            setTxCTextIfExists("<varRentenbeginnjahr-1>", getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).addYears(-1).getYear().ToString());

            // Each block stays visible only when both the selected analysis and the pension type
            // match, so at most one block per analysis is shown.
            hideTxCTextConditional("<varBasisrenteReiterKapitalAnzeigeStart>", "<varBasisrenteReiterKapitalAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE) || (getWeg().getRententyp() != Rententyp.BASISRENTE)));
            // Each hide condition is an OR of two mismatches, so a block stays only when neither
            // mismatches. For example, with KAPITALWERTE and BAV, this BAV condition is false OR
            // false, and the block stays. With BEITRAEGE and BAV it is true OR false, and the
            // block is hidden.
            hideTxCTextConditional("<varBAVReiterKapitalAnzeigeStart>", "<varBAVReiterKapitalAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE) || (getWeg().getRententyp() != Rententyp.BAV)));
            hideTxCTextConditional("<varDZReiterKapitalAnzeigeStart>", "<varDZReiterKapitalAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE) || (getWeg().getRententyp() != Rententyp.DZ)));
            hideTxCTextConditional("<varPFReiterKapitalAnzeigeStart>", "<varPFReiterKapitalAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE) || (getWeg().getRententyp() != Rententyp.PF)));
            hideTxCTextConditional("<varPKReiterKapitalAnzeigeStart>", "<varPKReiterKapitalAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE) || (getWeg().getRententyp() != Rententyp.PK)));
            hideTxCTextConditional("<varUKReiterKapitalAnzeigeStart>", "<varUKReiterKapitalAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE) || (getWeg().getRententyp() != Rententyp.UK)));
            hideTxCTextConditional("<varPrivateRenteReiterKapitalAnzeigeStart>", "<varPrivateRenteReiterKapitalAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE) || (getWeg().getRententyp() != Rententyp.PRIVATE_RENTE)));
            hideTxCTextConditional("<varRiesterReiterKapitalAnzeigeStart>", "<varRiesterReiterKapitalAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE) || (getWeg().getRententyp() != Rententyp.RIESTER)));

            // Capital fund types have two capital blocks, one for KAPITALWERTE and one for
            // KAPITALWERTE_RENTENBEGINN. The pension types above have only a KAPITALWERTE block,
            // so KAPITALWERTE_RENTENBEGINN with a pension type leaves none of the pension capital
            // blocks visible.
            hideTxCTextConditional("<varAktienfondsKapitalAnzeigeStart>", "<varAktienfondsKapitalAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE) || (getWeg().getRententyp() != Rententyp.KAPITAL_AKTIENFONDS)));
            hideTxCTextConditional("<varAktienfondsKapitalRentenbeginnAnzeigeStart>", "<varAktienfondsKapitalRentenbeginnAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE_RENTENBEGINN) || (getWeg().getRententyp() != Rententyp.KAPITAL_AKTIENFONDS)));
            hideTxCTextConditional("<varRentenfondsKapitalAnzeigeStart>", "<varRentenfondsKapitalAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE) || (getWeg().getRententyp() != Rententyp.KAPITAL_RENTENFONDS)));
            hideTxCTextConditional("<varRentenfondsKapitalRentenbeginnAnzeigeStart>", "<varRentenfondsKapitalRentenbeginnAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE_RENTENBEGINN) || (getWeg().getRententyp() != Rententyp.KAPITAL_RENTENFONDS)));
            hideTxCTextConditional("<varImmofondsKapitalAnzeigeStart>", "<varImmofondsKapitalAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE) || (getWeg().getRententyp() != Rententyp.KAPITAL_IMMOFONDS)));
            hideTxCTextConditional("<varImmofondsKapitalRentenbeginnAnzeigeStart>", "<varImmofondsKapitalRentenbeginnAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE_RENTENBEGINN) || (getWeg().getRententyp() != Rententyp.KAPITAL_IMMOFONDS)));

            // KAPITAL_LVFONDS and the life insurance offered as a private pension each get their
            // own capital pair, with the LV and PV markers. `setVersorgungsweg` fills both with
            // the "LV" placeholder names.
            hideTxCTextConditional("<varLVKapitalAnzeigeStart>", "<varLVKapitalAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE) || (getWeg().getRententyp() != Rententyp.KAPITAL_LVFONDS)));
            hideTxCTextConditional("<varPVKapitalAnzeigeStart>", "<varPVKapitalAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE) || (getWeg().getRententyp() != Rententyp.LEBENSVERSICHERUNG_DARBIETUNG_PRIVATE_RENTE)));

            hideTxCTextConditional("<varLVKapitalRentenbeginnAnzeigeStart>", "<varLVKapitalRentenbeginnAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE_RENTENBEGINN) || (getWeg().getRententyp() != Rententyp.KAPITAL_LVFONDS)));
            hideTxCTextConditional("<varPVKapitalRentenbeginnAnzeigeStart>", "<varPVKapitalRentenbeginnAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.KAPITALWERTE_RENTENBEGINN) || (getWeg().getRententyp() != Rententyp.LEBENSVERSICHERUNG_DARBIETUNG_PRIVATE_RENTE)));

            // Contribution blocks for the pension types follow. The fund types use the separate
            // tax-oriented contribution blocks further down, so the two groups never show together
            // for one type.
            hideTxCTextConditional("<varBasisrenteReiterAnsparphaseAnzeigeStart>", "<varBasisrenteReiterAnsparphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.BEITRAEGE) || (getWeg().getRententyp() != Rententyp.BASISRENTE)));
            hideTxCTextConditional("<varBAVReiterAnsparphaseAnzeigeStart>", "<varBAVReiterAnsparphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.BEITRAEGE) || (getWeg().getRententyp() != Rententyp.BAV)));
            hideTxCTextConditional("<varDZReiterAnsparphaseAnzeigeStart>", "<varDZReiterAnsparphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.BEITRAEGE) || (getWeg().getRententyp() != Rententyp.DZ)));
            hideTxCTextConditional("<varPFReiterAnsparphaseAnzeigeStart>", "<varPFReiterAnsparphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.BEITRAEGE) || (getWeg().getRententyp() != Rententyp.PF)));
            hideTxCTextConditional("<varPKReiterAnsparphaseAnzeigeStart>", "<varPKReiterAnsparphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.BEITRAEGE) || (getWeg().getRententyp() != Rententyp.PK)));
            hideTxCTextConditional("<varUKReiterAnsparphaseAnzeigeStart>", "<varUKReiterAnsparphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.BEITRAEGE) || (getWeg().getRententyp() != Rententyp.UK)));
            // The private-pension accumulation, net-return and efficiency blocks also serve the
            // life insurance offered as a private pension. Its capital blocks are the separate PV
            // ones.
            hideTxCTextConditional("<varPrivateRenteReiterAnsparphaseAnzeigeStart>", "<varPrivateRenteReiterAnsparphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.BEITRAEGE) || ((getWeg().getRententyp() != Rententyp.PRIVATE_RENTE) && (getWeg().getRententyp() != Rententyp.LEBENSVERSICHERUNG_DARBIETUNG_PRIVATE_RENTE))));
            hideTxCTextConditional("<varRiesterReiterAnsparphaseAnzeigeStart>", "<varRiesterReiterAnsparphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.BEITRAEGE) || (getWeg().getRententyp() != Rententyp.RIESTER)));
            // For fund types the contribution analysis shows tax-oriented blocks. The life
            // insurance offered as a private pension has no entry in this group and is covered by
            // the PrivateRente contribution block above.
            hideTxCTextConditional("<varAktienSteuernAnsparphaseAnzeigeStart>", "<varAktienSteuernAnsparphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.BEITRAEGE) || (getWeg().getRententyp() != Rententyp.KAPITAL_AKTIENFONDS)));
            hideTxCTextConditional("<varRentenSteuernAnsparphaseAnzeigeStart>", "<varRentenSteuernAnsparphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.BEITRAEGE) || (getWeg().getRententyp() != Rententyp.KAPITAL_RENTENFONDS)));
            hideTxCTextConditional("<varImmofondsSteuernAnsparphaseAnzeigeStart>", "<varImmofondsSteuernAnsparphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.BEITRAEGE) || (getWeg().getRententyp() != Rententyp.KAPITAL_IMMOFONDS)));
            hideTxCTextConditional("<varLVSteuernAnsparphaseAnzeigeStart>", "<varLVSteuernAnsparphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.BEITRAEGE) || (getWeg().getRententyp() != Rententyp.KAPITAL_LVFONDS)));

            // Payout blocks, one per type. No condition in this group matches the life insurance
            // offered as a private pension, so with RENTEN none of these blocks remains visible
            // for that type.
            hideTxCTextConditional("<varBasisrenteReiterLeistungsphaseAnzeigeStart>", "<varBasisrenteReiterLeistungsphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.RENTEN) || (getWeg().getRententyp() != Rententyp.BASISRENTE)));
            hideTxCTextConditional("<varBAVReiterLeistungsphaseAnzeigeStart>", "<varBAVReiterLeistungsphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.RENTEN) || (getWeg().getRententyp() != Rententyp.BAV)));
            hideTxCTextConditional("<varDZReiterLeistungsphaseAnzeigeStart>", "<varDZReiterLeistungsphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.RENTEN) || (getWeg().getRententyp() != Rententyp.DZ)));
            hideTxCTextConditional("<varPFReiterLeistungsphaseAnzeigeStart>", "<varPFReiterLeistungsphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.RENTEN) || (getWeg().getRententyp() != Rententyp.PF)));
            hideTxCTextConditional("<varPKReiterLeistungsphaseAnzeigeStart>", "<varPKReiterLeistungsphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.RENTEN) || (getWeg().getRententyp() != Rententyp.PK)));
            hideTxCTextConditional("<varUKReiterLeistungsphaseAnzeigeStart>", "<varUKReiterLeistungsphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.RENTEN) || (getWeg().getRententyp() != Rententyp.UK)));
            hideTxCTextConditional("<varPrivateRenteReiterLeistungsphaseAnzeigeStart>", "<varPrivateRenteReiterLeistungsphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.RENTEN) || (getWeg().getRententyp() != Rententyp.PRIVATE_RENTE)));
            hideTxCTextConditional("<varRiesterReiterLeistungsphaseAnzeigeStart>", "<varRiesterReiterLeistungsphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.RENTEN) || (getWeg().getRententyp() != Rententyp.RIESTER)));
            hideTxCTextConditional("<varAktienRentenLeistungsphaseAnzeigeStart>", "<varAktienRentenLeistungsphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.RENTEN) || (getWeg().getRententyp() != Rententyp.KAPITAL_AKTIENFONDS)));
            hideTxCTextConditional("<varRentenRentenLeistungsphaseAnzeigeStart>", "<varRentenRentenLeistungsphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.RENTEN) || (getWeg().getRententyp() != Rententyp.KAPITAL_RENTENFONDS)));
            hideTxCTextConditional("<varImmofondsRentenLeistungsphaseAnzeigeStart>", "<varImmofondsRentenLeistungsphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.RENTEN) || (getWeg().getRententyp() != Rententyp.KAPITAL_IMMOFONDS)));
            hideTxCTextConditional("<varLVRentenLeistungsphaseAnzeigeStart>", "<varLVRentenLeistungsphaseAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.RENTEN) || (getWeg().getRententyp() != Rententyp.KAPITAL_LVFONDS)));

            hideTxCTextConditional("<varBasisrenteReiterNettorenditeAnzeigeStart>", "<varBasisrenteReiterNettorenditeAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.NETTORENDITE) || (getWeg().getRententyp() != Rententyp.BASISRENTE)));
            hideTxCTextConditional("<varBAVReiterNettorenditeAnzeigeStart>", "<varBAVReiterNettorenditeAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.NETTORENDITE) || (getWeg().getRententyp() != Rententyp.BAV)));
            hideTxCTextConditional("<varDZReiterNettorenditeAnzeigeStart>", "<varDZReiterNettorenditeAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.NETTORENDITE) || (getWeg().getRententyp() != Rententyp.DZ)));
            hideTxCTextConditional("<varPFReiterNettorenditeAnzeigeStart>", "<varPFReiterNettorenditeAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.NETTORENDITE) || (getWeg().getRententyp() != Rententyp.PF)));
            hideTxCTextConditional("<varPKReiterNettorenditeAnzeigeStart>", "<varPKReiterNettorenditeAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.NETTORENDITE) || (getWeg().getRententyp() != Rententyp.PK)));
            hideTxCTextConditional("<varUKReiterNettorenditeAnzeigeStart>", "<varUKReiterNettorenditeAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.NETTORENDITE) || (getWeg().getRententyp() != Rententyp.UK)));
            hideTxCTextConditional("<varPrivateRenteReiterNettorenditeAnzeigeStart>", "<varPrivateRenteReiterNettorenditeAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.NETTORENDITE) || ((getWeg().getRententyp() != Rententyp.PRIVATE_RENTE) && (getWeg().getRententyp() != Rententyp.LEBENSVERSICHERUNG_DARBIETUNG_PRIVATE_RENTE))));
            hideTxCTextConditional("<varRiesterReiterNettorenditeAnzeigeStart>", "<varRiesterReiterNettorenditeAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.NETTORENDITE) || (getWeg().getRententyp() != Rententyp.RIESTER)));
            hideTxCTextConditional("<varAktienReiterNettorenditeAnzeigeStart>", "<varAktienReiterNettorenditeAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.NETTORENDITE) || ((getWeg().getRententyp() != Rententyp.KAPITAL_AKTIENFONDS))));
            hideTxCTextConditional("<varRentenReiterNettorenditeAnzeigeStart>", "<varRentenReiterNettorenditeAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.NETTORENDITE) || ((getWeg().getRententyp() != Rententyp.KAPITAL_RENTENFONDS))));
            hideTxCTextConditional("<varImmofondsReiterNettorenditeAnzeigeStart>", "<varImmofondsReiterNettorenditeAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.NETTORENDITE) || ((getWeg().getRententyp() != Rententyp.KAPITAL_IMMOFONDS))));
            hideTxCTextConditional("<varLVReiterNettorenditeAnzeigeStart>", "<varLVReiterNettorenditeAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.NETTORENDITE) || ((getWeg().getRententyp() != Rententyp.KAPITAL_LVFONDS))));

            // The efficiency blocks follow the net-return group type for type, including the
            // shared PrivateRente block. A new pension type needs entries in every group here and
            // a case in the switch below.
            hideTxCTextConditional("<varBasisrenteReiterWirkungsgradAnzeigeStart>", "<varBasisrenteReiterWirkungsgradAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.WIRKUNGSGRADE) || (getWeg().getRententyp() != Rententyp.BASISRENTE)));
            hideTxCTextConditional("<varBAVReiterWirkungsgradAnzeigeStart>", "<varBAVReiterWirkungsgradAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.WIRKUNGSGRADE) || (getWeg().getRententyp() != Rententyp.BAV)));
            hideTxCTextConditional("<varDZReiterWirkungsgradAnzeigeStart>", "<varDZReiterWirkungsgradAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.WIRKUNGSGRADE) || (getWeg().getRententyp() != Rententyp.DZ)));
            hideTxCTextConditional("<varPFReiterWirkungsgradAnzeigeStart>", "<varPFReiterWirkungsgradAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.WIRKUNGSGRADE) || (getWeg().getRententyp() != Rententyp.PF)));
            hideTxCTextConditional("<varPKReiterWirkungsgradAnzeigeStart>", "<varPKReiterWirkungsgradAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.WIRKUNGSGRADE) || (getWeg().getRententyp() != Rententyp.PK)));
            hideTxCTextConditional("<varUKReiterWirkungsgradAnzeigeStart>", "<varUKReiterWirkungsgradAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.WIRKUNGSGRADE) || (getWeg().getRententyp() != Rententyp.UK)));
            hideTxCTextConditional("<varPrivateRenteReiterWirkungsgradAnzeigeStart>", "<varPrivateRenteReiterWirkungsgradAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.WIRKUNGSGRADE) || ((getWeg().getRententyp() != Rententyp.PRIVATE_RENTE) && (getWeg().getRententyp() != Rententyp.LEBENSVERSICHERUNG_DARBIETUNG_PRIVATE_RENTE))));
            hideTxCTextConditional("<varRiesterReiterWirkungsgradAnzeigeStart>", "<varRiesterReiterWirkungsgradAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.WIRKUNGSGRADE) || (getWeg().getRententyp() != Rententyp.RIESTER)));
            hideTxCTextConditional("<varAktienReiterWirkungsgradAnzeigeStart>", "<varAktienReiterWirkungsgradAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.WIRKUNGSGRADE) || ((getWeg().getRententyp() != Rententyp.KAPITAL_AKTIENFONDS))));
            hideTxCTextConditional("<varRentenReiterWirkungsgradAnzeigeStart>", "<varRentenReiterWirkungsgradAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.WIRKUNGSGRADE) || ((getWeg().getRententyp() != Rententyp.KAPITAL_RENTENFONDS))));
            hideTxCTextConditional("<varImmofondsReiterWirkungsgradAnzeigeStart>", "<varImmofondsReiterWirkungsgradAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.WIRKUNGSGRADE) || ((getWeg().getRententyp() != Rententyp.KAPITAL_IMMOFONDS))));
            hideTxCTextConditional("<varLVReiterWirkungsgradAnzeigeStart>", "<varLVReiterWirkungsgradAnzeigeEnde>", ((getAuswahl() != AuswahlDetailAnalysen.WIRKUNGSGRADE) || ((getWeg().getRententyp() != Rententyp.KAPITAL_LVFONDS))));

            // Passing false means this block is never hidden.
            hideTxCTextConditional("<varBAVSozversicherungsfreiJaStart>", "<varBAVSozversicherungsfreiJaEnde>", false);


            // Unmarried clients never see the partner or combined occupational blocks. Married
            // clients see each block according to eligibility, and the combined one only when both
            // are eligible.
            if (getKunde().isVerheiratet())
            {
                // For married clients each spouse block follows that spouse's eligibility. For
                // example, VI eligible and PA not eligible keeps the VI block, hides the PA block,
                // and hides the combined block because one operand of its OR is true.
                hideTxCTextConditional("<varVIIStBAVFoerderfaehigJaStart>", "<varVIIStBAVFoerderfaehigJaEnde>", !getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI));
                hideTxCTextConditional("<varPAIStBAVFoerderfaehigJaStart>", "<varPAIStBAVFoerderfaehigJaEnde>", !getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA));
                hideTxCTextConditional("<varGesamtBAVJaStart>", "<varGesamtBAVJaEnde>", !getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) || !getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA));
            }
            else
            {
                // Singles still follow VI's eligibility, while the PA and combined blocks are
                // hidden with a constant true. This mirrors the fillers, which write no PA or
                // combined figures for singles.
                hideTxCTextConditional("<varVIIStBAVFoerderfaehigJaStart>", "<varVIIStBAVFoerderfaehigJaEnde>", !getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI));
                hideTxCTextConditional("<varPAIStBAVFoerderfaehigJaStart>", "<varPAIStBAVFoerderfaehigJaEnde>", true);
                hideTxCTextConditional("<varGesamtBAVJaStart>", "<varGesamtBAVJaEnde>", true);
            }

            // Versorgungsweg Text
            switch (getWeg().getRententyp())
            {
                // The string passed is the name part of this path's placeholders and has to match
                // the template spelling. A pension type without a case here skips
                // `setVersorgungsweg` entirely, so none of its figures, tables or charts are
                // written.
                case Rententyp.BASISRENTE:
                    setVersorgungsweg("Basisrente");
                    break;
                case Rententyp.BAV:
                    setVersorgungsweg("BAV");
                    break;
                case Rententyp.DZ:
                    setVersorgungsweg("DZ");
                    break;
                case Rententyp.PF:
                    setVersorgungsweg("PF");
                    break;
                case Rententyp.PK:
                    setVersorgungsweg("PK");
                    break;
                case Rententyp.UK:
                    setVersorgungsweg("UK");
                    break;
                case Rententyp.RIESTER:
                    setVersorgungsweg("Riester");
                    break;
                case Rententyp.PRIVATE_RENTE:
                    setVersorgungsweg("PrivateRente");
                    break;
                // The life insurance variant fills the product name and otherwise reuses the
                // PrivateRente placeholders.
                case Rententyp.LEBENSVERSICHERUNG_DARBIETUNG_PRIVATE_RENTE:
                    setTxCTextIfExists("<varLebensversicherung>", getWeg().getProdukt());
                    setVersorgungsweg("PrivateRente");
                    break;
                case Rententyp.KAPITAL_AKTIENFONDS:
                    setVersorgungsweg("Aktienfonds");
                    break;
                case Rententyp.KAPITAL_RENTENFONDS:
                    setVersorgungsweg("Rentenfonds");
                    break;
                case Rententyp.KAPITAL_IMMOFONDS:
                    // Real estate funds use the name part "Immos" in the filled placeholders,
                    // while their visibility markers above use "Immofonds". Both spellings have to
                    // be kept in step with the template.
                    setVersorgungsweg("Immos");
                    break;
                case Rententyp.KAPITAL_LVFONDS:
                    // LV sets the path section before the product name, which is the reverse of
                    // the private-pension variant above. The order has no effect, because
                    // `setVersorgungsweg` does not write `<varLebensversicherung>`.
                    setVersorgungsweg("LV");
                    setTxCTextIfExists("<varLebensversicherung>", getWeg().getProdukt());
                    break;
            }

            // Inflation from the client's scenario, printed as a percentage.
            setTxCTextIfExists("<varInflationsrate>", FormatJN.ProzentWert(getKunde().getSzenario().getRentenbedarf().getInflation()));
        }

        /// <summary>
        /// Fills the section for the chosen analysis. `varWeg` is the name part used in the
        /// placeholders of that path, e.g. "BAV" or "Riester".
        /// </summary>
        private void setVersorgungsweg(string varWeg)
        {
            // The scenario's recommended products are passed first. A pension path then passes a
            // one-element list with itself, so it is the last list handed over.
            AVCommonSzenario avSzenario = getKunde().getSzenario() as AVCommonSzenario;
            // A scenario of another type makes the `as` cast yield null. The recommended-products
            // list is then not passed at all, and only a pension path hands over its own
            // one-element list below.
            if (avSzenario != null)
            {
                setVersorgungswegeRente(avSzenario.getEmpfehlungRentenProdukte().getRentenProdukteAlle());
            }
            // Capital paths are not `VersorgungswegRente`, so they pass at most the scenario list,
            // and the substitute path of a fund switch passes none of its own.
            if (getWeg() is VersorgungswegRente)
            {
                ListJN<VersorgungswegRente> versorgungswege = new ListJN<VersorgungswegRente>(){(VersorgungswegRente)getWeg()};
                setVersorgungswegeRente(versorgungswege);
            }
            // The unit label is set here once for the whole section and matches the
            // `getMonatswerte()` branch each table filler takes for its rows.
            setTxCTextConditional("<varJahrMonat>", getMonatswerte(), "Monat", "Jahr");
            // The placeholder name is built from the path name, e.g. `<varProduktBAV>`. A
            // misspelled name fails silently, because `IfExists` skips absent placeholders.
            setTxCTextIfExists("<varProdukt" + varWeg + ">", getWeg().getProdukt());

            // Dispatch on the analysis. Inside most cases, Riester fills VI and, for married
            // clients, PA and the combined figures. The occupational types BAV, DZ, PF, PK and UK
            // fill each person by eligibility. The remaining types get a single filling.
            switch (getAuswahl())
            {
                case AuswahlDetailAnalysen.KAPITALWERTE:
                case AuswahlDetailAnalysen.KAPITALWERTE_RENTENBEGINN:

                    // Capital products and the life insurance offered as a private pension take
                    // the capital-value layout. All other types use the pension-product breakdown.
                    if ((!isRentenTypKaptialprodukt()) && (getWeg().getRententyp() != Rententyp.LEBENSVERSICHERUNG_DARBIETUNG_PRIVATE_RENTE))
                    {
                        if (getWeg().getRententyp() == Rententyp.RIESTER)
                        {
                            setAngespartesKapitalRiester(VIPA.VI);

                            // The partner and combined Riester figures are filled only for married
                            // clients. For singles only VI is filled.
                            if (getKunde().isVerheiratet())
                            {
                                setAngespartesKapitalRiester(VIPA.PA);
                                // Here `setAngespartesKapital` writes the path-level `_{Gesamt}`
                                // sums and, through the Riester cast, the combined capital value.
                                // Single Riester clients therefore get only the VI placeholders
                                // filled.
                                setAngespartesKapital(varWeg);
                            }
                        }
                        else if ((getWeg().getRententyp() == Rententyp.BAV) ||
                            (getWeg().getRententyp() == Rententyp.DZ) ||
                            (getWeg().getRententyp() == Rententyp.PF) ||
                            (getWeg().getRententyp() == Rententyp.PK) ||
                            (getWeg().getRententyp() == Rententyp.UK))
                        {
                            // For married clients each spouse is filled only if eligible for
                            // occupational pension support. The combined figures are filled only
                            // when both are eligible. Singles always get VI.
                            if (getKunde().isVerheiratet())
                            {
                                if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                                {
                                    // `varWeg` is the type's own name part, such as "PK". Each
                                    // occupational type therefore fills its own `_{VI}` and
                                    // `_{PA}` placeholders, although the same filler serves all
                                    // five types.
                                    setAngespartesKapitalBAV(VIPA.VI, varWeg);
                                }

                                if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                                {
                                    setAngespartesKapitalBAV(VIPA.PA, varWeg);
                                }

                                // The combined block needs both spouses eligible, matching the
                                // template condition set for `<varGesamtBAVJaStart>`.
                                if ((getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI)) &&
                                    (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA)))
                                {
                                    setAngespartesKapital(varWeg);
                                }
                            }
                            else
                            {
                                // Singles are filled without an eligibility check. If VI is not
                                // eligible, the figures are still written, while
                                // `ErsetzeTextvariablen` hides the VI eligibility block that would
                                // show them.
                                setAngespartesKapitalBAV(VIPA.VI, varWeg);
                            }
                        }
                        else
                        {
                            // Only Basisrente and PrivateRente reach this branch: Riester, the
                            // occupational types, capital products and the life insurance variant
                            // are routed earlier. They get only the path-level figures without a
                            // per-person split.
                            setAngespartesKapital(varWeg);
                        }
                    }
                    else
                    {
                        if (getWeg().getRententyp() == Rententyp.LEBENSVERSICHERUNG_DARBIETUNG_PRIVATE_RENTE)
                        {
                            // The life insurance variant is printed with the "LV" placeholder
                            // names, e.g. `<varKapitalwertRentenbeginnLV>`, instead of
                            // "PrivateRente".
                            varWeg = "LV";
                        }
                        // Capital fund types keep their own name part, such as "Aktienfonds". Only
                        // the life insurance variant is renamed before this call, so its figures
                        // land in the LV placeholders.
                        setAngespartesKapitalKapitalWerte(varWeg);
                    }
                    break;
                case AuswahlDetailAnalysen.BEITRAEGE:
                    // Prüfung, ob es sich um eine Riester Rente handelt
                    if (getWeg().getRententyp() == Rententyp.RIESTER)
                    {
                        // Each call writes placeholders with its own suffix, `_{VI}`, `_{PA}` or
                        // `_{Gesamt}`. Each call also stores capital values on the rows of its own
                        // person's list before printing them.
                        setBeitraegeAnsparphaseRiester(VIPA.VI);

                        if (getKunde().isVerheiratet())
                        {
                            setBeitraegeAnsparphaseRiester(VIPA.PA);
                            setBeitraegeAnsparphaseRiester(VIPA.GESAMT);
                        }

                        // Balkengrafik darstellen
                        generateGrafikAnsparphase(varWeg);
                    }
                    else if ((getWeg().getRententyp() == Rententyp.BAV) ||
                        (getWeg().getRententyp() == Rententyp.DZ) ||
                        (getWeg().getRententyp() == Rententyp.PF) ||
                        (getWeg().getRententyp() == Rententyp.PK) ||
                        (getWeg().getRententyp() == Rententyp.UK))
                    {
                        if (getKunde().isVerheiratet())
                        {
                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                            {
                                setBeitraegeAnsparphaseBAV(VIPA.VI, varWeg);

                                // Each person's chart follows that person's table. The image
                                // placeholder gets `_PA` or `_Gesamt`, or no suffix for VI, so the
                                // three charts do not overwrite each other.
                                generateGrafikAnsparphase(varWeg, VIPA.VI);
                            }

                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                            {
                                setBeitraegeAnsparphaseBAV(VIPA.PA, varWeg);

                                generateGrafikAnsparphase(varWeg, VIPA.PA);
                            }

                            // The combined table and chart appear only when both spouses are
                            // eligible. This matches the visibility rule for the combined block in
                            // the template.
                            if ((getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI)) &&
                                (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA)))
                            {
                                setBeitraegeAnsparphaseBAV(VIPA.GESAMT, varWeg);

                                generateGrafikAnsparphase(varWeg, VIPA.GESAMT);
                            }
                        }
                        else
                        {
                            setBeitraegeAnsparphaseBAV(VIPA.VI, varWeg);

                            generateGrafikAnsparphase(varWeg, VIPA.VI);
                        }
                    }
                    else
                    {
                        // Jahreswerte ermitteln
                        if (!isRentenTypKaptialprodukt())
                        {
                            // Reached by Basisrente, PrivateRente and the life insurance variant.
                            // They get the table with combined sums and VI rows, and a bar chart
                            // drawn from VI's accumulation phase through the default argument.
                            setBeitraegeAnsparphase(varWeg);

                            // Balkengrafik darstellen
                            generateGrafikAnsparphase(varWeg);
                        }
                        else
                        {
                            // Fund products get only the capital table. No contribution bar chart
                            // is drawn for them in this analysis.
                            setBeitraegeAnsparphaseKapital(varWeg);
                        }
                    }
                    break;
                case AuswahlDetailAnalysen.RENTEN:
                    if (getWeg().getRententyp() == Rententyp.RIESTER)
                    {
                        // Riester keeps per-person payout tables. Singles fill only VI, and
                        // married clients add PA and the combined table with their own suffixes.
                        setRentenLeistungsphase(varWeg, VIPA.VI);

                        if (getKunde().isVerheiratet())
                        {
                            setRentenLeistungsphase(varWeg, VIPA.PA);
                            setRentenLeistungsphase(varWeg, VIPA.GESAMT);
                        }
                    }
                    else if ((getWeg().getRententyp() == Rententyp.BAV) ||
                        (getWeg().getRententyp() == Rententyp.DZ) ||
                        (getWeg().getRententyp() == Rententyp.PF) ||
                        (getWeg().getRententyp() == Rententyp.PK) ||
                        (getWeg().getRententyp() == Rententyp.UK))
                    {
                        if (getKunde().isVerheiratet())
                        {
                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                            {
                                setRentenLeistungsphase(varWeg, VIPA.VI);
                            }

                            if (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                            {
                                setRentenLeistungsphase(varWeg, VIPA.PA);
                            }

                            if ((getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI)) &&
                                (getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA)))
                            {
                                setRentenLeistungsphase(varWeg, VIPA.GESAMT);
                            }
                        }
                        else
                        {
                            setRentenLeistungsphase(varWeg, VIPA.VI);
                        }
                    }
                    else
                    {
                        // All other types pass VI, but `setRentenLeistungsphase` reads their
                        // combined payout rows whatever `vipa` is. The `_{VI}` suffix here
                        // therefore labels combined data.
                        setRentenLeistungsphase(varWeg, VIPA.VI);
                    }
                    break;
                case AuswahlDetailAnalysen.NETTORENDITE:
                    // Net return and efficiency take no person argument. They decide the
                    // per-person split themselves from the pension type and, for the partner, from
                    // the marital status.
                    setNettorendite(varWeg);
                    break;
                case AuswahlDetailAnalysen.WIRKUNGSGRADE:
                    setWirkungsgrad(varWeg);
                    break;
            }
        }

        /// <summary>
        /// Fills the combined capital-at-pension-start breakdown for pension products. It writes
        /// sums of net contributions, tax saving, interest, other support, employer support and
        /// social-insurance saving, plus the capital value and a pie chart of the shares. Names
        /// embed Gesamt and `varWeg`, for example `&lt;varSummeZinsen_{Gesamt}_{BAV}&gt;`.
        /// </summary>
        private void setAngespartesKapital(string varWeg)
        {
            // This flag tells the pie chart that its fourth slice is a social-insurance saving.
            // Only the occupational case sets it to true.
            bool isSozialversicherungsersparnis = false;

            // Every cast here assumes `getWeg()` is a `VersorgungswegRente`. Capital paths never
            // reach this method, because the caller routes them to
            // `setAngespartesKapitalKapitalWerte`.
            setTxCTextIfExists("<varSummeNettobeitrag_{Gesamt}_{" + varWeg + "}>",
                FormatJN.EUROWert(((VersorgungswegRente)getWeg()).getNettoBeitraege()));

            setTxCTextIfExists("<varSummeSteuerersparnis_{Gesamt}_{" + varWeg + "}>",
                FormatJN.EUROWert(((VersorgungswegRente)getWeg()).getSteuerErsparnis()));

            setTxCTextIfExists("<varSummeZinsen_{Gesamt}_{" + varWeg + "}>",
                FormatJN.EUROWert(((VersorgungswegRente)getWeg()).getZinsen()));

            setTxCTextIfExists("<varSummeSonstigeFoerderung_{Gesamt}_{" + varWeg + "}>",
                FormatJN.EUROWert(((VersorgungswegRente)getWeg()).getSummeSonstigeFoerderung()));

            // This capital placeholder has no person suffix. The occupational and Riester cases
            // below also fill a `_{Gesamt}` variant of the same name from the combined capital
            // value.
            setTxCTextIfExists("<varKapitalwertRentenbeginn" + varWeg + ">",
                FormatJN.EUROWert(((VersorgungswegRente)getWeg()).getAngespartesKapital()));

            setTxCTextIfExists("<varSummeArbeitgeberzuschuesse_{Gesamt}_{" + varWeg + "}>",
                FormatJN.EUROWert(((VersorgungswegRente)getWeg()).getSummeArbeitgeberFoerderung()));

            setTxCTextIfExists("<varSummeSozialversicherungsersparnis_{Gesamt}_{" + varWeg + "}>",
                FormatJN.EUROWert(((VersorgungswegRente)getWeg()).getSummeSozialVersicherungsersparnis()));

            // The labels are in slice order. The first three are fixed, the switch adds a
            // type-specific fourth, and "AG-Förderung" is added fifth afterwards. That matches the
            // five values handed to `setData`.
            IListJN<string> labels = new ListJN<string>()
            {
                "Nettobeiträge",
                "Erträge",
                "Steuerersparnis"
            };

            // Default value for the fourth pie slice. It is kept for Basisrente, private and
            // Riester, and replaced for occupational types below.
            decimal sonstigeFoerderung = ((VersorgungswegRente)getWeg()).getSonstigeFoerderung();


            // Unterscheidung der Rententypen für die Label und Datenhinterlegung
            switch (getWeg().getRententyp())
            {
                // Basisrente and PrivateRente label the fourth slice "Förderung" and keep the
                // other-support share read above. This is the same as the default case.
                case Rententyp.BASISRENTE:
                case Rententyp.PRIVATE_RENTE:
                    labels.add("Förderung");
                    break;
                case Rententyp.BAV:
                case Rententyp.PK:
                case Rententyp.PF:
                case Rententyp.UK:
                case Rententyp.DZ:
                    labels.add("SozV-Ersparnis");
                    isSozialversicherungsersparnis = true;
                    // For occupational types the fourth pie slice is the social-insurance saving
                    // percentage, not the "other support" value read above.
                    sonstigeFoerderung = ((VersorgungswegRente)getWeg()).getSozialVersicherungsersparnisProzent();
                    // For occupational types the combined capital value comes from
                    // `getKapitalWert(VIPA.GESAMT)` on the pension path, beside the path-level
                    // figures already written.
                    setTxCTextIfExists("<varKapitalwertRentenbeginn" + varWeg + "_{Gesamt}>", FormatJN.EUROWert(((VersorgungswegRente) getWeg()).getKapitalWert(VIPA.GESAMT)));
                    break;
                case Rententyp.RIESTER:
                    labels.add("Zulagen");
                    // Riester needs the Riester path type for the total capital value. A different
                    // path type here raises an invalid cast.
                    setTxCTextIfExists("<varKapitalwertRentenbeginn" + varWeg + "_{Gesamt}>", FormatJN.EUROWert(((VersorgungsWegRiester)getWeg()).getKapitalWert(VIPA.GESAMT)));
                    break;
                default:
                    labels.add("Förderung");
                    break;
            }
            // Fuer alle gleich
            labels.add("AG-Förderung");

            // For example, "BAV" gives `<IMAGE_AngespartesKapitalBAV>`. The same position receives
            // either a JPEG, an empty byte array or empty text, depending on the checks below.
            string varPosition = "<IMAGE_AngespartesKapital" + varWeg + ">";
            // Riester always uses one fixed image name, independent of `varWeg`.
            if (getWeg().getRententyp() == Rententyp.RIESTER)
            {
                varPosition = "<IMAGE_AngespartesKapitalRiesterRente>";
            }

            // A negative interest total replaces the image placeholder with empty text instead of
            // a chart. Zero interest still draws.
            if (((VersorgungswegRente)getWeg()).getZinsen() >= 0) // bei negativen Zinsen soll Chart nicht angezeigt werden
            {
                // A new chart is built on each call and configured in a fixed order: size, data,
                // colour mode. Only then is its image read.
                PieChart3DAngespartesKapital cylinderColumnChart = new PieChart3DAngespartesKapital();
                cylinderColumnChart.Width = 580;
                cylinderColumnChart.Height = 225;

                // Prozentwerte uebergeben
                cylinderColumnChart.setData(
                    ((VersorgungswegRente)getWeg()).getNettoBeitraegeProzent(),
                    ((VersorgungswegRente)getWeg()).getZinsenProzent(),
                    ((VersorgungswegRente)getWeg()).getSteuerErsparnisProzent(),
                    sonstigeFoerderung,
                    labels,
                    ((VersorgungswegRente)getWeg()).getArbeitgeberFoerderungProzent(),
                    isSozialversicherungsersparnis,
                    true
                    );
                // `setReportChart` receives true when the print settings ask for colour graphics
                // and false otherwise. It is called after `setData` and before the image is read.
                cylinderColumnChart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);
                // An invisible chart is embedded as an empty byte array instead of an image.
                if (cylinderColumnChart.Visible)
                {
                    setTxCGrafikIfExists(varPosition, ImageUtil.ImageToByteArray(cylinderColumnChart.Image, ImageFormat.Jpeg));
                }
                else
                {
                    setTxCGrafikIfExists(varPosition, new byte[0]);
                }
            }
            else
            {
                // The image placeholder is replaced with empty text, so a negative interest total
                // leaves neither a chart nor the marker in the document.
                setTxCTextIfExists(varPosition, string.Empty);
            }
        }

        /// <summary>
        /// Capital-product values at pension start, taken either from the plain path or from the
        /// switch object. Values without a switch branch come from the VI output.
        /// </summary>
        private void setAngespartesKapitalKapitalWerte(string varWeg)
        {
            // This is the output of `weg`. With a fund switch it belongs to the substitute capital
            // path, and it supplies the values below that have no switch-specific branch.
            VersorgungswegeOutput versorgungsweg = getWeg().getVersorgungsweg();

            // This start year comes from the path itself, not from the customer's base data used
            // for `<varRentenbeginnjahr>`.
            setTxCTextIfExists("<varRentenbeginnjahr_{PeriodeI}>", getWeg().getRentenbeginnJahr().getYear().ToString());
            // Both this placeholder and the next receive the capital value before the final tax
            // deduction in the start year. The start-year value itself goes to
            // `<varKapitalwertRentenbeginnJahr...>` in the branch below.
            setTxCTextIfExists("<varKapitalwertRentenbeginn" + varWeg + ">", FormatJN.EUROWert(versorgungsweg.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr()));
            setTxCTextIfExists("<varKapitalwertVorEndSteuerabschlagRentenbeginnJahr" + varWeg + ">", FormatJN.EUROWert(versorgungsweg.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr()));
            // The placeholder named after 2008 receives the tax-free part of the yield before the
            // final deduction. The same getter also fills `<ErtragEndSteuerabschlagSteuerfreiLV>`
            // further down.
            setTxCTextIfExists("<varKapitalwertVorEndSteuerabschlagJahr2008" + varWeg + ">", FormatJN.EUROWert(versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragEndSteuerabschlagSteuerfrei()));
            // The savings total from 2009 comes from the combined output, while the capital values
            // around it come from VI.
            setTxCTextIfExists("<varSummeSparleistungAb2009" + varWeg + ">", FormatJN.EUROWert(versorgungsweg.getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistungAb2009()));
            setTxCTextIfExists("<varErtragEndSteuerabschlag" + varWeg + ">", FormatJN.EUROWert(versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragEndSteuerabschlag()));
            // The relevant tax rate is printed as a percentage. The placeholder has no `varWeg`
            // part, so it has one name for every capital path.
            setTxCTextIfExists("<varAbschlagsSteuersatzGesamt>", FormatJN.ProzentWert(versorgungsweg.getVersorgungVI().getKapitalwerte().getRelevanterSteuersatz()));
            setTxCTextIfExists("<varEndSteuerabschlag" + varWeg + ">", FormatJN.EUROWert(versorgungsweg.getVersorgungVI().getKapitalwerte().getEndSteuerabschlag()));

            // Without a switch, the start-year capital, the savings, the interest and the fund tax
            // details come from the path output. With a switch, the first three come from the
            // switch object and the tax details from its last capital path.
            if (getWegFondswechsel() == null)
            {
                setTxCTextIfExists("<varKapitalwertRentenbeginnJahr" + varWeg + ">", FormatJN.EUROWert(versorgungsweg.getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr()));
                setTxCTextIfExists("<varSummeSparleistung" + varWeg + ">", FormatJN.EUROWert(versorgungsweg.getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistung()));
                setTxCTextIfExists("<varSummeZinsen" + varWeg + ">", FormatJN.EUROWert(versorgungsweg.getVersorgungVI().getSummeZinsen()));

                Kapitalwerte kapitalwerte = versorgungsweg.getVersorgungVI().getKapitalwerte();
                setTxCTextIfExists("<varSummeSummeVorabpauschale" + varWeg + ">", FormatJN.EUROWert(kapitalwerte.getSummeVorabpauschale()));
                setTxCTextIfExists("<varSatzTeilfreistellung" + varWeg + ">", FormatJN.ProzentWert(kapitalwerte.getSatzTeilfreistellung()));
                setTxCTextIfExists("<varErtragEndSteuerabschlagNachTeilfreistellung" + varWeg + ">", FormatJN.EUROWert(kapitalwerte.getErtragEndSteuerabschlagNachTeilfreistellung()));
                setTxCTextIfExists("<varSummeHochrechnungSteuerVorabpauschale" + varWeg + ">", FormatJN.EUROWert(kapitalwerte.getSummeHochrechnungSteuerVorabpauschale()));
            }
            else
            {
                setTxCTextIfExists("<varKapitalwertRentenbeginnJahr" + varWeg + ">", FormatJN.EUROWert(getWegFondswechsel().getKapitalNachSteuer()));
                setTxCTextIfExists("<varSummeSparleistung" + varWeg + ">", FormatJN.EUROWert(getWegFondswechsel().getSummeSparleistungOhneEinmalbeitrag()));
                setTxCTextIfExists("<varSummeZinsen" + varWeg + ">", FormatJN.EUROWert(getWegFondswechsel().getErtraegeNachSteuernRentenbeginnJahr()));

                // For example, with two switches the path at index 2 is read, which is the path
                // after the last switch. With no switch count, index 0 is read.
                int anzahlFs = getWegFondswechsel().getAnzahlFondswechsel();
                // Tax detail values come from the capital path after the last switch, at index
                // `getAnzahlFondswechsel()`. The totals above come from the switch object itself.
                Kapitalwerte kapitalwerte = getWegFondswechsel().getVersorgungswegKapital(anzahlFs).getVersorgungsweg().getVersorgungVI().getKapitalwerte();
                setTxCTextIfExists("<varSummeSummeVorabpauschale" + varWeg + ">", FormatJN.EUROWert(kapitalwerte.getSummeVorabpauschale()));
                setTxCTextIfExists("<varSatzTeilfreistellung" + varWeg + ">", FormatJN.ProzentWert(kapitalwerte.getSatzTeilfreistellung()));
                setTxCTextIfExists("<varErtragEndSteuerabschlagNachTeilfreistellung" + varWeg + ">", FormatJN.EUROWert(kapitalwerte.getErtragEndSteuerabschlagNachTeilfreistellung()));
                setTxCTextIfExists("<varSummeHochrechnungSteuerVorabpauschale" + varWeg + ">", FormatJN.EUROWert(kapitalwerte.getSummeHochrechnungSteuerVorabpauschale()));
            }

            // This placeholder has no "var" prefix and a fixed "LV" suffix, so it is written with
            // the same name for every capital path, and only templates containing it are affected.
            setTxCTextIfExists("<ErtragEndSteuerabschlagSteuerfreiLV>", FormatJN.EUROWert(versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragEndSteuerabschlagSteuerfrei()));

            // The same thesaurizing flag selects the source of the sum below, so the wording and
            // the figure stay consistent.
            setTxCTextConditional("<varThesErtraege>", getWeg().isThesErtragJaNein(), "abzgl. thesaurierte Erträge (nach Steuern)", "abzgl. wieder angelegte Erträge (nach Steuern)");
            // The same placeholder takes the sum without the 2008 stock when income is
            // thesaurized, and the full thesaurized sum otherwise.
            if (getWeg().isThesErtragJaNein())
            {
                setTxCTextIfExists("<varSummeErtragThesauriertOhneBestand2008Ab2009" + varWeg + ">", FormatJN.EUROWert(versorgungsweg.getVersorgungVI().getKapitalwerte().getSummeErtragThesauriertOhneBestand2008()));
            }
            else
            {
                setTxCTextIfExists("<varSummeErtragThesauriertOhneBestand2008Ab2009" + varWeg + ">", FormatJN.EUROWert(versorgungsweg.getVersorgungVI().getKapitalwerte().getSummeErtragThesauriert()));
            }

            // For example, "Aktienfonds" gives `<IMAGE_KapitalauszahlungNachSteuernAktienfonds>`.
            string varPosition = "<IMAGE_KapitalauszahlungNachSteuern" + varWeg + ">";

            if (getWegFondswechsel() == null)
            {
                // This check is strictly greater than zero, so zero interest also leaves the
                // placeholder empty. The pension-product charts still draw at zero.
                if (versorgungsweg.getVersorgungVI().getSummeZinsen() > 0) // bei negativen Zinsen soll Chart nicht angezeigt werden
                {
                    PieChart3DAngespartesKapitalKapitalprodukte pieChartAngespartesKapital = new PieChart3DAngespartesKapitalKapitalprodukte();
                    pieChartAngespartesKapital.Width = 400;
                    pieChartAngespartesKapital.Height = 180;
                    // This pie receives two absolute amounts, VI's interest sum and the combined
                    // savings. The pension pies, in contrast, receive percentage shares.
                    pieChartAngespartesKapital.SetData(versorgungsweg.getVersorgungVI().getSummeZinsen(), versorgungsweg.getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistung());
                    pieChartAngespartesKapital.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);
                    setTxCGrafikIfExists(varPosition, ImageUtil.ImageToByteArray(pieChartAngespartesKapital.Image, ImageFormat.Jpeg));
                }
                else
                {
                    setTxCTextIfExists(varPosition, string.Empty);
                }
            }
            else
            {
                // With a fund switch the pie is always drawn, without an interest check.
                PieChart3DAngespartesKapitalKapitalprodukte pieChartAngespartesKapital = new PieChart3DAngespartesKapitalKapitalprodukte();
                pieChartAngespartesKapital.Width = 400;
                pieChartAngespartesKapital.Height = 180;
                // The switch pie takes income after taxes in the start year and savings without
                // the single premium. These are the same sources as the switch totals printed
                // above.
                pieChartAngespartesKapital.SetData(getWegFondswechsel().getErtraegeNachSteuernRentenbeginnJahr(), getWegFondswechsel().getSummeSparleistungOhneEinmalbeitrag());
                pieChartAngespartesKapital.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);
                setTxCGrafikIfExists(varPosition, ImageUtil.ImageToByteArray(pieChartAngespartesKapital.Image, ImageFormat.Jpeg));
            }
        }

        /// <summary>
        /// Fills one person's Riester capital breakdown and pie chart. Every read casts `weg` to
        /// `VersorgungsWegRiester` and passes `vipa` to a per-person getter.
        /// </summary>
        private void setAngespartesKapitalRiester(VIPA vipa)
        {
            // Any value other than VI maps to "PA". Callers pass only VI or PA here.
            string vi_pa = "";
            if (vipa == VIPA.VI)
            {
                vi_pa = "VI";
            }
            else
            {
                vi_pa = "PA";
            }

            // Placeholder names fix "Riester" as the path part instead of taking `varWeg`, for
            // example `<varSummeNettobeitrag_{PA}_{Riester}>`.
            setTxCTextIfExists("<varSummeNettobeitrag_{" + vi_pa + "}_{Riester}>",
                FormatJN.EUROWert(((VersorgungsWegRiester)getWeg()).getNettoBeitraege(vipa)));

            setTxCTextIfExists("<varSummeSteuerersparnis_{" + vi_pa + "}_{Riester}>",
                FormatJN.EUROWert(((VersorgungsWegRiester)getWeg()).getSteuerErsparnisSumme(vipa)));

            setTxCTextIfExists("<varSummeZinsen_{" + vi_pa + "}_{Riester}>",
                FormatJN.EUROWert(((VersorgungsWegRiester)getWeg()).getZinsen(vipa)));

            setTxCTextIfExists("<varSummeSonstigeFoerderung_{" + vi_pa + "}_{Riester}>",
                FormatJN.EUROWert(((VersorgungsWegRiester)getWeg()).getSummeSonstigeFoerderung(vipa)));

            setTxCTextIfExists("<varKapitalwertRentenbeginnRiester_{" + vi_pa + "}>",
                FormatJN.EUROWert(((VersorgungsWegRiester)getWeg()).getKapitalWert(vipa)));

            // There are four labels for the four share slices. The employer share passed to the
            // chart below is 0, so no fifth label is supplied here.
            IListJN<string> labels = new ListJN<string>() { 
                "Nettobeiträge",
                "Erträge",
                "Steuerersparnis",
                "Zulagen"
            };

            // For example, VI gives `<IMAGE_AngespartesKapitalRiesterRente_{VI}>`, while
            // `setAngespartesKapital` writes the name without a suffix for the combined chart.
            string varPosition = "<IMAGE_AngespartesKapitalRiesterRente_{" + vi_pa + "}>";
            // Unlike the other pension pies, the sign test here uses the interest percentage. The
            // same value is then charted as the interest slice.
            decimal zinsen = ((VersorgungsWegRiester)getWeg()).getZinsenProzent(vipa);

            if (zinsen >= 0)
            {
                // bei negativen Zinsen soll Chart nicht angezeigt werden 
                PieChart3DAngespartesKapital cylinderColumnChart = new PieChart3DAngespartesKapital();

                cylinderColumnChart.Width = 580;
                cylinderColumnChart.Height = 225;

                // Riester has no employer share, so 0 is passed for it, and the slice is not
                // marked as social-insurance saving.
                cylinderColumnChart.setData(((VersorgungsWegRiester)getWeg()).getNettoBeitraegeProzent(vipa),
                    zinsen,
                    ((VersorgungsWegRiester)getWeg()).getSteuerErsparnisProzent(vipa),
                    ((VersorgungsWegRiester)getWeg()).getSonstigeFoerderung(vipa),
                    labels, 0, false, true);

                cylinderColumnChart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);
                if (cylinderColumnChart.Visible)
                {
                    setTxCGrafikIfExists(varPosition, ImageUtil.ImageToByteArray(cylinderColumnChart.Image, ImageFormat.Jpeg));
                }
                else
                {
                    setTxCGrafikIfExists(varPosition, new byte[0]);
                }
            }
            else
            {
                setTxCTextIfExists(varPosition, string.Empty);
            }
        }

        /// <summary>
        /// Per-person occupational capital breakdown. Every getter takes `vipa`, so VI and PA read
        /// separate figures. Placeholders carry both `varWeg` and `_{VI}` or `_{PA}`.
        /// </summary>
        private void setAngespartesKapitalBAV(VIPA vipa, string varWeg)
        {
            // Any value other than VI maps to "PA". Callers pass only VI or PA.
            string vi_pa = "";
            if (vipa == VIPA.VI)
            {
                vi_pa = "VI";
            }
            else
            {
                vi_pa = "PA";
            }

            // For example, "PK" with PA gives `<varKapitalwertRentenbeginnPK_{PA}>`.
            setTxCTextIfExists("<varKapitalwertRentenbeginn" + varWeg + "_{" + vi_pa + "}>",
                FormatJN.EUROWert(((VersorgungswegRente)getWeg()).getKapitalWert(vipa)));

            setTxCTextIfExists("<varSummeNettobeitrag_{" + vi_pa + "}_{" + varWeg + "}>",
                FormatJN.EUROWert(((VersorgungswegRente)getWeg()).getNettoBeitraege(vipa)));

            setTxCTextIfExists("<varSummeArbeitgeberzuschuesse_{" + vi_pa + "}_{" + varWeg + "}>",
                FormatJN.EUROWert(((VersorgungswegRente)getWeg()).getSummeArbeitgeberFoerderung(vipa)));

            setTxCTextIfExists("<varSummeSozialversicherungsersparnis_{" + vi_pa + "}_{" + varWeg + "}>",
                FormatJN.EUROWert(((VersorgungswegRente)getWeg()).getSummeSozialVersicherungsersparnis(vipa)));

            setTxCTextIfExists("<varSummeSteuerersparnis_{" + vi_pa + "}_{" + varWeg + "}>",
                FormatJN.EUROWert(((VersorgungswegRente)getWeg()).getSteuerErsparnisSumme(vipa)));

            setTxCTextIfExists("<varSummeZinsen_{" + vi_pa + "}_{" + varWeg + "}>",
                FormatJN.EUROWert(((VersorgungswegRente)getWeg()).getZinsen(vipa)));

            // All five labels are fixed here, because for occupational types the fourth slice
            // holds the social-insurance saving and the fifth the employer support.
            IListJN<string> labels = new ListJN<string>() {
                "Nettobeiträge",
                "Erträge",
                "Steuerersparnis",
                "SozV-Ersparnis",
                "AG-Förderung"
            };

            // The per-person social-insurance saving share goes into the fourth slice, together
            // with the flag set to true in the `setData` call.
            decimal sonstigeFoerderung = ((VersorgungswegRente)getWeg()).getSozialVersicherungsersparnisProzent(vipa);
            string varPosition = "<IMAGE_AngespartesKapital" + varWeg + "_{" + vi_pa + "}>";

            // Zero interest still draws the chart. Only a negative per-person interest sum
            // replaces the image placeholder with empty text.
            if (((VersorgungswegRente)getWeg()).getZinsen(vipa) >= 0) // bei negativen Zinsen soll Chart nicht angezeigt werden
            {
                PieChart3DAngespartesKapital cylinderColumnChart = new PieChart3DAngespartesKapital();
                cylinderColumnChart.Width = 580;
                cylinderColumnChart.Height = 225;

                cylinderColumnChart.setData(
                    ((VersorgungswegRente)getWeg()).getNettoBeitraegeProzent(vipa),
                    ((VersorgungswegRente)getWeg()).getZinsenProzent(vipa),
                    ((VersorgungswegRente)getWeg()).getSteuerErsparnisProzent(vipa),
                    sonstigeFoerderung,
                    labels,
                    ((VersorgungswegRente)getWeg()).getArbeitgeberFoerderungProzent(vipa)
                    ,true, true
                    );

                cylinderColumnChart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);
                if (cylinderColumnChart.Visible)
                {
                    setTxCGrafikIfExists(varPosition, ImageUtil.ImageToByteArray(cylinderColumnChart.Image, ImageFormat.Jpeg));
                }
                else
                {
                    setTxCGrafikIfExists(varPosition, new byte[0]);
                }
            }
            else
            {
                setTxCTextIfExists(varPosition, string.Empty);
            }
        }

        /// <summary>
        /// Yearly accumulation table for non-occupational pension products. Sums come from the
        /// combined output, rows from VI.
        /// </summary>
        private void setBeitraegeAnsparphase(string varWeg)
        {
            // The path output is read once. Sums, VI rows and VI capital values are then taken
            // from its parts below.
            VersorgungswegeOutput versorgungsweg = getWeg().getVersorgungsweg();

            AnsparphaseSummen ansparphaseSummen = versorgungsweg.getVersorgungGesamt().getAnsparphasesummen();

            IListJN<Ansparphase> ansparphasen = versorgungsweg.getVersorgungVI().getAnsparphase();

            OutputEndKapitalwertEinerZahlungsreihe kapitalwerteAlleJahre = versorgungsweg.getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre();

            // `i` counts rows, and `komma` holds the separator: empty for the first row,
            // `Environment.NewLine` after it. Each column string thus ends without a trailing
            // break.
            int i = 0;
            string komma = string.Empty;
            StringBuilder varJahr = new StringBuilder();
            StringBuilder varMaxSparleistung = new StringBuilder();
            StringBuilder varSparleistung = new StringBuilder();
            StringBuilder varSteuerersparnis = new StringBuilder();
            StringBuilder varNettobeitrag = new StringBuilder();
            StringBuilder varSozialversicherungsersparnis = new StringBuilder();
            StringBuilder varZuschuss = new StringBuilder();
            StringBuilder varAngespartesKapitalText = new StringBuilder();

            // The overall support rate of the combined sums is printed as a percentage in a
            // placeholder named after the path.
            setTxCTextIfExists("<varFoerderung" + varWeg + ">", FormatJN.ProzentWert(ansparphaseSummen.getGesamtFoerderquote()));

            // A life insurance offered as a private pension shows capital values before the final
            // tax deduction. The last year's entry is then overwritten with the capital in the
            // pension-start year. This writes into the list returned by the output object and
            // needs at least one year, because `size() - 1` is used as the index.
            if (getWeg().getRententyp() == Rententyp.LEBENSVERSICHERUNG_DARBIETUNG_PRIVATE_RENTE)
            {
                kapitalwerteAlleJahre = versorgungsweg.getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre();
                kapitalwerteAlleJahre.getAlleJahre().get(kapitalwerteAlleJahre.getAlleJahre().size() - 1).setKapitalwert(versorgungsweg.getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr());
            }

            foreach (Ansparphase ansparphase in ansparphasen)
            {
                // Rows are joined by new lines, with none before the first, so each column fills
                // one table cell with one line per year.
                if (i > 0)
                    komma = System.Environment.NewLine;

                // For example, three accumulation years give three lines in the year cell. Every
                // value column appends exactly one entry per row, so the lines of all cells stay
                // aligned.
                varJahr.Append(komma + ansparphase.getEinzahlungsjahr());

                // In monthly mode the same six fields are read from the row's monthly value object
                // instead of the row itself.
                if (getMonatswerte())
                {
                    varMaxSparleistung.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSparleistungMaximalFoerderbar()));
                    varSparleistung.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSparleistung()));
                    varSteuerersparnis.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSteuerersparnis()));
                    varNettobeitrag.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getNettobeitrag()));
                    varSozialversicherungsersparnis.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSozialversicherungsersparnis()));
                    varZuschuss.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getArbeitgeberFoerderung()));
                }
                else
                {
                    varMaxSparleistung.Append(komma + FormatJN.EUROWert(ansparphase.getSparleistungMaximalFoerderbar()));
                    varSparleistung.Append(komma + FormatJN.EUROWert(ansparphase.getSparleistung()));
                    varSteuerersparnis.Append(komma + FormatJN.EUROWert(ansparphase.getSteuerersparnis()));
                    varNettobeitrag.Append(komma + FormatJN.EUROWert(ansparphase.getNettobeitrag()));
                    varSozialversicherungsersparnis.Append(komma + FormatJN.EUROWert(ansparphase.getSozialversicherungsersparnis()));
                    varZuschuss.Append(komma + FormatJN.EUROWert(ansparphase.getArbeitgeberFoerderung()));
                }

                // Without yearly capital values, the capital column stays empty while the other
                // columns are filled.
                if (kapitalwerteAlleJahre != null)
                {
                    // The row's capital value is looked up in the all-years list by its payment
                    // year through `ListHelper`, so the order of the two lists does not have to
                    // match.
                    varAngespartesKapitalText.Append(komma + FormatJN.EUROWert(ListHelper.getJahresWertEndKapitalwertEinerZahlungsreihe(kapitalwerteAlleJahre.getAlleJahre(), ansparphase.getEinzahlungsjahr())));
                }

                i++;
            }

            // The year column placeholder has a fixed `_{VI}` suffix and no path part.
            // `setBeitraegeAnsparphaseKapital` writes the same placeholder for fund products.
            setTxCTextIfExists("<varTabJahrAnsparphase_{VI}>", varJahr.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Maximalbeitrag>", varMaxSparleistung.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "BruttoBeitrag>", varSparleistung.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Steuerersparnis>", varSteuerersparnis.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "NettoBeitrag>", varNettobeitrag.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Sozialversicherungsersparnis>", varSozialversicherungsersparnis.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Zuschuss>", varZuschuss.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "AngespartesKapital_{VI}>", varAngespartesKapitalText.ToString());

            // The sum placeholders here spell the gross contribution "BruttoBeitrag", while
            // `setBeitraegeAnsparphaseBAV` uses "Bruttobeitrag". Each filler has to match its own
            // template block.
            setTxCTextIfExists("<varSumme" + varWeg + "BruttoBeitrag>", FormatJN.EUROWert(ansparphaseSummen.getSummeSparleistung()));

            setTxCTextIfExists("<varSumme" + varWeg + "Steuerersparnis>", FormatJN.EUROWert(ansparphaseSummen.getSummeSteuerersparnis()));

            setTxCTextIfExists("<varSumme" + varWeg + "Nettobeitrag>", FormatJN.EUROWert(ansparphaseSummen.getSummeNettobeitrag()));

            setTxCTextIfExists("<varSumme" + varWeg + "Sozialversicherungsersparnis>", FormatJN.EUROWert(ansparphaseSummen.getSummeSozialversicherungsersparnis()));

            setTxCTextIfExists("<varSumme" + varWeg + "Zuschuss>", FormatJN.EUROWert(ansparphaseSummen.getSummeArbeitgeberfoerderung()));
        }

        /// <summary>
        /// Yearly table for capital products, one line per accumulation year, from the plain path
        /// or from all years of a switch.
        /// </summary>
        private void setBeitraegeAnsparphaseKapital(string varWeg)
        {
            // Fund-product contribution table. Each column builder collects one line per year, and
            // all of them are written to fixed `JahrI` placeholders after the branch.
            int i = 0;
            string komma = string.Empty;
            StringBuilder varJahr = new StringBuilder();
            StringBuilder varSparleistung = new StringBuilder();
            StringBuilder varErtragWertsteigerung = new StringBuilder();
            StringBuilder varEndSteuerabschlag = new StringBuilder();
            StringBuilder varErtragSofortSteuerabschlag = new StringBuilder();
            StringBuilder varSofortSteuerabschlag = new StringBuilder();
            StringBuilder varErtragThesauriert = new StringBuilder();
            StringBuilder varKapital = new StringBuilder();
            StringBuilder varAusgabeaufschlag = new StringBuilder();
            StringBuilder varSteuerVorabpauschale = new StringBuilder();
            StringBuilder varHochrechnungSteuerVorabpauschale = new StringBuilder();

            // Without a switch, the rows come from the path's VI and combined outputs. With a
            // switch, they come from the switch's all-years list.
            if (getWegFondswechsel() == null)
            {
                VersorgungswegeOutput versorgungsweg = getWeg().getVersorgungsweg();

                // The loop runs by index because three lists are read at the same position: VI's
                // accumulation phase, which sets the count, VI's fund yields and the combined
                // accumulation phase. The other two lists must be at least as long as the first.
                for (int anzahlAnsparjahre = 0; anzahlAnsparjahre < versorgungsweg.getVersorgungVI().getAnsparphase().size(); anzahlAnsparjahre++)
                {
                    if (i > 0)
                        komma = System.Environment.NewLine;

                    decimal endSteuerabschlag;
                    // The final tax deduction is printed only in the last accumulation year. Every
                    // earlier year shows 0, so the column adds up to the single deduction.
                    if (anzahlAnsparjahre == versorgungsweg.getVersorgungVI().getAnsparphase().size() - 1)
                    {
                        // For example, with five accumulation years the first four rows show 0 and
                        // the fifth shows the whole final deduction.
                        endSteuerabschlag = versorgungsweg.getVersorgungVI().getKapitalwerte().getEndSteuerabschlag();
                    }
                    else
                    {
                        endSteuerabschlag = 0;
                    }

                    // The fund yield entry at the same index supplies the row's year and most
                    // columns. The year does not come from the accumulation row itself.
                    ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types.ErtragInvestmentfonds ertragInvestmentfonds = versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(anzahlAnsparjahre);    //  damit die Werte am Ende des Jahres und nicht bei Sterbealter abgedruckt werden
                    varJahr.Append(komma + ertragInvestmentfonds.getJahr());
                    // The savings column comes from the combined accumulation row, while all other
                    // value columns come from VI's fund yields.
                    varSparleistung.Append(komma + FormatJN.EUROWert(versorgungsweg.getVersorgungGesamt().getAnsparphase().get(anzahlAnsparjahre).getSparleistung()));
                    varErtragWertsteigerung.Append(komma + FormatJN.EUROWert(ertragInvestmentfonds.getErtragWertsteigerung()));
                    varEndSteuerabschlag.Append(komma + FormatJN.EUROWert(endSteuerabschlag));
                    varErtragSofortSteuerabschlag.Append(komma + FormatJN.EUROWert(ertragInvestmentfonds.getErtragSofortSteuerabschlag()));
                    varSofortSteuerabschlag.Append(komma + FormatJN.EUROWert(ertragInvestmentfonds.getSofortSteuerabschlag()));
                    varErtragThesauriert.Append(komma + FormatJN.EUROWert(ertragInvestmentfonds.getErtragThesauriert()));
                    varKapital.Append(komma + FormatJN.EUROWert(ertragInvestmentfonds.getKapital()));
                    varAusgabeaufschlag.Append(komma + FormatJN.EUROWert(ertragInvestmentfonds.getAusgabeaufschlag()));
                    varSteuerVorabpauschale.Append(komma + FormatJN.EUROWert(ertragInvestmentfonds.getSteuerVorabpauschale()));
                    varHochrechnungSteuerVorabpauschale.Append(komma + FormatJN.EUROWert(ertragInvestmentfonds.getHochrechnungSteuerVorabpauschale()));
                    i++;
                }

                setTxCTextIfExists("<varSummeSparleistung" + varWeg + ">",
                    FormatJN.EUROWert(versorgungsweg.getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistung()));
                // Without a switch this sum is read from the combined output, whereas
                // `setAngespartesKapitalKapitalWerte` fills the same placeholder from VI.
                setTxCTextIfExists("<varSummeHochrechnungSteuerVorabpauschale" + varWeg + ">",
                    FormatJN.EUROWert(versorgungsweg.getVersorgungGesamt().getKapitalwerte().getSummeHochrechnungSteuerVorabpauschale()));
                setTxCTextIfExists("<varSummeErtragThesauriert" + varWeg + ">",
                    FormatJN.EUROWert(versorgungsweg.getVersorgungVI().getKapitalwerte().getSummeErtragThesauriertAlleJahre()));
                // The word form follows the path's thesaurizing flag and fills the text around the
                // table.
                setTxCTextConditional("<varThesWiederAngelegter>", getWeg().isThesErtragJaNein(), "thesaurierter", "wieder angelegter");
            }
            else
            {
                // Each entry of the switch's list becomes one row. The capital column takes each
                // entry's start-year capital value, and the final deduction comes per entry.
                foreach (KapitalWerteAlleJahre alleJahre in getWegFondswechsel().getKapitalWerteAlleJahreListe(false))
                {
                    if (i > 0)
                        komma = System.Environment.NewLine;

                    varJahr.Append(komma + alleJahre.getJahr());
                    varSparleistung.Append(komma + FormatJN.EUROWert(alleJahre.getBeitrag()));
                    varErtragWertsteigerung.Append(komma + FormatJN.EUROWert(alleJahre.getErtragWertsteigerung()));
                    // Switch rows carry their own final tax deduction per year instead of the
                    // last-year-only rule of the plain branch.
                    varEndSteuerabschlag.Append(komma + FormatJN.EUROWert(alleJahre.getEndsteuerabschlag()));
                    varErtragSofortSteuerabschlag.Append(komma + FormatJN.EUROWert(alleJahre.getErtragSofortSteuerabschlag()));
                    varSofortSteuerabschlag.Append(komma + FormatJN.EUROWert(alleJahre.getSofortSteuerabschlag()));
                    varErtragThesauriert.Append(komma + FormatJN.EUROWert(alleJahre.getErtragThesauriert()));
                    varKapital.Append(komma + FormatJN.EUROWert(alleJahre.getKapitalwertrentenbeginnjahr()));
                    varAusgabeaufschlag.Append(komma + FormatJN.EUROWert(alleJahre.getAusgabeaufschlag()));
                    varSteuerVorabpauschale.Append(komma + FormatJN.EUROWert(alleJahre.getSteuerVorabpauschale()));
                    varHochrechnungSteuerVorabpauschale.Append(komma + FormatJN.EUROWert(alleJahre.getHochrechnungSteuerVorabpauschale()));
                    i++;
                }

                setTxCTextIfExists("<varSummeSparleistung" + varWeg + ">",
                    FormatJN.EUROWert(getWegFondswechsel().getSummeSparleistungOhneEinmalbeitrag()));
                setTxCTextIfExists("<varSummeHochrechnungSteuerVorabpauschale" + varWeg + ">",
                    FormatJN.EUROWert(getWegFondswechsel().getSummeHochrechnungSteuerVorabpauschale()));
                // The wording for thesaurized or reinvested income follows the first fund of the
                // switch.
                setTxCTextConditional("<varThesWiederAngelegter>", getWegFondswechsel().getVersorgungswegeKapital().get(0).isThesErtragJaNein(), "thesaurierter", "wieder angelegter");
                setTxCTextIfExists("<varSummeErtragThesauriert" + varWeg + ">",
                    FormatJN.EUROWert(getWegFondswechsel().getSummeErtragThesauriertAlleJahre()));
            }
            // Both branches write the same table placeholders, so plain and switched fund paths
            // share one template block.
            setTxCTextIfExists("<varTabJahrAnsparphase_{VI}>", varJahr.ToString());
            setTxCTextIfExists("<varTabSparleistungJahrI" + varWeg + ">", varSparleistung.ToString());
            setTxCTextIfExists("<varTabErtragWertsteigerungJahrI" + varWeg + ">", varErtragWertsteigerung.ToString());
            setTxCTextIfExists("<varTabEndSteuerabschlagJahrI" + varWeg + ">", varEndSteuerabschlag.ToString());
            setTxCTextIfExists("<varTabErtragsSofortSteuerabschlagJahrI" + varWeg + ">", varErtragSofortSteuerabschlag.ToString());
            setTxCTextIfExists("<varTabSofortSteuerabschlagJahrI" + varWeg + ">", varSofortSteuerabschlag.ToString());
            setTxCTextIfExists("<varTabErtragThesauriertJahrI" + varWeg + ">", varErtragThesauriert.ToString());
            setTxCTextIfExists("<varTabKapitalwertJahrI" + varWeg + ">", varKapital.ToString());
            setTxCTextIfExists("<varTabAusgabeaufschlagJahrI" + varWeg + ">", varAusgabeaufschlag.ToString());
            setTxCTextIfExists("<varTabSteuerVorabpauschaleJahrI" + varWeg + ">", varSteuerVorabpauschale.ToString());
            setTxCTextIfExists("<varTabHochrechnungSteuerVorabpauschaleJahrI" + varWeg + ">", varHochrechnungSteuerVorabpauschale.ToString());
        }
        /// <summary>
        /// Riester contribution table for VI, PA or GESAMT, with the support rate, the yearly rows,
        /// a capital column and the sums, all with one person suffix.
        /// </summary>
        private void setBeitraegeAnsparphaseRiester(VIPA vipa)
        {
            // The cast to `VersorgungswegRente` is used only to reach `getVersorgungsweg()`. The
            // per-person parts are chosen from that output below.
            VersorgungswegeOutput versorgungsweg = ((VersorgungswegRente)getWeg()).getVersorgungsweg();

            AnsparphaseSummen ansparphaseSummen = versorgungsweg.getVersorgungVI().getAnsparphasesummen();

            IListJN<Ansparphase> ansparphasen = versorgungsweg.getVersorgungVI().getAnsparphase();

            OutputEndKapitalwertEinerZahlungsreihe kapitalwerteAlleJahre = versorgungsweg.getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre();

            int i = 0;
            string komma = string.Empty;
            StringBuilder varJahr = new StringBuilder();
            StringBuilder varMaxSparleistung = new StringBuilder();
            StringBuilder varSparleistung = new StringBuilder();
            StringBuilder varSteuerersparnis = new StringBuilder();
            StringBuilder varNettobeitrag = new StringBuilder();
            StringBuilder varSteuerertrag = new StringBuilder();
            StringBuilder varSonstigeFoerderung = new StringBuilder();
            StringBuilder varAngespartesKapitalText = new StringBuilder();

            // Defaults to VI. The two checks below switch the suffix and all three data sources to
            // GESAMT or PA, so the summary, the yearly rows and the capital values always come
            // from the same person.
            string vi_pa = vipa == VIPA.VI ? "_{VI}" : "_{PA}";

            if (vipa == VIPA.GESAMT)
            {
                vi_pa = "_{Gesamt}";
                ansparphaseSummen = versorgungsweg.getVersorgungGesamt().getAnsparphasesummen();
                ansparphasen = versorgungsweg.getVersorgungGesamt().getAnsparphase();
                kapitalwerteAlleJahre = versorgungsweg.getVersorgungGesamt().getKapitalwerte().getKapitalwertAlleJahre();
            }
            if (vipa == VIPA.PA)
            {
                ansparphaseSummen = versorgungsweg.getVersorgungPA().getAnsparphasesummen();
                ansparphasen = versorgungsweg.getVersorgungPA().getAnsparphase();
                kapitalwerteAlleJahre = versorgungsweg.getVersorgungPA().getKapitalwerte().getKapitalwertAlleJahre();

            }

            foreach (Ansparphase ansparphase in ansparphasen)
            {
                // The year's capital value is stored on each accumulation entry before the rows
                // are built, because the row loop reads it back through `getKapitalWert()`. This
                // changes the shared output objects.
                ansparphase.setKapitalWert(ListHelper.getJahresWertEndKapitalwertEinerZahlungsreihe(kapitalwerteAlleJahre.getAlleJahre(), ansparphase.getEinzahlungsjahr()));
            }

            // The support rate comes from the chosen person's sums, for example
            // `<varFoerderungRiester_{PA}>`.
            setTxCTextIfExists("<varFoerderungRiester" + vi_pa + ">", FormatJN.ProzentWert(ansparphaseSummen.getGesamtFoerderquote()));

            foreach (Ansparphase ansparphase in ansparphasen)
            {
                if (i > 0)
                    komma = System.Environment.NewLine;
                varJahr.Append(komma + ansparphase.getEinzahlungsjahr());
                if (getMonatswerte())
                {
                    varMaxSparleistung.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSparleistungMaximalFoerderbar()));
                    varSparleistung.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSparleistung()));
                    varSonstigeFoerderung.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSonstigeFoerderung()));
                    // The "Eigenbeitrag" column takes the net contribution before tax saving. The
                    // "Nettobeitrag" column on the next line but one takes it after tax saving.
                    // Both are filled under differently named builders.
                    varNettobeitrag.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getNettobeitragVorSteuerersparnis()));
                    varSteuerersparnis.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSteuerersparnis()));
                    varSteuerertrag.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getNettobeitrag()));
                }
                else
                {
                    varMaxSparleistung.Append(komma + FormatJN.EUROWert(ansparphase.getSparleistungMaximalFoerderbar()));
                    varSparleistung.Append(komma + FormatJN.EUROWert(ansparphase.getSparleistung()));
                    varSonstigeFoerderung.Append(komma + FormatJN.EUROWert(ansparphase.getSonstigeFoerderung()));
                    // Same split as the monthly branch: own contribution before tax saving here,
                    // net contribution after tax saving two lines below.
                    varNettobeitrag.Append(komma + FormatJN.EUROWert(ansparphase.getNettobeitragVorSteuerersparnis()));
                    varSteuerersparnis.Append(komma + FormatJN.EUROWert(ansparphase.getSteuerersparnis()));
                    varSteuerertrag.Append(komma + FormatJN.EUROWert(ansparphase.getNettobeitrag()));
                }

                // This reads back the capital value that the first loop stored on the same row.
                varAngespartesKapitalText.Append(komma + FormatJN.EUROWert(ansparphase.getKapitalWert()));

                i++;
            }

            // The year column carries the person suffix, so VI, PA and the combined table each get
            // their own year column.
            setTxCTextIfExists("<varTabJahrAnsparphase" + vi_pa + ">", varJahr.ToString());
            setTxCTextIfExists("<varTabRiesterMaximalbeitrag" + vi_pa + ">", varMaxSparleistung.ToString());
            setTxCTextIfExists("<varTabRiesterBruttoBeitrag" + vi_pa + ">", varSparleistung.ToString());
            setTxCTextIfExists("<varTabRiesterZulagen" + vi_pa + ">", varSonstigeFoerderung.ToString());
            setTxCTextIfExists("<varTabRiesterEigenBeitrag" + vi_pa + ">", varNettobeitrag.ToString());
            setTxCTextIfExists("<varTabRiesterSteuerersparnis" + vi_pa + ">", varSteuerersparnis.ToString());
            setTxCTextIfExists("<varTabRiesterNettobeitrag" + vi_pa + ">", varSteuerertrag.ToString());
            setTxCTextIfExists("<varTabRiesterAngespartesKapital" + vi_pa + ">", varAngespartesKapitalText.ToString());

            setTxCTextIfExists("<varSummeRiesterBruttobeitrag" + vi_pa + ">", FormatJN.EUROWert(ansparphaseSummen.getSummeSparleistung()));

            setTxCTextIfExists("<varSummeRiesterZulagen" + vi_pa + ">", FormatJN.EUROWert(ansparphaseSummen.getSummeSonstigeFoerderung()));

            // The net contribution sum before tax saving pairs with the Eigenbeitrag column. The
            // Nettobeitrag sum two placeholders further on pairs with the after-saving column.
            setTxCTextIfExists("<varSummeRiesterEigenbeitrag" + vi_pa + ">", FormatJN.EUROWert(ansparphaseSummen.getSummeNettobeitragVorSteuerersparnis()));

            setTxCTextIfExists("<varSummeRiesterSteuerersparnis" + vi_pa + ">", FormatJN.EUROWert(ansparphaseSummen.getSummeSteuerersparnis()));

            setTxCTextIfExists("<varSummeRiesterNettobeitrag" + vi_pa + ">", FormatJN.EUROWert(ansparphaseSummen.getSummeNettobeitrag()));
        }

        /// <summary>
        /// Occupational accumulation table for VI, PA or GESAMT, all read from
        /// `getVersorgung(vipa)`, so rows, sums and capital values stay consistent.
        /// </summary>
        private void setBeitraegeAnsparphaseBAV(VIPA vipa, string varWeg)
        {
            VersorgungswegeOutput versorgungsweg = ((VersorgungswegRente)getWeg()).getVersorgungsweg();

            // `getVersorgung(vipa)` selects the VI, PA or combined output, so sums, rows and
            // capital values in this method all come from that one part.
            AnsparphaseSummen ansparphaseSummen = versorgungsweg.getVersorgung(vipa).getAnsparphasesummen();
            IListJN<Ansparphase> ansparphasen = versorgungsweg.getVersorgung(vipa).getAnsparphase();
            OutputEndKapitalwertEinerZahlungsreihe kapitalwerteAlleJahre = versorgungsweg.getVersorgung(vipa).getKapitalwerte().getKapitalwertAlleJahre();

            int i = 0;
            string komma = string.Empty;
            StringBuilder varJahr = new StringBuilder();
            StringBuilder varMaxSparleistung = new StringBuilder();
            StringBuilder varSparleistung = new StringBuilder();
            StringBuilder varSteuerersparnis = new StringBuilder();
            StringBuilder varNettobeitrag = new StringBuilder();
            StringBuilder varSozialversicherungsersparnis = new StringBuilder();
            StringBuilder varZuschuss = new StringBuilder();
            StringBuilder varAngespartesKapitalText = new StringBuilder();

            // Any value other than VI and PA is treated as combined, so GESAMT maps to
            // `_{Gesamt}`.
            string vi_pa = "";
            if (vipa == VIPA.VI)
            {
                vi_pa = "_{VI}";
            }
            else if (vipa == VIPA.PA)
            {
                vi_pa = "_{PA}";
            }
            else
            {
                vi_pa = "_{Gesamt}";
            }

            foreach (Ansparphase ansparphase in ansparphasen)
            {
                // The capital value is stored on the entries first, so the second loop can print
                // it. This changes the output objects shared with other readers.
                ansparphase.setKapitalWert(ListHelper.getJahresWertEndKapitalwertEinerZahlungsreihe(kapitalwerteAlleJahre.getAlleJahre(), ansparphase.getEinzahlungsjahr()));
            }

            // For example, BAV with GESAMT gives `<varFoerderungBAV_{Gesamt}>`.
            setTxCTextIfExists("<varFoerderung" + varWeg + vi_pa + ">", FormatJN.ProzentWert(ansparphaseSummen.getGesamtFoerderquote()));

            foreach (Ansparphase ansparphase in ansparphasen)
            {
                if (i > 0)
                    komma = System.Environment.NewLine;

                varJahr.Append(komma + ansparphase.getEinzahlungsjahr());

                if (getMonatswerte())
                {
                    varMaxSparleistung.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSparleistungMaximalFoerderbar()));
                    varSparleistung.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSparleistung()));
                    varZuschuss.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getArbeitgeberFoerderung()));
                    varSozialversicherungsersparnis.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSozialversicherungsersparnis()));
                    varSteuerersparnis.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getSteuerersparnis()));
                    varNettobeitrag.Append(komma + FormatJN.EUROWert(ansparphase.getAnsparphaseMonatsWerte().getNettobeitrag()));
                }
                else
                {
                    varMaxSparleistung.Append(komma + FormatJN.EUROWert(ansparphase.getSparleistungMaximalFoerderbar()));
                    varSparleistung.Append(komma + FormatJN.EUROWert(ansparphase.getSparleistung()));
                    varZuschuss.Append(komma + FormatJN.EUROWert(ansparphase.getArbeitgeberFoerderung()));
                    varSozialversicherungsersparnis.Append(komma + FormatJN.EUROWert(ansparphase.getSozialversicherungsersparnis()));
                    varSteuerersparnis.Append(komma + FormatJN.EUROWert(ansparphase.getSteuerersparnis()));
                    varNettobeitrag.Append(komma + FormatJN.EUROWert(ansparphase.getNettobeitrag()));
                }

                varAngespartesKapitalText.Append(komma + FormatJN.EUROWert(ansparphase.getKapitalWert()));

                i++;
            }

            // Table placeholders put the suffix after the column name, for example
            // `<varTabBAVNettobeitrag_{PA}>`. The year column uses the same suffix.
            setTxCTextIfExists("<varTabJahrAnsparphase" + vi_pa + ">", varJahr.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Maximalbeitrag" + vi_pa + ">", varMaxSparleistung.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "BruttoBeitrag" + vi_pa + ">", varSparleistung.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Zuschuss" + vi_pa + ">", varZuschuss.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Sozialversicherungsersparnis" + vi_pa + ">", varSozialversicherungsersparnis.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Steuerersparnis" + vi_pa + ">", varSteuerersparnis.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "Nettobeitrag" + vi_pa + ">", varNettobeitrag.ToString());
            setTxCTextIfExists("<varTab" + varWeg + "AngespartesKapital" + vi_pa + ">", varAngespartesKapitalText.ToString());

            setTxCTextIfExists("<varSumme" + varWeg + "Bruttobeitrag" + vi_pa + ">", FormatJN.EUROWert(ansparphaseSummen.getSummeSparleistung()));
            setTxCTextIfExists("<varSumme" + varWeg + "Zuschuss" + vi_pa + ">", FormatJN.EUROWert(ansparphaseSummen.getSummeArbeitgeberfoerderung()));
            setTxCTextIfExists("<varSumme" + varWeg + "Sozialversicherungsersparnis" + vi_pa + ">", FormatJN.EUROWert(ansparphaseSummen.getSummeSozialversicherungsersparnis()));
            setTxCTextIfExists("<varSumme" + varWeg + "Steuerersparnis" + vi_pa + ">", FormatJN.EUROWert(ansparphaseSummen.getSummeSteuerersparnis()));
            setTxCTextIfExists("<varSumme" + varWeg + "Nettobeitrag" + vi_pa + ">", FormatJN.EUROWert(ansparphaseSummen.getSummeNettobeitrag()));
        }

        /// <summary>
        /// Draws the bar chart of contributions per accumulation year for the given person. The
        /// default is VI.
        /// </summary>
        private void generateGrafikAnsparphase(string varWeg, VIPA vipa = VIPA.VI)
        {
            // The path is cast to `VersorgungswegRente`. The callers shown use this method only
            // for Riester, the occupational types and the non-capital pension types.
            VersorgungswegeOutput versorgungsweg = ((VersorgungswegRente)getWeg()).getVersorgungsweg();

            IListJN<Ansparphase> ansparphasen = versorgungsweg.getVersorgung(vipa).getAnsparphase();

            // `isZulage` becomes true only for Riester and `isSozialversicherungsersparnis` only
            // for occupational types. Both go unchanged to the chart factory.
            bool isZulage = false;
            bool isSozialversicherungsersparnis = false;

            IListJN<string> labels = new ListJN<string>()
            {
                "Nettobeiträge",
                "Steuerersparnis"
            };

            switch (getWeg().getRententyp())
            {
                case Rententyp.BASISRENTE:
                case Rententyp.PRIVATE_RENTE:
                case Rententyp.KAPITAL_AKTIENFONDS:
                case Rententyp.KAPITAL_RENTENFONDS:
                case Rententyp.KAPITAL_IMMOFONDS:
                case Rententyp.LEBENSVERSICHERUNG_DARBIETUNG_PRIVATE_RENTE:
                    // These types get an empty third label. Capital fund types are listed here
                    // although `setVersorgungsweg` does not chart their contributions.
                    labels.add(string.Empty);
                    break;
                case Rententyp.BAV:
                case Rententyp.PK:
                case Rententyp.PF:
                case Rententyp.UK:
                case Rententyp.DZ:
                    labels.add("Sozialversicherungsersparnis");
                    isSozialversicherungsersparnis = true;
                    isZulage = false;
                    break;
                case Rententyp.RIESTER:
                    // Riester always charts the combined accumulation phase, whatever `vipa` is
                    // passed.
                    ansparphasen = versorgungsweg.getVersorgungGesamt().getAnsparphase();
                    labels.add("Zulagen");
                    isZulage = true;
                    break;
            }

            // These two labels are appended for every type, after the type-specific third label.
            // The chart therefore always receives five labels, and for occupational types
            // "Sozialversicherungsersparnis" appears twice.
            labels.add("Sozialversicherungsersparnis");
            labels.add("Arbeitgeberförderung");

            // VI keeps the empty suffix, so its image name has no person part.
            string vi_pa = "";

            if (vipa == VIPA.PA)
            {
                vi_pa = "_PA";
            }
            else if (vipa == VIPA.GESAMT)
            {
                vi_pa = "_Gesamt";
            }

            // The image placeholder uses the upper-cased path name and `_PA` or `_Gesamt`, with no
            // suffix for VI, e.g. `<IMAGE_BRUTTONETTOBEITRAGBAV_PA>`.
            setTxCGrafikIfExists(
                "<IMAGE_BRUTTONETTOBEITRAG" + varWeg.ToUpper() + vi_pa + ">",
                TeeChartUtil.exportChart(ChartFactory.createBarChartAnsparphase(ansparphasen, getMonatswerte(), isZulage, labels, isSozialversicherungsersparnis), 600, 300));
        }

        /// <summary>
        /// Payout table for the given person. Both pension-style and fund-style placeholders are
        /// filled from one set of rows.
        /// </summary>
        private void setRentenLeistungsphase(string varWeg, VIPA vipa)
        {
            
            // `varAusschuettung` is filled only in the switch branch, while `varBruttorente` and
            // `varDeltaVersorgungsbezuege` are filled only in the plain one.
            int i = 0;
            string komma = string.Empty;
            StringBuilder varJahr = new StringBuilder();
            StringBuilder varBruttorente = new StringBuilder();
            StringBuilder varSteuerbelastung = new StringBuilder();
            StringBuilder varKVBeitrag = new StringBuilder();
            StringBuilder varNettorente = new StringBuilder();
            StringBuilder varDeltaVersorgungsbezuege = new StringBuilder();
            StringBuilder varAusgabeaufschlag = new StringBuilder();
            StringBuilder varKapitalStart = new StringBuilder();
            StringBuilder varNettoAusschuettung = new StringBuilder();
            StringBuilder varEntnahme = new StringBuilder();
            StringBuilder varAusschuettung = new StringBuilder();

            string vi_pa = "";
            if (vipa == VIPA.VI)
            {
                vi_pa = "_{VI}";
            }
            else
            {
                vi_pa = "_{PA}";
            }
            // GESAMT first falls into the PA branch above and is overridden here, so the three
            // cases end as `_{VI}`, `_{PA}` and `_{Gesamt}`.
            if (vipa == VIPA.GESAMT)
            {
                vi_pa = "_{Gesamt}";
            }

            // With a switch, this output is replaced below by the output of the last capital path.
            VersorgungswegeOutput versorgungsweg = getWeg().getVersorgungsweg();
            IListJN<Leistungsphase> leistungsphasen;

            if (getWegFondswechsel() == null)
            {
                // Only Riester and the occupational types keep separate per-person payout tables.
                // Every other type uses the combined table regardless of `vipa`.
                if (getWeg().getRententyp() == Rententyp.RIESTER ||
                        getWeg().getRententyp() == Rententyp.BAV ||
                        getWeg().getRententyp() == Rententyp.DZ ||
                        getWeg().getRententyp() == Rententyp.PF ||
                        getWeg().getRententyp() == Rententyp.PK ||
                        getWeg().getRententyp() == Rententyp.UK)
                {
                    if (vipa == VIPA.VI)
                    {
                        leistungsphasen = versorgungsweg.getVersorgungVI().getLeistungsphase();
                    }
                    else if (vipa == VIPA.PA)
                    {
                        leistungsphasen = versorgungsweg.getVersorgungPA().getLeistungsphase();
                    }
                    else
                    {
                        leistungsphasen = versorgungsweg.getVersorgungGesamt().getLeistungsphase();
                    }
                }
                else
                {
                    leistungsphasen = versorgungsweg.getVersorgungGesamt().getLeistungsphase();
                }

                // Rows are joined by new lines as in the contribution tables, with no separator
                // before the first.
                foreach (Leistungsphase leistungsphase in leistungsphasen)
                {
                    if (i > 0)
                        komma = System.Environment.NewLine;

                    varJahr.Append(komma + leistungsphase.getAuszahlungsjahr());

                    if (getMonatswerte())
                    {
                        varBruttorente.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getBruttorente()));
                        varSteuerbelastung.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getSteuerbelastung()));
                        // The KV column takes the row's whole social-insurance burden.
                        varKVBeitrag.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getSozialversicherungsbelastung()));
                        varNettorente.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getNettorente()));
                        varDeltaVersorgungsbezuege.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getDeltaVersorgungsbezuege()));
                        varAusgabeaufschlag.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getAusgabeaufschlag()));
                        varKapitalStart.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getKapital()));
                        varNettoAusschuettung.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getNettoausschuettung()));
                        varEntnahme.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getEntnahme()));
                    }
                    else
                    {
                        varBruttorente.Append(komma + FormatJN.EUROWert(leistungsphase.getBruttorente()));
                        varSteuerbelastung.Append(komma + FormatJN.EUROWert(leistungsphase.getSteuerbelastung()));
                        varKVBeitrag.Append(komma + FormatJN.EUROWert(leistungsphase.getSozialversicherungsbelastung()));
                        varNettorente.Append(komma + FormatJN.EUROWert(leistungsphase.getNettorente()));
                        varDeltaVersorgungsbezuege.Append(komma + FormatJN.EUROWert(leistungsphase.getDeltaVersorgungsbezuege()));
                        varAusgabeaufschlag.Append(komma + FormatJN.EUROWert(leistungsphase.getAusgabeaufschlag()));

                        // Kapital
                        varKapitalStart.Append(komma + FormatJN.EUROWert(leistungsphase.getKapital()));
                        varNettoAusschuettung.Append(komma + FormatJN.EUROWert(leistungsphase.getNettoausschuettung()));
                        varEntnahme.Append(komma + FormatJN.EUROWert(leistungsphase.getEntnahme()));
                    }
                    i++;
                }

                // The pension-style placeholders carry the person suffix. The fund-style ones
                // written next have only the path part.
                setTxCTextIfExists("<varTabJahrLeistungsphase" + vi_pa + ">", varJahr.ToString());
                setTxCTextIfExists("<varTab" + varWeg + "BruttoRente" + vi_pa + ">", varBruttorente.ToString());
                setTxCTextIfExists("<varTab" + varWeg + "Steuerbelastung" + vi_pa + ">", varSteuerbelastung.ToString());
                setTxCTextIfExists("<varTab" + varWeg + "KVBeitrag" + vi_pa + ">", varKVBeitrag.ToString());
                setTxCTextIfExists("<varTab" + varWeg + "Nettorente" + vi_pa + ">", varNettorente.ToString());
                setTxCTextIfExists("<varTab" + varWeg + "Versorgungsfreibetrag" + vi_pa + ">", varDeltaVersorgungsbezuege.ToString());

                // The same column strings also go to the fund-style placeholders. Whichever set
                // the template contains is filled, and the others are skipped by `IfExists`.
                setTxCTextIfExists("<varTabAusschuettungJahrI" + varWeg + ">", varBruttorente.ToString());
                setTxCTextIfExists("<varTabBruttoAusschuettungJahrI" + varWeg + ">", varBruttorente.ToString());
                setTxCTextIfExists("<varTabSteuernEntnahme" + varWeg + ">", varSteuerbelastung.ToString());
                setTxCTextIfExists("<varTabSteuernBruttoausschuettung" + varWeg + ">", varSteuerbelastung.ToString());
                setTxCTextIfExists("<varTabKVBeitrag" + varWeg + ">", varKVBeitrag.ToString());
                setTxCTextIfExists("<varTabEntnahme" + varWeg + ">", varNettorente.ToString());             // Leistungsphase/Entnahme
                setTxCTextIfExists("<varTabAusgabeaufschlagEntnahme" + varWeg + ">", varAusgabeaufschlag.ToString());
                setTxCTextIfExists("<varTabKapitalwertLeistungsphaseJahrI" + varWeg + ">", varKapitalStart.ToString());
                setTxCTextIfExists("<varTabNettoausschuettung" + varWeg + ">", varNettoAusschuettung.ToString());
                setTxCTextIfExists("<varTabEntnahmeOhneNettoausschuettung" + varWeg + ">", varEntnahme.ToString());
            }
            else
            {
                // For a fund switch, the payout rows come from the capital path after the last
                // switch, taken at index `getAnzahlFondswechsel()`.
                int anzahlFs = getWegFondswechsel().getAnzahlFondswechsel();
                versorgungsweg = getWegFondswechsel().getVersorgungswegKapital(anzahlFs).getVersorgungsweg();
                // The combined payout rows of that path are used, so a switch has no per-person
                // payout split.
                leistungsphasen = versorgungsweg.getVersorgungGesamt().getLeistungsphase();

                foreach (Leistungsphase leistungsphase in leistungsphasen)
                {
                    if (i > 0)
                        komma = System.Environment.NewLine;

                    varJahr.Append(komma + leistungsphase.getAuszahlungsjahr());

                    if (getMonatswerte())
                    {
                        varAusgabeaufschlag.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getAusgabeaufschlag()));
                        varKapitalStart.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getKapital()));
                        varAusschuettung.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getAusschuettung()));
                        varSteuerbelastung.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getSteuerbelastung()));
                        varKVBeitrag.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getSozialversicherungsbelastung()));
                        varNettoAusschuettung.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getNettoausschuettung()));
                        varEntnahme.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getEntnahme()));
                        varNettorente.Append(komma + FormatJN.EUROWert(leistungsphase.getLeistungsphaseMonatsWerte().getNettorente()));
                    }
                    else
                    {
                        varAusgabeaufschlag.Append(komma + FormatJN.EUROWert(leistungsphase.getAusgabeaufschlag()));
                        varKapitalStart.Append(komma + FormatJN.EUROWert(leistungsphase.getKapital()));
                        varAusschuettung.Append(komma + FormatJN.EUROWert(leistungsphase.getAusschuettung()));
                        varSteuerbelastung.Append(komma + FormatJN.EUROWert(leistungsphase.getSteuerbelastung()));
                        varKVBeitrag.Append(komma + FormatJN.EUROWert(leistungsphase.getSozialversicherungsbelastung()));
                        varNettoAusschuettung.Append(komma + FormatJN.EUROWert(leistungsphase.getNettoausschuettung()));
                        varEntnahme.Append(komma + FormatJN.EUROWert(leistungsphase.getEntnahme()));
                        varNettorente.Append(komma + FormatJN.EUROWert(leistungsphase.getNettorente()));
                    }

                    i++;
                }

                // The switch branch writes only fund-style placeholders plus the year column. The
                // gross distribution goes to BruttoAusschuettung, not a gross pension.
                setTxCTextIfExists("<varTabJahrLeistungsphase" + vi_pa + ">", varJahr.ToString());
                setTxCTextIfExists("<varTabAusgabeaufschlagEntnahme" + varWeg + ">", varAusgabeaufschlag.ToString());
                setTxCTextIfExists("<varTabKapitalwertLeistungsphaseJahrI" + varWeg + ">", varKapitalStart.ToString());
                setTxCTextIfExists("<varTabBruttoAusschuettungJahrI" + varWeg + ">", varAusschuettung.ToString());
                setTxCTextIfExists("<varTabSteuernBruttoausschuettung" + varWeg + ">", varSteuerbelastung.ToString());
                setTxCTextIfExists("<varTabKVBeitrag" + varWeg + ">", varKVBeitrag.ToString());
                setTxCTextIfExists("<varTabNettoausschuettung" + varWeg + ">", varNettoAusschuettung.ToString());
                setTxCTextIfExists("<varTabEntnahmeOhneNettoausschuettung" + varWeg + ">", varEntnahme.ToString());
                // The net pension goes to the Entnahme placeholder, as in the plain branch.
                setTxCTextIfExists("<varTabEntnahme" + varWeg + ">", varNettorente.ToString());
            }
        }

        /// <summary>
        /// Prints the net return as a percentage and a cash-flow bar chart of the accumulation and
        /// payout phases, exported at the same size as the contribution chart.
        /// </summary>
        private void setNettorendite(string varWeg)
        {
            // For example, "Aktienfonds" gives `<IMAGE_NETTORENDITEAKTIENFONDS>`, since the name
            // part is upper-cased.
            string varPosition = "<IMAGE_NETTORENDITE" + varWeg.ToUpper() + ">";
            // Riester adds a "GESAMT" suffix, e.g. `<IMAGE_NETTORENDITERIESTERGESAMT>`.
            if (getWeg().getRententyp() == Rententyp.RIESTER)
            {
                varPosition = "<IMAGE_NETTORENDITE" + varWeg.ToUpper() + "GESAMT>";
            }

            if (getWegFondswechsel() == null)
            {
                // The combined net return is written for every type. The split types below also
                // write VI and PA values.
                setTxCTextIfExists("<varNettorendite" + varWeg + ">", FormatJN.ProzentWert(getWeg().getVersorgungsweg().getVersorgungGesamt().getRendite()));

                if (getWeg().getRententyp() == Rententyp.RIESTER ||
                    getWeg().getRententyp() == Rententyp.BAV ||
                    getWeg().getRententyp() == Rententyp.DZ ||
                    getWeg().getRententyp() == Rententyp.PF ||
                    getWeg().getRententyp() == Rententyp.PK ||
                    getWeg().getRententyp() == Rententyp.UK)
                {
                    setTxCTextIfExists("<varNettorendite" + varWeg + "_{VI}>", FormatJN.ProzentWert(getWeg().getVersorgungsweg().getVersorgungVI().getRendite()));

                    if (getKunde().isVerheiratet())
                    {
                        setTxCTextIfExists("<varNettorendite" + varWeg + "_{PA}>", FormatJN.ProzentWert(getWeg().getVersorgungsweg().getVersorgungPA().getRendite()));
                    }
                    else
                    {
                        // For single clients the partner's net return is printed as 0 instead of
                        // left empty.
                        setTxCTextIfExists("<varNettorendite" + varWeg + "_{PA}>", FormatJN.ProzentWert(0));
                    }
                }

                // The chart is built from the combined accumulation and payout rows in yearly or
                // monthly mode, and `TeeChartUtil` exports it into the image position.
                setTxCGrafikIfExists(varPosition, TeeChartUtil.exportChart(ChartFactory.createBarChartCashFlow(getWeg().getVersorgungsweg().getVersorgungGesamt().getAnsparphase(), getWeg().getVersorgungsweg().getVersorgungGesamt().getLeistungsphase(), getMonatswerte()), 600, 300));
            }
            else
            {
                // A fund switch prints only the total net return, taken from the switch object.
                // Its cash-flow chart leaves out the single premium.
                setTxCTextIfExists("<varNettorendite" + varWeg + ">", FormatJN.ProzentWert(getWegFondswechsel().getNettorendite()));
                setTxCGrafikIfExists(varPosition, TeeChartUtil.exportChart(ChartFactory.createBarChartCashFlow(getWegFondswechsel().getAnsparphaseOhneEinmalbeitrag(), getWegFondswechsel().getLeistungsphase(), getMonatswerte()), 600, 300));
            }
        }

        /// <summary>
        /// Efficiency, the present value of net pension relative to the present value of net
        /// contributions, for the total and, for split types, for VI and PA.
        /// </summary>
        private void setWirkungsgrad(string varWeg)
        {
            // One variable is reused for the total, VI and PA in turn. Each value is written and
            // charted before the next is computed.
            decimal wirkungsgrad;
            // For example, "BAV" gives `<IMAGE_Wirkungsgrad_BAV>`. Riester uses the fixed
            // "Riesterrente" name instead.
            string varPosition = "<IMAGE_Wirkungsgrad_" + varWeg.ToUpper() + ">";
            if (getWeg().getRententyp() == Rententyp.RIESTER)
            {
                varPosition = "<IMAGE_Wirkungsgrad_Riesterrente>";
            }
            decimal barwertNettobeitrag;
            // One chart instance serves the total, VI and PA images. Each image is taken straight
            // after `setData`, so the order of `setData` and `Image` within each block must be
            // kept.
            CylinderColumnChart3DAngespartesKapitalWirkungsgrad cylinderColumnChart = new CylinderColumnChart3DAngespartesKapitalWirkungsgrad();
            cylinderColumnChart.Width = 600;
            cylinderColumnChart.Width = 400;

            if (getWegFondswechsel() == null)
            {
                // Wenn eine Nettorente vorhanden und der Nettobeitrag 0 ist, dann Maximalwert als Wirkungsgrad anzeigen.
                if ((getWeg().getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettorente() != 0) && (getWeg().getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettobeitrag() == 0))
                {
                    // When a net pension exists but the present value of net contributions is
                    // zero, the ratio has no divisor. The fixed value 9.9999 is then shown as the
                    // maximum efficiency instead of the computed one.
                    wirkungsgrad = 9.9999m;
                }
                else
                {
                    // The computed value is used whenever the cap does not apply. For example,
                    // with both present values 0 the first test fails, so the getter's value is
                    // printed.
                    wirkungsgrad = getWeg().getVersorgungsweg().getVersorgungGesamt().getWirkungsgrad();
                }

                barwertNettobeitrag = getWeg().getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettobeitrag();

                setTxCTextIfExists("<varSummeBarwertNettorenteJahrI_{Gesamt}_{" + varWeg + "}>",
                    FormatJN.EUROWert(getWeg().getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettorente()));

                setTxCTextIfExists("<varSummeBarwertNettobeitragJahrI_{Gesamt}_{" + varWeg + "}>",
                    FormatJN.EUROWert(getWeg().getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettobeitrag()));

                setTxCTextIfExists("<varWirkungsgrad_{Gesamt}_{" + varWeg + "}>",
                    FormatJN.ProzentWert(wirkungsgrad));

                // The chart receives the efficiency and the present value of net contributions.
                cylinderColumnChart.setData(wirkungsgrad, barwertNettobeitrag);
                cylinderColumnChart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);
                setTxCGrafikIfExists(varPosition, ImageUtil.ImageToByteArray(cylinderColumnChart.Image, ImageFormat.Jpeg));

                if (getWeg().getRententyp() == Rententyp.RIESTER ||
                        getWeg().getRententyp() == Rententyp.BAV ||
                        getWeg().getRententyp() == Rententyp.DZ ||
                        getWeg().getRententyp() == Rententyp.PF ||
                        getWeg().getRententyp() == Rententyp.PK ||
                        getWeg().getRententyp() == Rententyp.UK)
                {
                    // The same zero-contribution rule is applied per person, so each spouse's
                    // efficiency is capped independently of the total.
                    if ((getWeg().getVersorgungsweg().getVersorgungVI().getSummeBarwertNettorente() != 0) && (getWeg().getVersorgungsweg().getVersorgungVI().getSummeBarwertNettobeitrag() == 0))
                    {
                        wirkungsgrad = 9.9999m;
                    }
                    else
                    {
                        wirkungsgrad = getWeg().getVersorgungsweg().getVersorgungVI().getWirkungsgrad();
                    }

                    barwertNettobeitrag = getWeg().getVersorgungsweg().getVersorgungVI().getSummeBarwertNettobeitrag();

                    setTxCTextIfExists("<varSummeBarwertNettorenteJahrI_{VI}_{" + varWeg + "}>",
                        FormatJN.EUROWert(getWeg().getVersorgungsweg().getVersorgungVI().getSummeBarwertNettorente()));

                    setTxCTextIfExists("<varSummeBarwertNettobeitragJahrI_{VI}_{" + varWeg + "}>",
                        FormatJN.EUROWert(getWeg().getVersorgungsweg().getVersorgungVI().getSummeBarwertNettobeitrag()));

                    setTxCTextIfExists("<varWirkungsgrad_{VI}_{" + varWeg + "}>",
                        FormatJN.ProzentWert(wirkungsgrad));

                    // The image name is switched to the VI variant before the shared chart is
                    // given new data and its image read.
                    varPosition = "<IMAGE_Wirkungsgrad_" + varWeg.ToUpper() + "_{VI}>";
                    if (getWeg().getRententyp() == Rententyp.RIESTER)
                    {
                        varPosition = "<IMAGE_Wirkungsgrad_Riesterrente_{VI}>";
                    }

                    cylinderColumnChart.setData(wirkungsgrad, barwertNettobeitrag);
                    cylinderColumnChart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);
                    setTxCGrafikIfExists(varPosition, ImageUtil.ImageToByteArray(cylinderColumnChart.Image, ImageFormat.Jpeg));

                    // PA values are written only for married clients. Singles leave the PA
                    // efficiency placeholders untouched, whereas `setNettorendite` prints 0 for
                    // them.
                    if (getKunde().isVerheiratet())
                    {
                        if ((getWeg().getVersorgungsweg().getVersorgungPA().getSummeBarwertNettorente() != 0) && (getWeg().getVersorgungsweg().getVersorgungPA().getSummeBarwertNettobeitrag() == 0))
                        {
                            wirkungsgrad = 9.9999m;
                        }
                        else
                        {
                            wirkungsgrad = getWeg().getVersorgungsweg().getVersorgungPA().getWirkungsgrad();
                        }

                        barwertNettobeitrag = getWeg().getVersorgungsweg().getVersorgungPA().getSummeBarwertNettobeitrag();

                        setTxCTextIfExists("<varSummeBarwertNettorenteJahrI_{PA}_{" + varWeg + "}>",
                            FormatJN.EUROWert(getWeg().getVersorgungsweg().getVersorgungPA().getSummeBarwertNettorente()));

                        setTxCTextIfExists("<varSummeBarwertNettobeitragJahrI_{PA}_{" + varWeg + "}>",
                            FormatJN.EUROWert(getWeg().getVersorgungsweg().getVersorgungPA().getSummeBarwertNettobeitrag()));

                        setTxCTextIfExists("<varWirkungsgrad_{PA}_{" + varWeg + "}>",
                            FormatJN.ProzentWert(wirkungsgrad));

                        varPosition = "<IMAGE_Wirkungsgrad_" + varWeg.ToUpper() + "_{PA}>";
                        if (getWeg().getRententyp() == Rententyp.RIESTER)
                        {
                            varPosition = "<IMAGE_Wirkungsgrad_Riesterrente_{PA}>";
                        }

                        cylinderColumnChart.setData(wirkungsgrad, barwertNettobeitrag);
                        cylinderColumnChart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);
                        setTxCGrafikIfExists(varPosition, ImageUtil.ImageToByteArray(cylinderColumnChart.Image, ImageFormat.Jpeg));
                    }
                }
            }
            else
            {
                // Wenn eine Nettorente vorhanden und der Nettobeitrag 0 ist, dann Maximalwert als Wirkungsgrad anzeigen.
                if ((getWegFondswechsel().getSummeBarwertNettorente() != 0) && (getWegFondswechsel().getSummeBarwertNettobeitrag() == 0))
                {
                    // For a fund switch the cap uses the switch's own present-value sums, not
                    // those of the substitute capital path.
                    wirkungsgrad = 9.9999m;
                }
                else
                {
                    wirkungsgrad = getWegFondswechsel().getWirkungsgrad();
                }

                // The switch case writes only the combined placeholders and the combined image,
                // with the name chosen at the start.
                barwertNettobeitrag = getWegFondswechsel().getSummeBarwertNettobeitrag();

                setTxCTextIfExists("<varSummeBarwertNettorenteJahrI_{Gesamt}_{" + varWeg + "}>",
                    FormatJN.EUROWert(getWegFondswechsel().getSummeBarwertNettorente()));

                setTxCTextIfExists("<varSummeBarwertNettobeitragJahrI_{Gesamt}_{" + varWeg + "}>",
                    FormatJN.EUROWert(getWegFondswechsel().getSummeBarwertNettobeitrag()));

                setTxCTextIfExists("<varWirkungsgrad_{Gesamt}_{" + varWeg + "}>",
                    FormatJN.ProzentWert(wirkungsgrad));

                cylinderColumnChart.setData(wirkungsgrad, barwertNettobeitrag);
                cylinderColumnChart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.FARBE);
                setTxCGrafikIfExists(varPosition, ImageUtil.ImageToByteArray(cylinderColumnChart.Image, ImageFormat.Jpeg));

            }

        }

        /// <summary>
        /// The life insurance offered as a private pension is not counted here. Callers check it
        /// separately where it follows the capital layout.
        /// </summary>
        private bool isRentenTypKaptialprodukt()
        {
            // Returns true for exactly the four capital fund types. `setVersorgungsweg` uses it to
            // send capital values and contributions to the capital fillers.
            return getWeg().getRententyp() == Rententyp.KAPITAL_AKTIENFONDS ||
                getWeg().getRententyp() == Rententyp.KAPITAL_RENTENFONDS ||
                getWeg().getRententyp() == Rententyp.KAPITAL_IMMOFONDS ||
                getWeg().getRententyp() == Rententyp.KAPITAL_LVFONDS;
        }

        #endregion Methoden
    }
}
