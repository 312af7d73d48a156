/*
 * Fills the ASt calculator's report template by replacing placeholder tags with formatted text and
 * chart images. The two overrides, ErsetzeTextvariablen and ErsetzeGrafiken, read the customer's
 * AStRechnerSzenario and pick the pension path that matters for the chosen product and payout
 * type. They also pick an investment fund path, either a pension fund or an equity fund, to
 * compare it against. The private helpers then write return, contribution, capital and break-even
 * figures for both paths. ErsetzeTextvariablen assigns szenario, investmentweg and
 * produktNameInvestmentfonds, and ErsetzeGrafiken reads szenario without assigning it, so the text
 * pass must run first on the same instance.
 */
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using Common_Base;
using Common_Base.Charting;
using Common_Base.Charting.ChartUtil;
using Common_Base.Charting.PieChart3D;
using Common_Base.Config;
using Common_Base.Print;
using Common_Base.Types.Chart.Enums;
using Common_Base.Types.Finance;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using Common_Core;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.SzenarioDaten.Interfaces;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Print;
using Common_Print.TextGenerators;
using Common_Print.Util;
using Infragistics.Win.UltraWinChart;
using System;
using System.Drawing.Imaging;
using System.Windows.Forms;
using Tool_Core.ASt.Model.SzenarioDaten;


namespace Tool_Print.ASt.Print
{
    /// <purpose>
    ///Druck-TextGenerator fuer das Tool ASt-Rechner
    /// </purpose>
    public class TXTextGenReport : TXTextGenReportBasis
    {
        #region Anfang Attribute
        /// <summary>
        /// Assigned only in ErsetzeTextvariablen, by casting the customer's scenario, and read by
        /// every other method here, including ErsetzeGrafiken and the virtual setProdukte and
        /// setProdukteGrafik.
        /// </summary>
        private AStRechnerSzenario szenario;
        /// <summary>
        /// Display name of the compared fund, set by setProdukte; for the Rentenfonds variant a
        /// configured suffix is appended to the product name.
        /// </summary>
        private String produktNameInvestmentfonds;
        /// <summary>
        /// Fund path used for the text placeholders and the break-even calculation; setProdukte
        /// assigns it, so it stays null until ErsetzeTextvariablen has called setProdukte.
        /// </summary>
        private VersorgungswegFondswechsel investmentweg;
        /// <summary>
        /// Fund path used by the charts; setProdukteGrafik assigns it from the same scenario, using
        /// the same Rentenfonds or Aktienfonds rule as investmentweg.
        /// </summary>
        private VersorgungswegFondswechsel kapital;
        #endregion Ende Attribute

        #region Anfang Methoden

        /// <summary>
        /// Protected accessors let subclasses read or replace the shared fields, for example when
        /// overriding setProdukte or setProdukteGrafik.
        /// </summary>
        protected AStRechnerSzenario getSzenario() { return szenario; }
        protected void setSzenario(AStRechnerSzenario value) { szenario = value; }
        protected string getProduktNameInvestmentfonds() { return produktNameInvestmentfonds; }
        protected void setProduktNameInvestmentfonds(string value) { produktNameInvestmentfonds = value; }
        protected VersorgungswegFondswechsel getInvestmentweg() { return investmentweg; }
        protected void setInvestmentweg(VersorgungswegFondswechsel value) { investmentweg = value; }
        protected VersorgungswegFondswechsel getKapital() { return kapital; }
        protected void setKapital(VersorgungswegFondswechsel value) { kapital = value; }

        /// <summary>
        /// The template path is the configured template folder joined to a fixed file name by plain
        /// string concatenation, so the configured folder must already end with a path separator.
        /// </summary>
        public override String getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonAStRechner.doc";
        }

        /// <summary>
        /// Replaces all text placeholders. It picks the relevant pension path, fills product names,
        /// cost rates and returns, and shows or hides conditional blocks. It then runs the
        /// comparison, path and break-even helpers and finally hands the relevant pension path to
        /// the base class.
        /// </summary>
        protected override  void ErsetzeTextvariablen()
        {
            // The base placeholders are filled first; the ASt-specific values below come after
            // them.
            base.ErsetzeTextvariablen();
            // The cast throws InvalidCastException if the customer's scenario is not an
            // AStRechnerSzenario.
            szenario = (AStRechnerSzenario)getKunde().getSzenario();
            String produktnameVersorgungsweg;
            String produktDefaultNameVersorgungsweg;

            // Relevant path: PrivateRente with Rentenleistung uses the classic pension,
            // PrivateRente with any other payout uses the classic pension's capital variant, and
            // every other product uses the Basisrente. The product names for PrivateRente always
            // come from the classic pension, even in the capital case.
            VersorgungswegRente relevanteRente;
            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.PrivateRente)
            {
                produktnameVersorgungsweg = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProdukt();
                produktDefaultNameVersorgungsweg = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProduktDefaultName();
                if (szenario.getAuszahlungsart() == Auszahlungsart.Rentenleistung)
                {
                    relevanteRente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente();
                }
                else
                {
                    relevanteRente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital();
                }
            }
            else
            {
                produktnameVersorgungsweg = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getProdukt();
                produktDefaultNameVersorgungsweg = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getProduktDefaultName();
                relevanteRente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente();
            }

