/*
 * Provides the BRINONO report page on top of the shared evaluation control. It lets the user pick
 * which sections go into the retirement-planning report. The constructor builds the designer
 * controls, swaps in the BRINONO table tab, applies style and key handling, and relabels the date
 * for VPP. When initAuswertung runs, it reads the BRINONO scenario, sets report and protocol file
 * names, and fills the date. It then lays out the product rows in one of two arrangements
 * depending on whether the tariff finder is active, and applies the ignore and Umsetzung rules,
 * which can only switch boxes off. The check states are later read from three group boxes in
 * setPrintSettingsDetails, and edits to the date go back to the scenario through the Validated
 * handler.
 */
using Infragistics.Win.Misc;
using Tool_Core.BRINONO.Model;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_UI;
using EvraRia.Util;
using Common_Core.UserConfig;
using Common_Print;
using System;
using System.Drawing;
using System.Windows.Forms;
using Tool_Print.BRINONO.Print;
using Tool_UI.BRINONO.Auswertung;
using Infragistics.Win.UltraWinEditors;
using System.ComponentModel;

using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.Adapter.Tariffinder;
using ZaldeNor.Tariffinder.Input;
using Common_Core.Model.Adapter.Tariffinder.Input;
using System.Collections.Generic;
using Common_UI.ApplicationControls;
using Infragistics.Win.UltraWinTabControl;
using TXTextControl;
using ZaldeNor;
using Common_Base_Calc.Types;

namespace Tool_UI.BRINONO.ApplicationControls
{
	/// <summary>
	/// Summary description for AuswertungControl.
	/// </summary>
	public class Auswertung : Common_UI.ApplicationControls.Auswertung
	{
		/// <summary>
		/// Container created first in InitializeComponent; ultraFlowLayoutManager1 is registered
		/// with it, so Dispose releases the layout manager through this field.
		/// </summary>
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// chkRentebedarf and chkAnlagewuensche are added to the inherited grpInhalte, not to the
		/// three group boxes this class reads in setPrintSettingsDetails.
		/// </summary>
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRentebedarf;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktalternativen;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnlagewuensche;
		/// <summary>
		/// Each analysis box sits at x 22 inside its own row panel; initAuswertung rewrites its
		/// text and sets its width to 217 or 285 depending on whether the tariff column is shown.
		/// </summary>
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseKlassischeRente;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseRiester;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseBAV_DVPKPF;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseBasisrente;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktanalyseKapital;
		/// <summary>
		/// The only box in grpUmsetzung; it stays checked and enabled unless no pension and no
		/// capital product has been implemented.
		/// </summary>
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBedarfsdeckung;
		
		/// <summary>
		/// Position and height are set in both branches of initAuswertung, so the designer values
		/// only hold until that method runs.
		/// </summary>
		private Infragistics.Win.Misc.UltraGroupBox grpUmsetzung;
		private Infragistics.Win.Misc.UltraGroupBox grpInformation;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkInfoHinweis;
		private Infragistics.Win.Misc.UltraGroupBox grpAuswahl;
		/// <summary>
		/// Its ClientArea is the container of ultraFlowLayoutManager1, so the row panels stack in
		/// the order they were added, with a gap of 4 between rows.
		/// </summary>
		private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
		/// <summary>
		/// Filled from the scenario in initAuswertung and written back only in
		/// Beratungsdatum_Validated.
		/// </summary>
		private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor Beratungsdatum;
		/// <summary>
		/// Shows "Analyse vom" by default; the constructor replaces the text for the VPP program.
		/// </summary>
		private Infragistics.Win.Misc.UltraLabel label3;
		/// <summary>
		/// Row panels of the product list; setting one invisible removes the whole row, including
		/// any tariff box inside it.
		/// </summary>
		private Infragistics.Win.Misc.UltraPanel pnlProduktvergleich;
		private Infragistics.Win.Misc.UltraPanel pnlBasisrente;
		private Infragistics.Win.Misc.UltraPanel pnlBAV_DVPKPF;
		private Infragistics.Win.Misc.UltraPanel pnlRiester;
		private Infragistics.Win.Misc.UltraPanel pnlPrivateRente;
		private Infragistics.Win.Misc.UltraPanel pnlKapitalprodukte;
		/// <summary>
		/// Header row holding label4 "Analyse" and label5 "Tarife"; it is visible only in the
		/// tariff-finder layout.
		/// </summary>
		private Infragistics.Win.Misc.UltraPanel pnlUeberschrift;
		private Infragistics.Win.Misc.UltraLabel label5;
		private Infragistics.Win.Misc.UltraLabel label4;
		/// <summary>
		/// The four tariff boxes share x 293 and width 22 and have no text, forming the column
		/// under the "Tarife" header.
		/// </summary>
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrenteTarife;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVTarife;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiesterTarife;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateRenteTarife;
		/// <summary>
		/// Unlike the other pension rows, this row holds only an analysis box, so no tariff box is
		/// ever handled for the UKDZ path.
		/// </summary>
		private Infragistics.Win.Misc.UltraPanel pnlBAV_UKDZ;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseBAV_UKDZ;
		/// <summary>
		/// Flow layout for flowLayoutPanel1.ClientArea with VerticalGap 4; that gap plus the
		/// 22-pixel header row gives the 26-pixel difference between the two layouts.
		/// </summary>
		private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
		