            // This must run before investmentweg and produktNameInvestmentfonds are read further
            // down, since only setProdukte assigns them.
            setProdukte();

            this.setTxCTextIfExists("<varBezeichnungRentenprodukt>", produktnameVersorgungsweg);
            this.setTxCTextIfExists("<varBezeichnungRentenproduktKurz>", produktDefaultNameVersorgungsweg);

            // Both gross returns come from the relevant path's VI data, so they follow the product
            // and payout choice made above.
            this.setTxCTextIfExists("<varBruttorenditeAnsparphaseRelevant_{VI}>", FormatJN.ProzentWert(relevanteRente.getVersorgungsweg().getVersorgungVI().getBruttorenditeAnsparphase()));
            this.setTxCTextIfExists("<varBruttorenditeRentenphaseRelevant_{VI}>", FormatJN.ProzentWert(relevanteRente.getVersorgungsweg().getVersorgungVI().getBruttorenditeRentenphase()));

            // Cost rates and distribution years are looked up by the relevant path's product
            // variant and pension type; andereKosten is reused for the administration rate and
            // then the acquisition rate.
            decimal andereKosten = getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getVerwaltungskostenSatz(relevanteRente.getProduktVariante(), relevanteRente.getRententyp());
            this.setTxCTextIfExists("<varVerwaltungskostenRentenproduktProduktvarianteRelevant>", FormatJN.ProzentWert(andereKosten));
            andereKosten = getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getAbschlusskostenSatz(relevanteRente.getProduktVariante(), relevanteRente.getRententyp());
            this.setTxCTextIfExists("<varAbschlusskostenRentenproduktProduktvarianteRelevant>", FormatJN.ProzentWert(andereKosten));
            String anzahlVerteiljahre;
            ListJN<VersorgungswegRente> list;
            int anzahlverteiljahre = getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getAnzahlVerteiljahre(relevanteRente.getProduktVariante(), relevanteRente.getRententyp());
            anzahlVerteiljahre = anzahlverteiljahre.ToString();
            this.setTxCTextIfExists("<varVerteiljahreRentenproduktProduktvarianteRelevant>", anzahlVerteiljahre);

            // The two blocks receive opposite conditions, so for either value of isKapitalAnpassen
            // exactly one of them gets the flag set.
            this.hideTxCTextConditional("<varAblaufleistungRenteBekanntJaSparplanStart>", "<varAblaufleistungRenteBekanntJaSparplanEnde>", !relevanteRente.isKapitalAnpassen());
            this.hideTxCTextConditional("<varAblaufleistungRenteBerechnetJaStart>", "<varAblaufleistungRenteBerechnetJaEnde>", relevanteRente.isKapitalAnpassen());

            // fuer Rentenprodukt nur Kapital
            this.hideTxCTextConditional("<varVorsorgeproduktRentenleistungJaStart>", "<varVorsorgeproduktRentenleistungJaEnde>", (szenario.getAuszahlungsart() == Auszahlungsart.Kapitalleistung));
            // A private pension paid as capital gets capital labels and its own capital
            // placeholders. The cast relies on relevanteRente having come from
            // getVersorgungswegKlassischeRenteKapital in exactly this case.
            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.PrivateRente && szenario.getAuszahlungsart() == Auszahlungsart.Kapitalleistung)
            {
                this.setTxCTextIfExists("<varKapitalBrutto/12>", "Kapital vor Steuer");
                this.setTxCTextIfExists("<varKapitalNetto/12>", "Kapital nach Steuer");
                this.setTxCTextIfExists("<varKapitalBrutto>", "Kapital vor Steuer");
                this.setTxCTextIfExists("<varKapitalNetto>", "Kapital nach Steuer");
                setVersorgungswegPrivateRenteKapital((VersorgungswegKlassischeRenteKapital)relevanteRente, String.Empty);
            }
            else
            {
                // Every other case shows monthly gross and net pension labels, with the same text
                // for the plain and the /12 placeholders.
                this.setTxCTextIfExists("<varKapitalBrutto/12>", "Bruttorente p.M.");
                this.setTxCTextIfExists("<varKapitalNetto/12>", "Nettorente p.M.");
                this.setTxCTextIfExists("<varKapitalBrutto>", "Bruttorente p.M.");
                this.setTxCTextIfExists("<varKapitalNetto>", "Nettorente p.M.");
            }

            // The guard keeps get(0) from running on an empty capital list; in that case the
            // placeholder is cleared with an empty string.
            if (investmentweg.getVersorgungswegeKapital().size() > 0)
            {
                this.setTxCTextConditional("<varthesaurierendernichtthesaurierender>",
                    investmentweg.getVersorgungswegeKapital().get(0).isThesErtragJaNein(), "thesaurierender", "nicht thesaurierender");
            }
            else
            {
                this.setTxCTextIfExists("<varthesaurierendernichtthesaurierender>", String.Empty);
            } 
            
            this.setTxCTextIfExists("<varBezeichnungInvestmentfonds>", produktNameInvestmentfonds);
            
            // The fund-switch block is flagged when the switch count is zero or negative; the
            // count itself is written either way.
            this.hideTxCTextConditional("<varFondswechselJaStart>", "<varFondswechselJaEnde>", szenario.getAnzahlFondswechsel() <= 0);
            this.setTxCTextIfExists("<varAnzahlFondswechsel>", szenario.getAnzahlFondswechsel().ToString());

            this.setTxCTextIfExists("<varSteigerungBetrieblichPrivatRenten>", FormatJN.ProzentWert(getKunde().getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten()));
            
            // An empty art string means the helpers fill the base placeholder names, such as
            // "<varRentenproduktNettorendite>", without a suffix.
            setRenditeVergleichRente(relevanteRente, String.Empty);
            setRenditeVergleichInvestmentfonds(investmentweg, String.Empty);

            // The Basisrente block is filled only when that path is not marked as ignored, while
            // the classic pension block is always filled.
            if (!szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().isIgnore())
            {
                setVersorgungsweg("Basisrente", szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente());
            }
            setVersorgungsweg("PrivateRente", szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente());
            setVersorgungswegInvestmentfonds(investmentweg, String.Empty);

            // For PrivateRente the break-even comparison and the list handed to the base class use
            // the classic pension path, even when the payout is capital. For other products
            // relevanteRente remains the Basisrente.
            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.PrivateRente)
            {
                relevanteRente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente();
            }

            // This also changes state on the scenario's break-even object, because
            // setBreakEvenAlter sets its pension path and fund values before reading results.
            setBreakEvenAlter(relevanteRente, investmentweg, String.Empty);

            setTextNummer();

            this.setTxCTextIfExists("<varLueckeProduktVariante>", szenario.getVersorgungsluecke().getProduktVarianteText());

            // If the product choice is neither Nettorendite nor Wirkungsgrad, both block
            // conditions below are true and both blocks are flagged.
            this.setTxCTextConditional("<varNettorenditeWirkungsgrad>", szenario.getProduktauswahl() == Produktvergleichsauswahl.Nettorendite, "Rendite nach Steuer", "Wirkungsgrad");
            this.hideTxCTextConditional("<varNettorenditeGewaehltStart>", "<varNettorenditeGewaehltEnde>", !(szenario.getProduktauswahl() == Produktvergleichsauswahl.Nettorendite));
            this.hideTxCTextConditional("<varWirkungsgradGewaehltStart>", "<varWirkungsgradGewaehltEnde>", !(szenario.getProduktauswahl() == Produktvergleichsauswahl.Wirkungsgrad));

            this.setTxCTextIfExists("<varInflationsrate>", FormatJN.ProzentWert(szenario.getRentenbedarf().getInflation()));

            // The colour-print block is flagged when the print settings ask for black and white
            // graphics.
            this.hideTxCTextConditional("<varStartFarbdruck>", "<varEndeFarbdruck>", PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.BlackAndWhite
                                                                                              );

            // The base class receives a one-element list holding relevanteRente as it is after the
            // reassignment above.
            list = new ListJN<VersorgungswegRente>();
            list.Add(relevanteRente);
            this.setVersorgungswegeRente(list);
        }

        /// <summary>
        /// Builds the report charts. It chooses the pension path, gathers its yearly capital series
        /// and draws the capital development chart against the fund. It then draws a bar chart of
        /// gross-up returns and, only for a private pension paid as capital, a pie chart of saved
        /// capital.
        /// </summary>
        protected override void ErsetzeGrafiken()
        {
            base.ErsetzeGrafiken();

            VersorgungswegRente vwRente;
            IListJN<BetragDatum> gesamtsteuerbelastung;
            IListJN<BetragDatum> kapitalVorEndSteuerabschlagAlleJahre = new ListJN<BetragDatum>();

            // For the Basisrente and PrivateRente products this picks the same path as
            // ErsetzeTextvariablen, but the checks run in a different order: Basisrente first,
            // then the payout type.
            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.Basisrente)
            {
                vwRente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente();
            }
            else if (szenario.getAuszahlungsart() == Auszahlungsart.Rentenleistung)
            {
                vwRente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente();
            }
            else
            {
                vwRente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital();
            }

            // setProdukteGrafik assigns kapital, which the chart calls below read; without this
            // call kapital stays unset.
            setProdukteGrafik();

            // Grafik Entwicklung angespartes Kapital
            if (szenario.getAuszahlungsart() == Auszahlungsart.Kapitalleistung && szenario.getSelectedRentenprodukt() == Rentenprodukt.PrivateRente)
            {
                // In the capital case the tax-burden series and the capital values before the
                // final tax deduction are charted. In every other case the tax-burden list stays
                // empty and the plain yearly capital values are used.
                gesamtsteuerbelastung = ((VersorgungswegKlassischeRenteKapital)vwRente).getGesamtsteuerbelastung_Investmentfonds_AlleJahre();
                // Each year entry becomes a BetragDatum of capital value and year, keeping the
                // source order; an empty source list gives an empty series.
                for (int i = 0; i < vwRente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().size(); i++)
                {
                    BetragDatum datum = new BetragDatum(vwRente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().get(i).getKapitalwert(),
                                                        vwRente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().get(i).getJahr());
                    kapitalVorEndSteuerabschlagAlleJahre.add(datum);
                }
            }
            else
            {
                gesamtsteuerbelastung = new ListJN<BetragDatum>();
                for (int i = 0; i < vwRente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().size(); i++)
                {
                    BetragDatum datum = new BetragDatum(vwRente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().get(i).getKapitalwert(),
                                                        vwRente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().get(i).getJahr());
                    kapitalVorEndSteuerabschlagAlleJahre.add(datum);
                }
            }

            // The chart sets the pension series and tax burden against the fund's pre-tax capital
            // and tax burden, labelled with the two product names, and is exported at 600 by 300
            // with the legend at the bottom.
            Steema.TeeChart.Chart chart = ChartFactory.createAStVergleichChart(kapitalVorEndSteuerabschlagAlleJahre, kapital.getKapitalWertVorEndSteuerabschlagAlleJahre(), kapital.getGesamtsteuerbelastung_Investmentfonds_AlleJahre(),
                                                               gesamtsteuerbelastung, vwRente.getProdukt(), kapital.getProdukt());
            Byte[] imageData = Common_Base.Charting.ChartUtil.TeeChartUtil.exportChart(chart, 600, 300, LegendPlacement.bottom);
            this.setTxCGrafikIfExists("<IMAGE_ENTWICKLUNGANGESPARTESKAPITAL>", imageData);

            decimal nettorenditeRenteType;
            decimal nettorenditeFondsType;
            // A private pension paid as capital is compared on accumulation-phase net returns;
            // every other case uses the overall net returns of both paths.
            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.PrivateRente && szenario.getAuszahlungsart() == Auszahlungsart.Kapitalleistung)
            {
                nettorenditeRenteType = vwRente.getNettorenditeAnsparphase(); 
                nettorenditeFondsType = kapital.getNettorenditeAnsparphase();
            }
            else
            {
                nettorenditeRenteType = vwRente.getNettorendite();
                nettorenditeFondsType = kapital.getNettorendite();
            }

            // Grafik Rentenversicherungsvergleich
            IListJN<RenditevergleichItem> itemList = new ListJN<RenditevergleichItem>();
            // The flat-rate tax rate comes from a tax service built from the current customer's
            // input and is used to gross up both net returns.
            ZaldeNor.Steuer.Input.IInputSteuer input = new InputSteuer(getKunde());
            SteuerService service = new Common_Core.Model.Adapter.Steuer.SteuerService(input);
            decimal abgeltungsteuersatz = service.getOutput().getAbgeltungsteuersatz();

            // Pre-tax return equals net return divided by one minus the tax rate, and the
            // difference is the tax share. Example: net 0.03 with rate 0.25 gives 0.04, so the tax
            // share is 0.01. A rate of exactly 1 makes the decimal division throw
            // DivideByZeroException.
            decimal werteZumZeitpunkteDesAuslaufensCacheValue = nettorenditeRenteType / (1 - abgeltungsteuersatz);
            RenditevergleichItem nettorenditeItem = new RenditevergleichItem(werteZumZeitpunkteDesAuslaufensCacheValue,
                                                                                nettorenditeRenteType,
                                                                                werteZumZeitpunkteDesAuslaufensCacheValue - nettorenditeRenteType,
                                                                                string.Empty, string.Empty,
                                                                                vwRente.getProduktDefaultName());
            itemList.add(nettorenditeItem);

            werteZumZeitpunkteDesAuslaufensCacheValue = nettorenditeFondsType / (1 - abgeltungsteuersatz);
            nettorenditeItem = new RenditevergleichItem(werteZumZeitpunkteDesAuslaufensCacheValue,
                                                                                nettorenditeFondsType,
                                                                                werteZumZeitpunkteDesAuslaufensCacheValue - nettorenditeFondsType,
                                                                                string.Empty, string.Empty,
                                                                                kapital.getProduktDruckName());
            itemList.add(nettorenditeItem);

            chart = Common_Base.Charting.ChartUtil.ChartFactory.createBarChartRenditeVergleich(itemList);
            
            imageData = TeeChartUtil.exportChart(chart, 600, 350);
            this.setTxCGrafikIfExists("<IMAGE_RenditeVergleichRentenversicherung>", imageData);


            // Grafik angespartes Kapital :: Private Rentenversicherung (mit Kapitalleistung)
            if (szenario.getAuszahlungsart() != Auszahlungsart.Kapitalleistung || szenario.getSelectedRentenprodukt() != Rentenprodukt.PrivateRente)
            {
                return;
            }

            PieChart3DAngespartesKapitalKapitalprodukte grafikPrivateRente = new PieChart3DAngespartesKapitalKapitalprodukte();
            grafikPrivateRente.Width = 580;
            grafikPrivateRente.Height = 200;
            // The pie splits the VI interest sum against the total savings contributions of the
            // accumulation phase.
            grafikPrivateRente.SetData(vwRente.getVersorgungsweg().getVersorgungVI().getSummeZinsen(), vwRente.getVersorgungsweg().getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistung());
            // The colour flag is true only when the print settings select colour graphics.
            grafikPrivateRente.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Color);
            imageData = ImageUtil.ImageToByteArray(grafikPrivateRente.Image, ImageFormat.Jpeg);

            this.setTxCGrafikIfExists("<IMAGE_AngespartesKapitalPrivateRenteKapitalleistung>", imageData);
        }

        /// <summary>
        /// Chooses the compared fund from the scenario's product variant. Rentenfonds uses the
        /// pension fund path with a configured suffix on its name, and every other variant uses the
        /// equity fund path.
        /// </summary>
        protected virtual void setProdukte()
        {
            if (szenario.getVersorgungsluecke().getProduktVariante() == ProduktVariante.Rentenfonds)
            {
                produktNameInvestmentfonds = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().getProdukt() + ConfigManager.getInstance().getApplicationSettings().getZusatzTextRentenfondsAST();
                investmentweg = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds();

            }
            else
            {
                produktNameInvestmentfonds = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getProdukt();
                investmentweg = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds();
            }
        }

        /// <summary>
        /// Applies the same variant rule as setProdukte but assigns only kapital, so the chart pass
        /// can set its fund path without touching the text fields.
        /// </summary>
        protected virtual void setProdukteGrafik()
        {
            if (szenario.getVersorgungsluecke().getProduktVariante() == ProduktVariante.Rentenfonds)
            {
                kapital = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds();
            }
            else
            {
                kapital = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds();
            }
        }

        /// <summary>
        /// Writes the pension path's comparison figures. The art suffix is appended inside each tag
        /// name, so an empty art fills the base placeholders.
        /// </summary>
        private void setRenditeVergleichRente(IVersorgungswegRente rente, String art)
        {
            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.PrivateRente && szenario.getAuszahlungsart() == Auszahlungsart.Kapitalleistung)
            {
                // In the private capital case the accumulation-phase net return replaces the
                // overall net return when Nettorendite is chosen; a Wirkungsgrad choice always
                // shows the efficiency value.
                decimal rendite = szenario.getProduktauswahl() == Produktvergleichsauswahl.Nettorendite ? rente.getNettorenditeAnsparphase() : rente.getWirkungsgrad();
                this.setTxCTextIfExists("<varRentenproduktNettorendite" + art + ">", FormatJN.ProzentWert(rendite));
            }
            else
            {
                decimal rendite = szenario.getProduktauswahl() == Produktvergleichsauswahl.Nettorendite ? rente.getNettorendite() : rente.getWirkungsgrad();
                this.setTxCTextIfExists("<varRentenproduktNettorendite" + art + ">", FormatJN.ProzentWert(rendite));
            }
            this.setTxCTextIfExists("<varRentenproduktBruttobeitrag" + art + ">", FormatJN.EUROWert(rente.getBruttobeitrag()));
            this.setTxCTextIfExists("<varRentenproduktNettobeitrag" + art + ">", FormatJN.EUROWert(rente.getNettobeitrag()));
            // For the Rente_Kapital_Kapital pension type the "rente" placeholders show capital at
            // pension start: before the final tax deduction for gross, and after it for net.
            if (rente.getRententyp() == Rententyp.Rente_Kapital_Kapital)
            {
                this.setTxCTextIfExists("<varRentenproduktBruttorente" + art + ">", FormatJN.EUROWert(rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr()));
                this.setTxCTextIfExists("<varRentenproduktNettorente" + art + ">", FormatJN.EUROWert(rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr()));
            }
            else
            {
                this.setTxCTextIfExists("<varRentenproduktBruttorente" + art + ">", FormatJN.EUROWert(rente.getBruttorente()));
                this.setTxCTextIfExists("<varRentenproduktNettorente" + art + ">", FormatJN.EUROWert(rente.getNettorente()));
            }
        }

        /// <summary>
        /// Writes the fund path's comparison figures; the product and payout checks match
        /// setRenditeVergleichRente, so both columns of the comparison switch together.
        /// </summary>
        private void setRenditeVergleichInvestmentfonds(VersorgungswegFondswechsel fonds, String art)
        {
            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.PrivateRente && szenario.getAuszahlungsart() == Auszahlungsart.Kapitalleistung)
            {
                decimal rendite = szenario.getProduktauswahl() == Produktvergleichsauswahl.Nettorendite ? fonds.getNettorenditeAnsparphase() : fonds.getWirkungsgrad();
                this.setTxCTextIfExists("<varInvestmentfondsNettorendite" + art + ">", FormatJN.ProzentWert(rendite));
            }
            else
            {
                decimal rendite = szenario.getProduktauswahl() == Produktvergleichsauswahl.Nettorendite ? fonds.getNettorendite() : fonds.getWirkungsgrad();
                this.setTxCTextIfExists("<varInvestmentfondsNettorendite" + art + ">", FormatJN.ProzentWert(rendite));
            }
            this.setTxCTextIfExists("<varInvestmentfondsBruttobeitrag" + art + ">", FormatJN.EUROWert(fonds.getBruttobeitrag()));
            this.setTxCTextIfExists("<varInvestmentfondsNettobeitrag" + art + ">", FormatJN.EUROWert(fonds.getNettobeitrag()));
            // In the private capital case the fund's gross and net "rente" placeholders show
            // capital before and after tax instead of monthly pensions.
            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.PrivateRente && szenario.getAuszahlungsart() == Auszahlungsart.Kapitalleistung)
            {
                this.setTxCTextIfExists("<varInvestmentfondsBruttorente" + art + ">", FormatJN.EUROWert(fonds.getKapitalVorSteuer()));
                this.setTxCTextIfExists("<varInvestmentfondsNettorente" + art + ">", FormatJN.EUROWert(fonds.getKapitalNachSteuer()));
            }
            else
            {
                this.setTxCTextIfExists("<varInvestmentfondsBruttorente" + art + ">", FormatJN.EUROWert(fonds.getBruttorente()));
                this.setTxCTextIfExists("<varInvestmentfondsNettorente" + art + ">", FormatJN.EUROWert(fonds.getNettorente()));
            }
            // The withdrawal placeholder always shows the fund's net pension, whatever the payout
            // case; the advance-lump-sum total uses a tag without the art suffix.
            this.setTxCTextIfExists("<varEntnahmeInvestmentfonds" + art + "/12>", FormatJN.EUROWert(fonds.getNettorente()));
            this.setTxCTextIfExists("<varSummeHochrechnungSteuerVorabpauschale>", FormatJN.EUROWert(fonds.getSummeHochrechnungSteuerVorabpauschale()));
        }

        /// <summary>
        /// Fills the fund path's detail section, including the first payout year's values converted
        /// to monthly amounts and a pie chart of saved capital.
        /// </summary>
        private void setVersorgungswegInvestmentfonds(VersorgungswegFondswechsel weg, String art)
        {
            this.setTxCTextIfExists("<varInvestmentfondsBruttoBeitrag" + art + "/12>", FormatJN.EUROWert(weg.getBruttobeitrag()));
            // Tax saving on fund contributions is always printed as zero.
            this.setTxCTextIfExists("<varInvestmentfondsSteuerersparnis" + art + "/12>", FormatJN.EUROWert(0M));
            this.setTxCTextIfExists("<varInvestmentfondsNettoBeitrag" + art + "/12>", FormatJN.EUROWert(weg.getNettobeitrag()));

            // The contribution-increase block is flagged when the growth rate is zero or negative;
            // the rate is written either way.
            this.hideTxCTextConditional("<varInvestmentfondsDynamikStart>", "<varInvestmentfondsDynamikEnde>", (weg.getBeitragsDynamik() <= 0.0M));
            this.setTxCTextIfExists("<varDynamikInvestmentfonds>", FormatJN.ProzentWert(weg.getBeitragsDynamik()));

            this.setTxCTextIfExists("<varKapitalwertRentenbeginnInvestmentfonds" + art + ">", FormatJN.EUROWert(weg.getKapitalNachSteuer()));
            this.setTxCTextIfExists("<varInvestmentfondsBruttorente" + art + "/12>", FormatJN.EUROWert(weg.getBruttorente()));
            this.setTxCTextIfExists("<varInvestmentfondsSteuerbelastung" + art + "/12>", FormatJN.EUROWert(weg.getSteuerbelastungErstesRentenJahr()));
            this.setTxCTextIfExists("<varInvestmentfondsKVBeitrag" + art + "/12>", FormatJN.EUROWert(weg.getSozialversicherungsbelastungErstesRentenJahr()));
            this.setTxCTextIfExists("<varInvestmentfondsNettorente" + art + "/12>", FormatJN.EUROWert(weg.getNettorente()));

            // The payout output is taken from the capital path selected by the fund's own switch
            // count, and its first payout-phase entry supplies the monthly figures.
            int anzahlFondswechsel = weg.getAnzahlFondswechsel();
            VersorgungswegeOutput output = weg.getVersorgungswegKapital(anzahlFondswechsel).getVersorgungsweg();
            Leistungsphase phase = output.getVersorgungGesamt().getLeistungsphase().get(0);

            // Annual phase amounts are divided by 12M to get monthly values; for example, 2400
            // yearly becomes 200 per month.
            this.setTxCTextIfExists("<varInvestmentfondsAusschuettung>", FormatJN.EUROWert(phase.getAusschuettung() / 12M));
            this.setTxCTextIfExists("<varInvestmentfondsSteuerbelastung>", FormatJN.EUROWert(phase.getSteuerbelastung() / 12M));
            this.setTxCTextIfExists("<varInvestmentfondsKV>", FormatJN.EUROWert(phase.getSozialversicherungsbelastung() / 12M));
            this.setTxCTextIfExists("<varInvestmentfondsNettoausschuettung>", FormatJN.EUROWert(phase.getNettoausschuettung() / 12M));
            this.setTxCTextIfExists("<varInvestmentfondsEntnahme>", FormatJN.EUROWert(phase.getEntnahme() / 12M));
            this.setTxCTextIfExists("<varInvestmentfondsNettorente>", FormatJN.EUROWert(phase.getNettorente() / 12M));
            this.setTxCTextIfExists("<varKapitalwertVorEndSteuerabschlagRentenbeginnJahrInvestmentfonds" + art + ">", FormatJN.EUROWert(weg.getKapitalVorSteuer()));
            this.setTxCTextIfExists("<varEndSteuerabschlagInvestmentfonds" + art + ">", FormatJN.EUROWert(weg.getEndSteuerAbschlag()));
            this.setTxCTextIfExists("<varAbschlagsSteuersatzGesamtInvestmentfonds" + art + ">", FormatJN.ProzentWert(weg.getRelevanterSteuersatz()));


            // grafische Darstellung angespartes Kapital :: Investmentfonds
            PieChart3DAngespartesKapitalKapitalprodukte grafikInvestmentfonds = new PieChart3DAngespartesKapitalKapitalprodukte();
            grafikInvestmentfonds.Width = 580;
            grafikInvestmentfonds.Height = 200;

            
            // The pie chart splits earnings after tax at pension start against savings
            // contributions without the lump-sum payment.
            grafikInvestmentfonds.SetData(weg.getErtraegeNachSteuernRentenbeginnJahr(), weg.getSummeSparleistungOhneEinmalbeitrag());
            grafikInvestmentfonds.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Color);
            Byte[] imageData = ImageUtil.ImageToByteArray(grafikInvestmentfonds.Image, ImageFormat.Jpeg);

            this.setTxCGrafikIfExists("<IMAGE_AngespartesKapitalInvestmentfonds>", imageData);
        }

        /// <summary>
        /// Writes the capital variant's capital at pension start: before and after the final tax
        /// deduction, the deduction itself and the applied tax rate, all taken from the inner
        /// capital path's VI values.
        /// </summary>
        private void setVersorgungswegPrivateRenteKapital(VersorgungswegKlassischeRenteKapital weg, String art)
        {
            this.setTxCTextIfExists("<varKapitalwertRentenbeginnPrivateRenteKapital" + art + ">", FormatJN.EUROWert(weg.getVersorgungswegPrivateRenteKapital().getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr()));
            decimal vorSteuer = weg.getVersorgungswegPrivateRenteKapital().getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
            this.setTxCTextIfExists("<varKapitalwertVorEndSteuerabschlagRentenbeginnJahrPrivateRenteKapital" + art + ">", FormatJN.EUROWert(vorSteuer));
            this.setTxCTextIfExists("<varEndSteuerabschlagPrivateRenteKapital" + art + ">", FormatJN.EUROWert(weg.getVersorgungswegPrivateRenteKapital().getVersorgungVI().getKapitalwerte().getEndSteuerabschlag()));
            this.setTxCTextIfExists("<varAbschlagsSteuersatzGesamtPrivateRenteKapital" + art + ">", FormatJN.ProzentWert(weg.getVersorgungswegPrivateRenteKapital().getVersorgungVI().getKapitalwerte().getRelevanterSteuersatz()));
        }

        /// <summary>
        /// Feeds the pension path and fund settings into the scenario's break-even object, then
        /// reads back the age at which the fund capital reaches zero. It also writes a result
        /// sentence and a chart of the withdrawal plan.
        /// </summary>
        private void setBreakEvenAlter(VersorgungswegRente rente, VersorgungswegFondswechsel fonds, String art)
        {
            // The first year's net contribution is used, or 0 if the pension has no net
            // contribution entries, in which case the lump-sum argument below becomes 0.
            decimal nettobeitrag = 0m;

            if (rente.getNettobeitragAlleJahre().size() > 0)
            {
                nettobeitrag = rente.getNettobeitragAlleJahre().get(0).getBetragswert();
            }

            szenario.getBreakEvenAlter().setVersorgungswegRente(rente);
            // The fund gets the pension's yearly net contributions, so both paths are compared at
            // equal net contributions. Its lump sum is the first-year net contribution times the
            // VI share for the start year; for example, 10000 times 0.5 gives 5000.
            szenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds().setValues(
                fonds.getRententyp(), rente.getNettobeitragAlleJahre(), szenario.getAnzahlFondswechsel(), fonds.getEndjahrFondswechsel(), fonds.isFondswechselJahreManuellVorgeben(), 0M, (nettobeitrag * rente.getVersorgungsweg().getVersorgungVI().getAnteilEinmalzahlungBeginnjahr()), true);
            szenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds().setValues(
                fonds.getRententyp(), rente.getNettobeitragAlleJahre(), szenario.getAnzahlFondswechsel(), fonds.getEndjahrFondswechsel(), fonds.isFondswechselJahreManuellVorgeben(), 0M, (nettobeitrag * rente.getVersorgungsweg().getVersorgungVI().getAnteilEinmalzahlungBeginnjahr()), true);
            this.setTxCTextIfExists("<varAlterKapitalwertLeistungsphaseNull" + art + ">", szenario.getBreakEvenAlter().getAlterKapitalwertLeistungsphaseNull().ToString());

            // Ergebnissatz und Kapital in letztem Lebensjahr
            IListJN<EntnahmeplanItem> entnahmeplan = szenario.getBreakEvenAlter().getEntnahmeplan();
            // Capital is read from the withdrawal plan entry for the year before the death year
            // computed from pension start; a death year of 2060 looks up 2059.
            decimal kapitalImletzenLebensjahr = ListHelper.getJahresEntnahmeplanItem(entnahmeplan, getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.Verrentungsbeginn).getYear() - 1).getKapital();

            String satz;
            // Capital of zero or less means the fund is used up at the break-even age. Otherwise
            // the remaining capital is shown at the age given by death year minus birth year, so
            // birth 1960 and death 2060 give 100.
            if (kapitalImletzenLebensjahr <= 0)
            {
                satz = "Bei identischen Nettobeiträgen und identischen Nettorenten, verglichen mit einer Versicherungslösung (" + szenario.getBreakEvenAlter().getVersorgungswegRente().getProdukt() + "), ist Ihr Kapital bei der Fondslösung zum " + szenario.getBreakEvenAlter().getAlterKapitalwertLeistungsphaseNull() + ". Lebensjahr komplett aufgebraucht.";
            }
            else
            {
                satz = "Bei identischen Nettobeiträgen und identischen Nettorenten, verglichen mit einer Versicherungslösung (" + szenario.getBreakEvenAlter().getVersorgungswegRente().getProdukt() + "), verfügen Sie bei der Fondslösung zum " + Convert.ToString(getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.Verrentungsbeginn).getYear() - getKunde().getInteressent().getGeburtsdatum().getYear()) + ". Lebensjahr noch über ein Restkapital von " + FormatJN.EUROWert(kapitalImletzenLebensjahr) + ".";
            }
            this.setTxCTextIfExists("<varErgebnissatzBreakEven" + art + ">", satz);

            // Grafik Break-even-Alter
            Steema.TeeChart.Chart chart = ChartFactory.createBreakEvenAlterChart(szenario.getBreakEvenAlter().getEntnahmeplan(), getKunde().getInteressent().getGeburtsdatum(), szenario.getBreakEvenAlter().getVersorgungswegRente().getProdukt());
            Byte[] imageData = Common_Base.Charting.ChartUtil.TeeChartUtil.exportChart(chart, 600, 300, LegendPlacement.bottom);
            this.setTxCGrafikIfExists("<IMAGE_Ermittlung_Break_Even_Alter" + art + ">", imageData);
        }

        /// <summary>
        /// Builds the numbered contents list from the print settings checkboxes and writes each
        /// selected section's number into its placeholder. Numbers start at 1 and increase only for
        /// selected sections.
        /// </summary>
        private void setTextNummer()
        {
            String inhalt = String.Empty;
            String neueZeile = String.Empty;
            int laufindex = 1; //ab 1 wird gezaehlt

            IListJN<PrintSettingsDetail> printSettingsListe = PrintSettings.getInstance().getPrintSettingsDetailListe();
            // Personal situation, when selected, is always entry 1 and needs no line break before
            // it.
            if (PrintSettingsDetail.getPrintSetting(printSettingsListe, "chkPersEinkommen"))
            {
                inhalt += "1. Ihre persönliche Situation";
                laufindex += 1;
            }

            if (PrintSettingsDetail.getPrintSetting(printSettingsListe, "chkProduktalternativen"))
            {
                // laufindex above 1 means an entry already exists, so a line break is put in
                // front. Example: with only Produktvergleich and Hinweise selected, the text
                // becomes "1. Produktvergleich", a newline, then "2. Informationen und Hinweise".
                if (laufindex > 1)
                    neueZeile = Environment.NewLine;
                inhalt += neueZeile + laufindex + ". Produktvergleich";

                this.setTxCTextIfExists("<varNummerAuswahlSparplan>", laufindex + ".");
                laufindex += 1;
            }

            // The detail-analysis entry appears if any one of the six analysis or break-even
            // checkboxes is set.
            if (PrintSettingsDetail.getPrintSetting(printSettingsListe, "chkProduktAnalyseBasisrente") ||
                PrintSettingsDetail.getPrintSetting(printSettingsListe, "chkProduktAnalyseKlassischeRente") ||
                PrintSettingsDetail.getPrintSetting(printSettingsListe, "chkProduktAnalyseKlassischeRenteKapital") ||
                PrintSettingsDetail.getPrintSetting(printSettingsListe, "chkProduktanalyseKapital") ||
                PrintSettingsDetail.getPrintSetting(printSettingsListe, "chkProduktanalyseKapitalKapital") ||
                PrintSettingsDetail.getPrintSetting(printSettingsListe, "chkBreakEvenAlter"))
            {
                if (laufindex > 1)
                    neueZeile = Environment.NewLine;
                inhalt += neueZeile + laufindex + ". Detailanalysen";

                this.setTxCTextIfExists("<varNummerRenditevergleichSparplan>", laufindex + ".");
                laufindex += 1;
            }

            if (PrintSettingsDetail.getPrintSetting(printSettingsListe, "chkInfoHinweis"))
            {
                if (laufindex > 1)
                    neueZeile = Environment.NewLine;
                inhalt += neueZeile + laufindex + ". Informationen und Hinweise";

                this.setTxCTextIfExists("<varNummerHinweise>", laufindex + ".");
            }

            // If no section is selected, the contents placeholder receives an empty string.
            this.setTxCTextIfExists("<varInhalt>", inhalt);
        }

        #endregion Ende Methoden



    }
}