		/// <summary>
		/// Der Konstruktor
		/// </summary>
		public Auswertung() 
		{
			//
			// Windows Form-Designer Unterstützung erforderlich
			//
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			//
			// Auswertung: benutzerdefinierte Funktionen
			//
			loadCustomAuswertung();
			// Visual Style setzen
			this.setVisualStyle();

			// Key handling is registered on the whole control, so it also reaches the child
			// controls created in InitializeComponent.
			this.registerKeyEventHandler(this);
			// For the VPP program the date refers to the consultation rather than the analysis, so
			// the label is changed to match.
			if (Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.VPP)
			{
				this.label3.Text = "Beratung vom";
			}
			
		}
		/// <summary>
		/// Configures the report tab in three stages: document names and date, then the layout and
		/// tariff boxes, then the ignore and Umsetzung rules. A rerun checks enabled tariff boxes
		/// again and unchecks boxes for ignored or unimplemented products, overriding earlier user
		/// choices for those boxes.
		/// </summary>
		protected override void initAuswertung()
		{
			// The scenario is cast to BRINONOSzenario without a check, so this page works only with
			// BRINONO scenarios; any other scenario type throws InvalidCastException here.
			Tool_Core.BRINONO.Model.SzenarioDaten.BRINONOSzenario szenario = (Tool_Core.BRINONO.Model.SzenarioDaten.BRINONOSzenario)this.Kunde.getSzenario();

			// The base class must initialise first, because the settings below rely on Kunde and
			// on state prepared there.
			base.initAuswertung();
			// A new TXTextGenReport is created on every call, so no generator state carries over
			// from an earlier run.
			TextGenerator = getTXTextGenReport();

			// File names combine surname, first name, a fixed title and the calculation date as a
			// short date string, so reports for the same person on different calculation dates get
			// distinct names.
			DocumentName = this.Kunde.getInteressent().getName() + "_" +
				this.Kunde.getInteressent().getVorname() + "_" +
				"Altersvorsorge-Planung_" +
				Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().
				toShortDateString();

			// Same pattern as DocumentName with a different middle part; for surname X and first
			// name Y the name starts "X_Y_Vermittlerprotokoll_", followed by the short calculation
			// date.
			beratungsprotokoll1.DefaultDocumentName = this.Kunde.getInteressent().getName() + "_" +
				this.Kunde.getInteressent().getVorname() + "_" +
				"Vermittlerprotokoll_" +
				Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().
				toShortDateString();
			
			// The protocol title is fixed and does not depend on the scenario.
			beratungsprotokoll1.DocumentTitel = "Vermittler-Protokoll";


			szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVWegDVPKPF();
			szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVWegUKDZ();

            // The date editor is filled from the scenario here. Edits flow back only through
            // Beratungsdatum_Validated.
            Beratungsdatum.Value = this.Kunde.getSzenario().getBeratungsDatum().getDateTime(); 
			
			// Both the application-level setting and the user's custom setting must be true for
			// the tariff layout; if either is false, the else branch hides the whole tariff
			// column.
			if(ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder() && UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv()) 
			{
				// With the tariff header row shown, grpAuswahl grows by 26 (209 to 235).
				// grpUmsetzung moves down by 26 and shrinks by 26, so its bottom edge stays at 316
				// (247 + 69 = 221 + 95). This keeps it clear of grpInformation, which starts at
				// 320.
				this.grpUmsetzung.Location = new System.Drawing.Point(390, 247);
				this.grpUmsetzung.Size = new System.Drawing.Size(374, 69);
				this.grpAuswahl.Size = new System.Drawing.Size(374, 235);
				// The flow panel grows by the same 26 as grpAuswahl (187 to 213), which is exactly
				// the header row height 22 plus the layout gap 4.
				this.flowLayoutPanel1.Size = new System.Drawing.Size(368, 213);
				
				this.pnlUeberschrift.Visible = true;
				// At width 217 the analysis boxes end at 22 + 217 = 239, which leaves room for the
				// tariff boxes at x 293 under the "Tarife" header.
				this.chkProduktAnalyseBAV_DVPKPF.Size = new System.Drawing.Size(217, 22);
				this.chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(217, 22);
				this.chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(217, 22);
				this.chkProduktAnalyseRiester.Size = new System.Drawing.Size(217, 22);
				this.chkProduktalternativen.Size = new System.Drawing.Size(217, 22);
				this.chkProduktanalyseKapital.Size = new System.Drawing.Size(217, 22);

				// Short labels fit the narrower width 217; the else branch restores the longer
				// "Produktanalyse" texts at width 285.
				this.chkProduktanalyseKapital.Text = "Kapitalprodukte";
                // These labels have no "Produktanalyse" prefix because the header row already
                // names the column "Analyse".
                this.chkProduktAnalyseBAV_DVPKPF.Text = szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().getProdukt();                
                // The UKDZ label comes from the selected path's product and gets no tariff box
                // beside it.
                this.chkProduktAnalyseBAV_UKDZ.Text = szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegUKDZ().getProdukt();
				this.chkProduktAnalyseBasisrente.Text = "Basisrente";
				this.chkProduktAnalyseKlassischeRente.Text = "private Rente";
				this.chkProduktAnalyseRiester.Text = "Riester-Rente";
				// These three boxes are always shown in this layout; whether each is enabled and
				// checked is decided by its search below.
				this.chkBasisrenteTarife.Visible = true;
				this.chkRiesterTarife.Visible = true;
				this.chkPrivateRenteTarife.Visible = true;

                // Tariff selection for bAV exists only when the selected DVPKPF path is of type
                // BAV_I. For any other type the box is hidden, but its checked state is left as it
                // was.
                if (szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().getRententyp() == Rententyp.BAV_I)
                {
                    chkBAVTarife.Visible = true;
                    // The two BAV_I searches differ only in the third argument. Each service is
                    // built from its own input object, so the two results are independent.
                    IInputTarifFinder inputTarifFinderBAV_ohneBeitrag = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Rententyp.BAV_I, false);
                    TariffinderService tariffinderBAV_ohneBeitragService = new TariffinderService(inputTarifFinderBAV_ohneBeitrag);

                    IInputTarifFinder inputTarifFinderBAV_mitBeitrag = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Rententyp.BAV_I, true);
                    TariffinderService tariffinderBAV_mitBeitragService = new TariffinderService(inputTarifFinderBAV_mitBeitrag);

                    // The bAV tariff column is offered if either the search without contribution
                    // or the search with contribution returns tariffs and the bAV_I weightings sum
                    // to exactly 1.0. For example, weights 0.6 and 0.4 give 1.0 and enable it,
                    // while 0.5 alone keeps it disabled.
                    if ((tariffinderBAV_ohneBeitragService.getOutputTarifFinder().getTarifListe().size() <= 0 || 
                        szenario.getTariffinderTarife().getSummeGewichtung(Rententyp.BAV_I) != (decimal)1.0) &&
                        (tariffinderBAV_mitBeitragService.getOutputTarifFinder().getTarifListe().size() <= 0 || 
                        szenario.getTariffinderTarife().getSummeGewichtung(Rententyp.BAV_I) != (decimal)1.0))
                    {
                        // Worked case: the search without contribution finds 0 tariffs, the search
                        // with contribution finds 3, and the weighting sum is 1.0. The second half
                        // of the condition is then false, so the else branch enables and checks
                        // the box.
                        chkBAVTarife.Enabled = false;
                        chkBAVTarife.Checked = false;
                    }
                    else
                    {
                        chkBAVTarife.Enabled = true;
                        chkBAVTarife.Checked = true;
                    }
                }
                else
                {
                    chkBAVTarife.Visible = false;
                }

				// Each product type gets its own input built from the scenario's tariff finder
				// data, the product type, and false as the third argument.
				IInputTarifFinder inputTarifFinderBasisrente = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Rententyp.BASISRENTE, false);
				TariffinderService tariffinderBasisrenteService = new TariffinderService(inputTarifFinderBasisrente);
				// The same rule applies to each product type: tariffs are offered only if the
				// search returns at least one tariff and the weightings for that type sum to
				// exactly 1.0. A checked tariff box therefore always comes with a complete
				// weighting.
				if(tariffinderBasisrenteService.getOutputTarifFinder().getTarifListe().size() <= 0 ||					
					szenario.getTariffinderTarife().getSummeGewichtung(Rententyp.BASISRENTE) != (decimal)1.0)
				{
					chkBasisrenteTarife.Enabled = false;
					chkBasisrenteTarife.Checked = false;
				}
				else
				{
					chkBasisrenteTarife.Enabled = true;
					chkBasisrenteTarife.Checked = true;
				}
				
				// The Basisrente variables are reused for the Riester search; a new input and
				// service replace the old ones, so no Basisrente result is carried over.
				inputTarifFinderBasisrente = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Rententyp.RIESTER, false);
				tariffinderBasisrenteService = new TariffinderService(inputTarifFinderBasisrente);
				if(tariffinderBasisrenteService.getOutputTarifFinder().getTarifListe().size() <= 0 ||					
					szenario.getTariffinderTarife().getSummeGewichtung(Rententyp.RIESTER) != (decimal)1.0)
				{
					chkRiesterTarife.Enabled = false;
					chkRiesterTarife.Checked = false;
				}
				else
				{
					chkRiesterTarife.Checked = true;
					chkRiesterTarife.Enabled = true;
				}

				// The private pension search follows the same rule, and the variables are
				// overwritten a second time.
				inputTarifFinderBasisrente = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Rententyp.PRIVATE_RENTE, false);
				tariffinderBasisrenteService = new TariffinderService(inputTarifFinderBasisrente);
				if(tariffinderBasisrenteService.getOutputTarifFinder().getTarifListe().size() <= 0 ||					
					szenario.getTariffinderTarife().getSummeGewichtung(Rententyp.PRIVATE_RENTE) != (decimal)1.0)
				{
					chkPrivateRenteTarife.Enabled = false;
					chkPrivateRenteTarife.Checked = false;
				}
				else
				{
					chkPrivateRenteTarife.Checked = true;
					chkPrivateRenteTarife.Enabled = true;
				}
			}
			else 
			{
				// The designer values match the tariff layout, so this branch must set every size
				// itself: 209 and 187 are 26 smaller than 235 and 213, because the header row is
				// removed.
				this.grpAuswahl.Size = new System.Drawing.Size(374, 209);
				this.flowLayoutPanel1.Size = new System.Drawing.Size(368, 187);
				
				this.grpUmsetzung.Location = new System.Drawing.Point(390, 221);
				this.grpUmsetzung.Size = new System.Drawing.Size(374, 95);
				
				this.pnlUeberschrift.Visible = false;
                
                // The "Produktanalyse" prefix is added here because the header row that names the
                // column is hidden.
                this.chkProduktAnalyseBAV_DVPKPF.Text = "Produktanalyse " + szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().getProdukt();
				// Without the tariff column the analysis boxes may use width 285, because the
				// tariff boxes beside them are hidden.
				this.chkProduktAnalyseBAV_DVPKPF.Size = new System.Drawing.Size(285, 22);

                this.chkProduktAnalyseBAV_UKDZ.Text = "Produktanalyse " + szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegUKDZ().getProdukt();
                this.chkProduktAnalyseBAV_UKDZ.Size = new System.Drawing.Size(285, 22);

                this.chkProduktAnalyseBasisrente.Text = "Produktanalyse Basisrente";
				this.chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(285, 22);

                this.chkProduktAnalyseKlassischeRente.Text = "Produktanalyse private Rente";
				this.chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(285, 22);

                this.chkProduktAnalyseRiester.Text = "Produktanalyse Riester-Rente";
                this.chkProduktAnalyseRiester.Size = new System.Drawing.Size(285, 22);

				// The comparison and capital boxes are widened too, so all analysis boxes keep the
				// same right edge without the tariff column.
				this.chkProduktalternativen.Size = new System.Drawing.Size(285, 22);
				this.chkProduktanalyseKapital.Size = new System.Drawing.Size(285, 22);
				this.chkProduktanalyseKapital.Text = "Produktanalyse Kapitalprodukte";
				
				// The tariff boxes are unchecked as well as hidden, so a hidden box cannot carry a
				// checked state into the print settings.
				this.chkBasisrenteTarife.Visible = false;
				this.chkBasisrenteTarife.Checked = false;
				this.chkRiesterTarife.Visible = false;
				this.chkRiesterTarife.Checked = false;
				this.chkBAVTarife.Visible = false;
				this.chkBAVTarife.Checked = false;
				this.chkPrivateRenteTarife.Visible = false;
				this.chkPrivateRenteTarife.Checked = false;
			}

			// The ignore and Umsetzung checks below run after the tariff block on purpose. They
			// can only switch boxes off, so they override any Enabled or Checked state set above.
			// Moving them earlier would let the tariff block re-enable boxes for products that are
			// ignored or not implemented.
			if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().isIgnore()) 
			{
				// A hidden panel is skipped by the flow layout manager, so the rows below move up
				// without leaving a gap.
				this.pnlBasisrente.Visible = false;
				this.chkProduktAnalyseBasisrente.Checked = false;
				this.chkBasisrenteTarife.Checked = false;
			}
			
			// Only the box is hidden here. pnlKapitalprodukte keeps its row unless the next check
			// also hides the panel.
			if (!szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert())
			{
				this.chkProduktanalyseKapital.Visible = false;
				this.chkProduktanalyseKapital.Checked = false;
			}

			// The comparison and capital rows are hidden only when there is neither a selected
			// fund path nor any selected pension product.
			if (!szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert() &&
				!szenario.getEmpfehlungRentenProdukte().isEinRentenProduktSelektiert())
			{
				// Hiding pnlProduktvergleich removes the row of chkProduktalternativen, which is
				// its only control.
				this.pnlProduktvergleich.Visible = false;
				this.chkProduktalternativen.Checked = false;
				this.pnlKapitalprodukte.Visible = false;
				this.chkProduktanalyseKapital.Checked = false;
			}
				
			// Unchecking chkBAVTarife here also covers the case where it was left checked while
			// hidden for a non-BAV_I type.
			if (szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().isIgnore()) 
			{
				this.pnlBAV_DVPKPF.Visible = false;
				this.chkProduktAnalyseBAV_DVPKPF.Checked = false;
				this.chkBAVTarife.Checked = false;
			}

            // Only the analysis box is cleared, because this row has no tariff box.
            if (szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegUKDZ().isIgnore())
            {
                this.pnlBAV_UKDZ.Visible = false;
                this.chkProduktAnalyseBAV_UKDZ.Checked = false;
            }

			if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().isIgnore()) 
			{
				this.pnlRiester.Visible = false;
				this.chkProduktAnalyseRiester.Checked = false;
				this.chkRiesterTarife.Checked = false;
			}

			if (szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().isIgnore()) 
			{
				this.pnlPrivateRente.Visible = false;
				this.chkProduktAnalyseKlassischeRente.Checked = false;
				this.chkPrivateRenteTarife.Checked = false;
			}

			// Capital analysis needs at least one implemented capital product. An empty list
			// disables and unchecks the box.
			if(szenario.getEmpfehlungKapitalProdukte().getUmgesetzteKapitalProdukteListe().size() <= 0)
			{
				// The box stays visible but disabled, so the user can see the option exists while
				// no capital product is implemented.
				this.chkProduktanalyseKapital.Enabled = false;
				this.chkProduktanalyseKapital.Checked = false;
			}

			// Ignored products are hidden, while products that are not implemented stay visible
			// but disabled and unchecked, together with their tariff box.
			if (!szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().isUmsetzung()) 
			{		
				this.chkProduktAnalyseBasisrente.Enabled = false;
				this.chkProduktAnalyseBasisrente.Checked = false;
				this.chkBasisrenteTarife.Enabled = false;
				this.chkBasisrenteTarife.Checked = false;
			}

			if (!szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().isUmsetzung())
			{
				this.chkProduktAnalyseBAV_DVPKPF.Enabled = false;
				this.chkProduktAnalyseBAV_DVPKPF.Checked = false;
				this.chkBAVTarife.Enabled = false;
				this.chkBAVTarife.Checked = false;
			}

			if (!szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegUKDZ().isUmsetzung())
            {
                this.chkProduktAnalyseBAV_UKDZ.Enabled = false;
                this.chkProduktAnalyseBAV_UKDZ.Checked = false;                
            }

			if (!szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().isUmsetzung())
			{
				this.chkProduktAnalyseRiester.Enabled = false;
				this.chkProduktAnalyseRiester.Checked = false;
				this.chkRiesterTarife.Enabled = false;
				this.chkRiesterTarife.Checked = false;
			}

			if (!szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().isUmsetzung())
			{
				this.chkProduktAnalyseKlassischeRente.Enabled = false;
				this.chkProduktAnalyseKlassischeRente.Checked = false;
				this.chkPrivateRenteTarife.Enabled = false;
				this.chkPrivateRenteTarife.Checked = false;
			}
			// The "gap after implementation" section is meaningful only if at least one pension or
			// capital product has been implemented. If both lists are empty, the box is disabled.
			if(!(szenario.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList().size() > 0) && 
				!(szenario.getEmpfehlungKapitalProdukte().getUmgesetzteKapitalProdukteListe().size() > 0))
			{
				// With at least one implemented pension or capital product, the box keeps its
				// current state, which is checked and enabled by default from the designer.
				this.chkBedarfsdeckung.Enabled = false;
				this.chkBedarfsdeckung.Checked = false;
			}

			
		}

        /// <summary>
        /// The base settings are collected first, then the three BRINONO group boxes in the order
        /// selection, implementation, information.
        /// </summary>
        protected override void setPrintSettingsDetails()
        {
            base.setPrintSettingsDetails();
			// Print settings are collected from these group boxes, so a new report option must sit
			// inside one of them to be picked up.
			this.getPrintSettingsDetailsFromGroupbox(this.grpAuswahl);
            this.getPrintSettingsDetailsFromGroupbox(this.grpUmsetzung);
            this.getPrintSettingsDetailsFromGroupbox(this.grpInformation);
        }
		
		/// <summary>
		/// Called from the constructor after InitializeComponent, which is required because
		/// utabTabellen and auswertungTabellen1 must already exist to be swapped.
		/// </summary>
		private void loadCustomAuswertung()
		{
			// The tables tab from the base class is swapped for the BRINONO-specific table control.
			// The old instance is removed first so that only one control fills the tab.
			this.utabTabellen.Controls.Remove(this.auswertungTabellen1);
			auswertungTabellen1 = new AuswertungTabellen();
            this.auswertungTabellen1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.utabTabellen.Controls.Add(this.auswertungTabellen1);
		}
		
		/// <summary>
		/// default textgenerator
		/// </summary>
		/// <returns></returns>
		private TXTextGenReport getTXTextGenReport()
		{
			// Supplies the BRINONO report generator to the base class, which uses TextGenerator to
			// build the printed report.
			return new TXTextGenReport();
		}

		private void Beratungsdatum_Validated(object sender, EventArgs e)
		{
			// The date is written back on Validated, that is after focus leaves the editor, so a
			// value typed but not yet left does not reach the scenario. The editor text is passed
			// through DateTimeJN.tryParse rather than read as the editor's Value.
			this.Kunde.getSzenario().setBeratungsDatum(DateTimeJN.tryParse(this.Beratungsdatum.Text));
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Only managed components are disposed, and only on an explicit Dispose call. Controls
			// owned by the base class are released by base.Dispose.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			// Runs whether or not disposing is true, so the base class always gets its own cleanup
			// call.
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
			this.chkProduktalternativen = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkAnlagewuensche = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkProduktAnalyseKlassischeRente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkProduktAnalyseRiester = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkProduktAnalyseBAV_DVPKPF = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkProduktAnalyseBasisrente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkRentebedarf = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkProduktanalyseKapital = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkBedarfsdeckung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.grpUmsetzung = new Infragistics.Win.Misc.UltraGroupBox();
			this.grpInformation = new Infragistics.Win.Misc.UltraGroupBox();
			this.Beratungsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.chkInfoHinweis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.grpAuswahl = new Infragistics.Win.Misc.UltraGroupBox();
			this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
			this.pnlUeberschrift = new Infragistics.Win.Misc.UltraPanel();
			this.label5 = new Infragistics.Win.Misc.UltraLabel();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlBasisrente = new Infragistics.Win.Misc.UltraPanel();
			this.chkBasisrenteTarife = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.pnlBAV_DVPKPF = new Infragistics.Win.Misc.UltraPanel();
			this.chkBAVTarife = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.pnlBAV_UKDZ = new Infragistics.Win.Misc.UltraPanel();
			this.chkProduktAnalyseBAV_UKDZ = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.pnlRiester = new Infragistics.Win.Misc.UltraPanel();
			this.chkRiesterTarife = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.pnlPrivateRente = new Infragistics.Win.Misc.UltraPanel();
			this.chkPrivateRenteTarife = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.pnlKapitalprodukte = new Infragistics.Win.Misc.UltraPanel();
			this.pnlProduktvergleich = new Infragistics.Win.Misc.UltraPanel();
			this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).BeginInit();
			this.grpInhalte.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
			this.grpDruckoptionen.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.cbDeckblatt)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).BeginInit();
			this.utabBeratungsprotokoll.SuspendLayout();
			this.utabTabellen.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
			this.utabCtrlAuswertung.SuspendLayout();
			this.utabReport.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.chkProduktalternativen)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkAnlagewuensche)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseKlassischeRente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseRiester)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBAV_DVPKPF)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBasisrente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkRentebedarf)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkProduktanalyseKapital)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkBedarfsdeckung)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpUmsetzung)).BeginInit();
			this.grpUmsetzung.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.grpInformation)).BeginInit();
			this.grpInformation.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkInfoHinweis)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpAuswahl)).BeginInit();
			this.grpAuswahl.SuspendLayout();
			this.flowLayoutPanel1.ClientArea.SuspendLayout();
			this.flowLayoutPanel1.SuspendLayout();
			this.pnlUeberschrift.ClientArea.SuspendLayout();
			this.pnlUeberschrift.SuspendLayout();
			this.pnlBasisrente.ClientArea.SuspendLayout();
			this.pnlBasisrente.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteTarife)).BeginInit();
			this.pnlBAV_DVPKPF.ClientArea.SuspendLayout();
			this.pnlBAV_DVPKPF.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.chkBAVTarife)).BeginInit();
			this.pnlBAV_UKDZ.ClientArea.SuspendLayout();
			this.pnlBAV_UKDZ.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBAV_UKDZ)).BeginInit();
			this.pnlRiester.ClientArea.SuspendLayout();
			this.pnlRiester.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.chkRiesterTarife)).BeginInit();
			this.pnlPrivateRente.ClientArea.SuspendLayout();
			this.pnlPrivateRente.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteTarife)).BeginInit();
			this.pnlKapitalprodukte.ClientArea.SuspendLayout();
			this.pnlKapitalprodukte.SuspendLayout();
			this.pnlProduktvergleich.ClientArea.SuspendLayout();
			this.pnlProduktvergleich.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
			this.SuspendLayout();
			// 
			// grpInhalte
			// 
			this.grpInhalte.Controls.Add(this.chkRentebedarf);
			this.grpInhalte.Controls.Add(this.chkAnlagewuensche);
			this.grpInhalte.Controls.SetChildIndex(this.label6, 0);
			this.grpInhalte.Controls.SetChildIndex(this.chkDeckblatt, 0);
			this.grpInhalte.Controls.SetChildIndex(this.chkPersEinkommen, 0);
			this.grpInhalte.Controls.SetChildIndex(this.chkAnlagewuensche, 0);
			this.grpInhalte.Controls.SetChildIndex(this.chkRentebedarf, 0);
			// 
			// utabCtrlAuswertung
			// 
			this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
			// 
			// utabReport
			// 
			this.utabReport.Controls.Add(this.grpAuswahl);
			this.utabReport.Controls.Add(this.grpInformation);
			this.utabReport.Controls.Add(this.grpUmsetzung);
			this.utabReport.Location = new System.Drawing.Point(1, 23);
			this.utabReport.Controls.SetChildIndex(this.grpUmsetzung, 0);
			this.utabReport.Controls.SetChildIndex(this.grpInformation, 0);
			this.utabReport.Controls.SetChildIndex(this.grpAuswahl, 0);
			this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
			this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
			this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
            // 
			// chkProduktalternativen
			// 
			appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.chkProduktalternativen.Appearance = appearance1;
			this.chkProduktalternativen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkProduktalternativen.Checked = true;
			this.chkProduktalternativen.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkProduktalternativen.Location = new System.Drawing.Point(22, 0);
			this.chkProduktalternativen.Margin = new System.Windows.Forms.Padding(0);
			this.chkProduktalternativen.Name = "chkProduktalternativen";
			this.chkProduktalternativen.Size = new System.Drawing.Size(217, 22);
            this.chkProduktalternativen.TabIndex = 23;
			this.chkProduktalternativen.Text = "Produktvergleich";
			// 
			// chkAnlagewuensche
			// 
			this.chkAnlagewuensche.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkAnlagewuensche.Checked = true;
			this.chkAnlagewuensche.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkAnlagewuensche.Location = new System.Drawing.Point(22, 111);
			this.chkAnlagewuensche.Name = "chkAnlagewuensche";
			this.chkAnlagewuensche.Size = new System.Drawing.Size(307, 19);
            this.chkAnlagewuensche.TabIndex = 17;
			this.chkAnlagewuensche.Text = "Anlagewünsche";
			// 
			// chkProduktAnalyseKlassischeRente
			// 
			appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.chkProduktAnalyseKlassischeRente.Appearance = appearance2;
			this.chkProduktAnalyseKlassischeRente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkProduktAnalyseKlassischeRente.Checked = true;
			this.chkProduktAnalyseKlassischeRente.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkProduktAnalyseKlassischeRente.Location = new System.Drawing.Point(22, 0);
			this.chkProduktAnalyseKlassischeRente.Margin = new System.Windows.Forms.Padding(0);
			this.chkProduktAnalyseKlassischeRente.Name = "chkProduktAnalyseKlassischeRente";
			this.chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseKlassischeRente.TabIndex = 22;
			this.chkProduktAnalyseKlassischeRente.Text = "Produktanalyse private Rente";
			// 
			// chkProduktAnalyseRiester
			// 
			appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.chkProduktAnalyseRiester.Appearance = appearance3;
			this.chkProduktAnalyseRiester.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkProduktAnalyseRiester.Checked = true;
			this.chkProduktAnalyseRiester.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkProduktAnalyseRiester.Location = new System.Drawing.Point(22, 0);
			this.chkProduktAnalyseRiester.Margin = new System.Windows.Forms.Padding(0);
			this.chkProduktAnalyseRiester.Name = "chkProduktAnalyseRiester";
			this.chkProduktAnalyseRiester.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseRiester.TabIndex = 21;
            this.chkProduktAnalyseRiester.Text = "Produktanalyse Riester-Rente";
            // 
			// chkProduktAnalyseBAV_DVPKPF
			// 
			appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.chkProduktAnalyseBAV_DVPKPF.Appearance = appearance4;
			this.chkProduktAnalyseBAV_DVPKPF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkProduktAnalyseBAV_DVPKPF.Checked = true;
			this.chkProduktAnalyseBAV_DVPKPF.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkProduktAnalyseBAV_DVPKPF.Location = new System.Drawing.Point(22, 0);
			this.chkProduktAnalyseBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(0);
			this.chkProduktAnalyseBAV_DVPKPF.Name = "chkProduktAnalyseBAV_DVPKPF";
			this.chkProduktAnalyseBAV_DVPKPF.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseBAV_DVPKPF.TabIndex = 19;
			this.chkProduktAnalyseBAV_DVPKPF.Text = "Produktanalyse bAV I";
			// 
			// chkProduktAnalyseBasisrente
			// 
			appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.chkProduktAnalyseBasisrente.Appearance = appearance5;
			this.chkProduktAnalyseBasisrente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkProduktAnalyseBasisrente.Checked = true;
			this.chkProduktAnalyseBasisrente.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkProduktAnalyseBasisrente.Location = new System.Drawing.Point(22, 0);
			this.chkProduktAnalyseBasisrente.Margin = new System.Windows.Forms.Padding(0);
			this.chkProduktAnalyseBasisrente.Name = "chkProduktAnalyseBasisrente";
			this.chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseBasisrente.TabIndex = 18;
			this.chkProduktAnalyseBasisrente.Text = "Produktanalyse Basisrente";
			// 
			// chkRentebedarf
			// 
			this.chkRentebedarf.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkRentebedarf.Checked = true;
			this.chkRentebedarf.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkRentebedarf.Location = new System.Drawing.Point(22, 72);
			this.chkRentebedarf.Name = "chkRentebedarf";
			this.chkRentebedarf.Size = new System.Drawing.Size(307, 41);
            this.chkRentebedarf.TabIndex = 24;
			this.chkRentebedarf.Text = "Rentenbedarf, Versorgungssituation und\r\nVersorgungslücke\r\n";
			// 
			// chkProduktanalyseKapital
			// 
			appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.chkProduktanalyseKapital.Appearance = appearance6;
			this.chkProduktanalyseKapital.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkProduktanalyseKapital.Checked = true;
			this.chkProduktanalyseKapital.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkProduktanalyseKapital.Location = new System.Drawing.Point(22, 0);
			this.chkProduktanalyseKapital.Margin = new System.Windows.Forms.Padding(0);
			this.chkProduktanalyseKapital.Name = "chkProduktanalyseKapital";
			this.chkProduktanalyseKapital.Size = new System.Drawing.Size(217, 22);
            this.chkProduktanalyseKapital.TabIndex = 25;
			this.chkProduktanalyseKapital.Text = "Produktanalyse Kapitalprodukte";
			// 
			// chkBedarfsdeckung
			// 
			this.chkBedarfsdeckung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkBedarfsdeckung.Checked = true;
			this.chkBedarfsdeckung.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkBedarfsdeckung.Location = new System.Drawing.Point(22, 29);
			this.chkBedarfsdeckung.Name = "chkBedarfsdeckung";
			this.chkBedarfsdeckung.Size = new System.Drawing.Size(307, 19);
            this.chkBedarfsdeckung.TabIndex = 26;
			this.chkBedarfsdeckung.Text = "Versorgungslücke nach Umsetzung";
			// 
			// grpUmsetzung
			// 
			this.grpUmsetzung.Controls.Add(this.chkBedarfsdeckung);
			this.grpUmsetzung.Location = new System.Drawing.Point(390, 247);
			this.grpUmsetzung.Name = "grpUmsetzung";
			this.grpUmsetzung.Size = new System.Drawing.Size(374, 69);
			this.grpUmsetzung.TabIndex = 60;
			this.grpUmsetzung.Text = "Umsetzung von Vorsorge-Produkten";
			// 
			// grpInformation
			// 
			this.grpInformation.Controls.Add(this.Beratungsdatum);
			this.grpInformation.Controls.Add(this.label3);
			this.grpInformation.Controls.Add(this.chkInfoHinweis);
			this.grpInformation.Location = new System.Drawing.Point(390, 320);
			this.grpInformation.Name = "grpInformation";
			this.grpInformation.Size = new System.Drawing.Size(374, 86);
			this.grpInformation.TabIndex = 63;
			this.grpInformation.Text = "Informationen und Hinweise";
			// 
			// Beratungsdatum
			// 
			this.Beratungsdatum.Location = new System.Drawing.Point(233, 58);
			this.Beratungsdatum.Name = "Beratungsdatum";
			this.Beratungsdatum.Size = new System.Drawing.Size(96, 21);
			this.Beratungsdatum.TabIndex = 42;
			this.Beratungsdatum.Validated += new System.EventHandler(this.Beratungsdatum_Validated);
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(24, 58);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(124, 19);
			this.label3.TabIndex = 41;
			this.label3.Text = "Analyse vom";
			// 
			// chkInfoHinweis
			// 
			this.chkInfoHinweis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkInfoHinweis.Checked = true;
			this.chkInfoHinweis.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkInfoHinweis.Location = new System.Drawing.Point(22, 29);
			this.chkInfoHinweis.Name = "chkInfoHinweis";
			this.chkInfoHinweis.Size = new System.Drawing.Size(307, 19);
            this.chkInfoHinweis.TabIndex = 38;
			this.chkInfoHinweis.Text = "Dokumentation der prognostizierten Werte";
			// 
			// grpAuswahl
			// 
			this.grpAuswahl.Controls.Add(this.flowLayoutPanel1);
			this.grpAuswahl.Location = new System.Drawing.Point(390, 6);
			this.grpAuswahl.Name = "grpAuswahl";
			this.grpAuswahl.Size = new System.Drawing.Size(374, 235);
			this.grpAuswahl.TabIndex = 64;
			this.grpAuswahl.Text = "Auswahl an Vorsorge-Produkten";
			// 
			// flowLayoutPanel1
			// 
			// 
			// flowLayoutPanel1.ClientArea
			// 
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlUeberschrift);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBasisrente);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBAV_DVPKPF);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBAV_UKDZ);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlRiester);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPrivateRente);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlKapitalprodukte);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlProduktvergleich);
			this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 19);
			this.flowLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
			this.flowLayoutPanel1.Name = "flowLayoutPanel1";
			this.flowLayoutPanel1.Size = new System.Drawing.Size(368, 213);
			this.flowLayoutPanel1.TabIndex = 0;
			// 
			// pnlUeberschrift
			// 
			// 
			// pnlUeberschrift.ClientArea
			// 
			this.pnlUeberschrift.ClientArea.Controls.Add(this.label5);
			this.pnlUeberschrift.ClientArea.Controls.Add(this.label4);
			this.pnlUeberschrift.Location = new System.Drawing.Point(0, 4);
			this.pnlUeberschrift.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
			this.pnlUeberschrift.Name = "pnlUeberschrift";
			this.pnlUeberschrift.Size = new System.Drawing.Size(368, 22);
			this.pnlUeberschrift.TabIndex = 32;
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(271, 0);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(56, 22);
			this.label5.TabIndex = 45;
			this.label5.Text = "Tarife";
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(196, 0);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(69, 22);
			this.label4.TabIndex = 44;
			this.label4.Text = "Analyse";
			// 
			// pnlBasisrente
			// 
			// 
			// pnlBasisrente.ClientArea
			// 
			this.pnlBasisrente.ClientArea.Controls.Add(this.chkBasisrenteTarife);
			this.pnlBasisrente.ClientArea.Controls.Add(this.chkProduktAnalyseBasisrente);
			this.pnlBasisrente.Location = new System.Drawing.Point(0, 30);
			this.pnlBasisrente.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
			this.pnlBasisrente.Name = "pnlBasisrente";
			this.pnlBasisrente.Size = new System.Drawing.Size(368, 22);
			this.pnlBasisrente.TabIndex = 27;
			// 
			// chkBasisrenteTarife
			// 
			this.chkBasisrenteTarife.Location = new System.Drawing.Point(293, 0);
			this.chkBasisrenteTarife.Name = "chkBasisrenteTarife";
			this.chkBasisrenteTarife.Size = new System.Drawing.Size(22, 22);
            this.chkBasisrenteTarife.TabIndex = 24;
			// 
			// pnlBAV_DVPKPF
			// 
			// 
			// pnlBAV_DVPKPF.ClientArea
			// 
			this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.chkBAVTarife);
			this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.chkProduktAnalyseBAV_DVPKPF);
			this.pnlBAV_DVPKPF.Location = new System.Drawing.Point(0, 56);
			this.pnlBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
			this.pnlBAV_DVPKPF.Name = "pnlBAV_DVPKPF";
			this.pnlBAV_DVPKPF.Size = new System.Drawing.Size(368, 22);
			this.pnlBAV_DVPKPF.TabIndex = 28;
			// 
			// chkBAVTarife
			// 
			this.chkBAVTarife.Location = new System.Drawing.Point(293, 0);
			this.chkBAVTarife.Name = "chkBAVTarife";
			this.chkBAVTarife.Size = new System.Drawing.Size(22, 22);
            this.chkBAVTarife.TabIndex = 25;
			// 
			// pnlBAV_UKDZ
			// 
            // 
            // pnlBAV_UKDZ.ClientArea
            // 
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.chkProduktAnalyseBAV_UKDZ);
            this.pnlBAV_UKDZ.Location = new System.Drawing.Point(0, 82);
            this.pnlBAV_UKDZ.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlBAV_UKDZ.Name = "pnlBAV_UKDZ";
            this.pnlBAV_UKDZ.Size = new System.Drawing.Size(368, 22);
            this.pnlBAV_UKDZ.TabIndex = 29;
            // 
            // chkProduktAnalyseBAV_UKDZ
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.chkProduktAnalyseBAV_UKDZ.Appearance = appearance7;
            this.chkProduktAnalyseBAV_UKDZ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseBAV_UKDZ.Checked = true;
            this.chkProduktAnalyseBAV_UKDZ.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseBAV_UKDZ.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseBAV_UKDZ.Margin = new System.Windows.Forms.Padding(0);
            this.chkProduktAnalyseBAV_UKDZ.Name = "chkProduktAnalyseBAV_UKDZ";
            this.chkProduktAnalyseBAV_UKDZ.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseBAV_UKDZ.TabIndex = 19;
            this.chkProduktAnalyseBAV_UKDZ.Text = "Produktanalyse bAV II";
            // 
			// pnlRiester
			// 
			this.pnlRiester.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
			// 
			// pnlRiester.ClientArea
			// 
			this.pnlRiester.ClientArea.Controls.Add(this.chkRiesterTarife);
			this.pnlRiester.ClientArea.Controls.Add(this.chkProduktAnalyseRiester);
			this.pnlRiester.Location = new System.Drawing.Point(0, 108);
			this.pnlRiester.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
			this.pnlRiester.Name = "pnlRiester";
			this.pnlRiester.Size = new System.Drawing.Size(368, 22);
            this.pnlRiester.TabIndex = 29;
			// 
			// chkRiesterTarife
			// 
			this.chkRiesterTarife.Location = new System.Drawing.Point(293, 0);
			this.chkRiesterTarife.Name = "chkRiesterTarife";
			this.chkRiesterTarife.Size = new System.Drawing.Size(22, 22);
            this.chkRiesterTarife.TabIndex = 22;
			// 
			// pnlPrivateRente
			// 
			// 
			// pnlPrivateRente.ClientArea
			// 
			this.pnlPrivateRente.ClientArea.Controls.Add(this.chkPrivateRenteTarife);
			this.pnlPrivateRente.ClientArea.Controls.Add(this.chkProduktAnalyseKlassischeRente);
			this.pnlPrivateRente.Location = new System.Drawing.Point(0, 134);
			this.pnlPrivateRente.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
			this.pnlPrivateRente.Name = "pnlPrivateRente";
			this.pnlPrivateRente.Size = new System.Drawing.Size(368, 22);
            this.pnlPrivateRente.TabIndex = 30;
			// 
			// chkPrivateRenteTarife
			// 
			this.chkPrivateRenteTarife.Location = new System.Drawing.Point(293, 0);
			this.chkPrivateRenteTarife.Name = "chkPrivateRenteTarife";
			this.chkPrivateRenteTarife.Size = new System.Drawing.Size(22, 22);
            this.chkPrivateRenteTarife.TabIndex = 23;
			// 
			// pnlKapitalprodukte
			// 
			// 
			// pnlKapitalprodukte.ClientArea
			// 
			this.pnlKapitalprodukte.ClientArea.Controls.Add(this.chkProduktanalyseKapital);
			this.pnlKapitalprodukte.Location = new System.Drawing.Point(0, 160);
			this.pnlKapitalprodukte.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
			this.pnlKapitalprodukte.Name = "pnlKapitalprodukte";
			this.pnlKapitalprodukte.Size = new System.Drawing.Size(368, 22);
            this.pnlKapitalprodukte.TabIndex = 31;
			// 
			// pnlProduktvergleich
			// 
			// 
			// pnlProduktvergleich.ClientArea
			// 
			this.pnlProduktvergleich.ClientArea.Controls.Add(this.chkProduktalternativen);
			this.pnlProduktvergleich.Location = new System.Drawing.Point(0, 186);
			this.pnlProduktvergleich.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
			this.pnlProduktvergleich.Name = "pnlProduktvergleich";
			this.pnlProduktvergleich.Size = new System.Drawing.Size(368, 22);
			this.pnlProduktvergleich.TabIndex = 26;
			// 
			// ultraFlowLayoutManager1
			// 
			this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
			this.ultraFlowLayoutManager1.VerticalGap = 4;
			// 
			// Auswertung
			// 
			this.Name = "Auswertung";
			((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).EndInit();
			this.grpInhalte.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
			this.grpDruckoptionen.ResumeLayout(false);
			this.grpDruckoptionen.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.cbDeckblatt)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).EndInit();
			this.utabBeratungsprotokoll.ResumeLayout(false);
			this.utabTabellen.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
			this.utabCtrlAuswertung.ResumeLayout(false);
			this.utabReport.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chkProduktalternativen)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkAnlagewuensche)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseKlassischeRente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseRiester)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBAV_DVPKPF)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBasisrente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkRentebedarf)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkProduktanalyseKapital)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkBedarfsdeckung)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.grpUmsetzung)).EndInit();
			this.grpUmsetzung.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.grpInformation)).EndInit();
			this.grpInformation.ResumeLayout(false);
			this.grpInformation.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkInfoHinweis)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.grpAuswahl)).EndInit();
			this.grpAuswahl.ResumeLayout(false);
			this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
			this.flowLayoutPanel1.ResumeLayout(false);
			this.pnlUeberschrift.ClientArea.ResumeLayout(false);
			this.pnlUeberschrift.ResumeLayout(false);
			this.pnlBasisrente.ClientArea.ResumeLayout(false);
			this.pnlBasisrente.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteTarife)).EndInit();
			this.pnlBAV_DVPKPF.ClientArea.ResumeLayout(false);
			this.pnlBAV_DVPKPF.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chkBAVTarife)).EndInit();
			this.pnlBAV_UKDZ.ClientArea.ResumeLayout(false);
			this.pnlBAV_UKDZ.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBAV_UKDZ)).EndInit();
			this.pnlRiester.ClientArea.ResumeLayout(false);
			this.pnlRiester.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chkRiesterTarife)).EndInit();
			this.pnlPrivateRente.ClientArea.ResumeLayout(false);
			this.pnlPrivateRente.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteTarife)).EndInit();
			this.pnlKapitalprodukte.ClientArea.ResumeLayout(false);
			this.pnlKapitalprodukte.ResumeLayout(false);
			this.pnlProduktvergleich.ClientArea.ResumeLayout(false);
			this.pnlProduktvergleich.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
			this.ResumeLayout(false);

		}

		

		#endregion
	}
}
