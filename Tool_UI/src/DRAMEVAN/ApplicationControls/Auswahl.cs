/*
 * Shows the product-selection screen for covering the pension gap in a DRAMEVAN scenario.
 * DataUpdated reads the scenario's recommended pension products. If none is selected it shows only
 * a hint group; otherwise it fills the comparison combo, the product table and the 3D net-return
 * chart with the current comparison measure. Changing the combo writes the measure back to the
 * scenario and runs DataUpdated again, and the updating flag stops the recursion. The button
 * handlers read szenario, which only DataUpdated assigns, so they expect at least one DataUpdated
 * call before any button is clicked.
 */
namespace Tool_UI.DRAMEVAN.ApplicationControls
{


    using Infragistics.Win.Misc;
    using Infragistics.Win.UltraWinEditors;
    using Infragistics.Win.UltraWinChart;

    #region Workaround Charting

    using Common_Base.Types.Charting.Interfaces;
    using Common_Base.Charting;

    #endregion

    using Common_Base.Application;
    using Common_Base.Charting;
    using Common_Base.Charting.CylinderColumnChart3D;
    using Common_Base.Config;
    using Common_Base.Enums;
    using Common_Base.Types.Charting;
    using Common_Base.Types.Charting.Interfaces;

    using Common_Base_Calc.Types.Enums;

    using Common_Core.Model.SzenarioDaten;
    using Common_Core.Util;

    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;

    using Common_UI.ApplicationFrames;
    using Common_UI.ApplicationFrames.Beitragserfassungen;
    using Common_UI.ApplicationImplementation.Base;
    using Common_UI.ButtonControls;
    using Common_UI.CustomControls.VorsorgeProdukte;

    using Tool_Core.DRAMEVAN.Model.Szenariodaten;

    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// Produktauswahl für die Bedarfsdeckung im Tool_UI
    /// </summary>
    public class Auswahl : UIBasis
    {
        #region Constructor

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public Auswahl()
        {
            // Must come first, because the lines below use the controls and the
            // bindingProduktauswahl source that it creates.
            this.InitializeComponent();
            this.setVisualStyle();

            registerKeyEventHandler(this);

            // The combo is filled with enum/text pairs for Produktvergleichsauswahl. The Key of
            // each pair is the enum value that the scenario stores.
            foreach( KeyValuePairJN<Enum, string> pair in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Produktvergleichsauswahl)) )
            {
                // Each pair added here becomes one combo entry, because the designer bound
                // cbProduktauswahl to this source with DisplayMember "Value" for the text.
                this.bindingProduktauswahl.Add(pair);
            }
        }

        #endregion

        #region Methods
        /// <summary>
        /// Aktualisieren der Datenanzeige.
        /// </summary>
        public override void DataUpdated()
        {
            // Re-entry guard. Setting cbProduktauswahl.Value further down raises ValueChanged, and
            // that handler calls DataUpdated again. Without the flag the update would recurse. The
            // flag must be reset on every exit path, or the screen stops refreshing.
            if( this.updating )
            {
                return;
            }

            this.updating = true;

            // The cast throws InvalidCastException if the customer's scenario is not an
            // DRAMEVANSzenario.
            this.szenario = (DRAMEVANSzenario) this.Kunde.getSzenario();

            // wurde ein Produkt bei der Bedarfdeckung ausgewählt
            if (!this.szenario.getEmpfehlungRentenProdukte().isEinRentenProduktSelektiert())
            {
                // keine Bedarfsdeckung mit Rentenprodukten erfolgt
                this.grpDetailanalyse.Visible = false;
                // In this branch the table, chart and combo are not refreshed, so while hidden
                // they keep whatever an earlier update put in them; setNeedCleanup(false) is also
                // skipped here, but the setNeedCleanup(true) below still runs.
                this.grpProduktauswahl.Visible = false;

                this.grpInfoKeinProduktAusgewaehlt.Visible = true;
            }
            else
            {
                // Assigning the value fires cbProduktauswahl_SelectedIndexChanged. That handler
                // writes the same selection back and calls DataUpdated, which returns at once
                // because updating is already true.
                this.cbProduktauswahl.Value = this.szenario.getProduktauswahl();

                // grpInfoKeinProduktAusgewaehlt and grpProduktauswahl share the location (19, 14),
                // so only one of them is shown at a time.
                this.grpInfoKeinProduktAusgewaehlt.Visible = false;
                this.grpDetailanalyse.Visible = true;
                this.grpProduktauswahl.Visible = true;

                // Ergebnisse Anlagewünsche
                if (this.szenario.getAnlagewuensche().isAlleFragenBeantwortet())
                {
                    // The legend images are reloaded on each update. The legend is shown only once
                    // every investment-preference question has been answered.
                    this.pcbUngeeignet.Image    = Common_Core.Util.ResourceHelper.getResourceImage("KastenRot.png");
                    this.pcbBedingtGeeignet.Image  = Common_Core.Util.ResourceHelper.getResourceImage("KastenGelb.png");
                    this.pcbGeeignet.Image = Common_Core.Util.ResourceHelper.getResourceImage("KastenGruen.png");
                    this.pnlAnlageLegende.Visible = true;
                }
                else
                {
                    this.pnlAnlageLegende.Visible = false;
                }

                // The table gets the same product list that setGroupProduktauswahl later passes to
                // the chart, so the table rows and the chart columns come from one source.
                this.tabelleRentenleistungen1.setData(this.szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList(), this.szenario.getProduktauswahl(), true, this.baseController);

                // The cleanup flag is held at false while the table is filled and checkValidation
                // runs. It is set back to true only after validation, so the order of these calls
                // matters.
                this.szenario.getEmpfehlungRentenProdukte().setNeedCleanup(false);


                // Button visibility follows the UI settings and is re-read on every update. A
                // settings change therefore shows on the next refresh.
                this.btnRenteKapitalErfassen.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();

                // Both group setters read this.szenario, so they must run after it is assigned at
                // the top of DataUpdated.
                this.setGroupBedarfsdeckung();
                this.setGroupProduktauswahl();
            }

            // Validation runs in both branches, including when no pension product was selected.
            this.checkValidation();

            // cleanup ohne Aufruf von checkValidation()
            this.szenario.getEmpfehlungRentenProdukte().setNeedCleanup(true);

            // Cleared only after validation and the cleanup flag, so any handler fired during
            // those steps returns at once.
            this.updating = false;
        }



        #region private Methods

        /// <summary>
        /// Builds one pair per product, each pair being a display text and its Rententyp. The text
        /// is looked up in the UI settings by the product variant of the customer's pension gap
        /// together with the pension type. The method is virtual, so a derived screen can replace
        /// it.
        /// </summary>
        protected virtual void setGroupBedarfsdeckung()
        {
            IListJN<KeyValuePair<string, Enum>> liste = new ListJN<KeyValuePair<string, Enum>>();

            foreach( VersorgungswegRente versorgungswegRente in this.szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList() )
            {
                // Riester products are left out of this list. The chart in setGroupProduktauswahl
                // still receives every product.
                if( versorgungswegRente.getRententyp() == Rententyp.RIESTER_RENTE )
                {
                    // For example, with three products of which one is RIESTER_RENTE, the list
                    // ends up with two pairs.
                    continue;
                }

                liste.add(new KeyValuePair<string, Enum>(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(base.Kunde.getSzenario().getVersorgungsluecke().getProduktVariante(), versorgungswegRente.getRententyp()), versorgungswegRente.getRententyp()));
            }
        }

        /// <summary>
        /// Each VersorgungswegRente is added to a list of IChartNettoRenditeAuswahlItem without a
        /// cast, so the type implements that interface.
        /// </summary>
        protected void setGroupProduktauswahl()
        {
            // A new list is built on every call, so the chart never keeps products from an earlier
            // update.
            IListJN<IChartNettoRenditeAuswahlItem> daten = new ListJN<IChartNettoRenditeAuswahlItem>();


            foreach( VersorgungswegRente versorgungswegRente in this.szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList() )
            {
                daten.add(versorgungswegRente);
            }


            // The chart receives the same product list as the table. It uses the current
            // comparison measure from the scenario.
            this.cylinderColumnChart3DNettoRendite1.setData(daten, false, this.szenario.getProduktauswahl());
        }

        #endregion

        #region Event handling

        /// <summary>
        /// Opens the detail analysis as a modal dialog for every recommended pension product; the
        /// list of capital products is passed empty.
        /// </summary>
        private void btnProduktanalyse_Click(object sender, EventArgs e)
        {
            DetailAnalyseRentenprodukte detailAnalyseRentenprodukte = new DetailAnalyseRentenprodukte(this.szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList(), new ListJN<VersorgungswegKapital>());

            detailAnalyseRentenprodukte.ShowDialog(this);
            // A form shown with ShowDialog is not disposed on close, so it is disposed here
            // explicitly.
            detailAnalyseRentenprodukte.Dispose();
        }

        private void Auswahl_Load(object sender, EventArgs e)
        {
            //prevent infinitely cycling focus by focus "leak"
            this.ActiveControl = btnProduktanalyse;

            // Chart setup is skipped when no application context exists.
            if (AppContextProvider.getApplicationContext() != null)
            {
                this.cylinderColumnChart3DNettoRendite1.setChart();
            }
        }

        /// <summary>
        /// Opens the product picker and, after OK, the entry dialog for the chosen product's type.
        /// The checks run in order: Riester, then the five company-pension types, then Basisrente.
        /// For example, a VersorgungsWegBAVPensionskasse opens ErfassungBAV. The handler is virtual
        /// and does not refresh the screen afterwards.
        /// </summary>
        protected virtual void btnBeitragsErfassung_Click(object sender, EventArgs e)
        {
            // Auswahl der anzupassenden Verträge
            Beitragserfassung beitragserfassung = new Beitragserfassung(this.szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList());

            DialogResult result = beitragserfassung.ShowDialog(this);

            beitragserfassung.Dispose();

            // Only OK continues to the entry dialogs. Cancel or close leaves the data untouched.
            if( result != DialogResult.OK )
            {
                return;
            }

            // Erfassung Beiträge
            if( beitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegRiester )
            {
                // The cast is needed because ErfassungRiester takes the concrete Riester type,
                // while the other entry dialogs get the product as returned.
                ErfassungRiester erfassungRiester = new ErfassungRiester((VersorgungsWegRiester) beitragserfassung.getVersorgungswegGewaehlt());

                erfassungRiester.ShowDialog(this);
            }
            else if( beitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBetrieblicheAltersVorsorge || beitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVUnterstuetzungskasse || beitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVPensionskasse || beitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVPensionsfonds || beitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVDirektzusage )
            {
                ErfassungBAV lErfassungBAV = new ErfassungBAV(beitragserfassung.getVersorgungswegGewaehlt(), true, true);

                lErfassungBAV.ShowDialog(this);
            }
            else if( beitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBasisrente )
            {
                ErfassungBasisrente lErfassungBasisrente = new ErfassungBasisrente(beitragserfassung.getVersorgungswegGewaehlt(), true, true, true, true, true, true, "InfoKuerzungsbetrag");

                lErfassungBasisrente.ShowDialog(this);
            }
            else
            {
                // Fallback for any chosen product that none of the type checks above matched.
                ErfassungPrivateRente erfassungPrivateRente = new ErfassungPrivateRente(beitragserfassung.getVersorgungswegGewaehlt(), true, true, true);

                erfassungPrivateRente.ShowDialog(this);
            }
        }

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            // components holds both binding sources, since InitializeComponent creates them with
            // this container.
            if( disposing && (this.components != null) )
            {
                this.components.Dispose();
            }
            // Only on the disposing path are the table and the binding source disposed by hand;
            // when disposing is false, only the base class cleanup runs.
            if (disposing)
            {
                bindingProdukteRentenleistung.Dispose();
                tabelleRentenleistungen1.Dispose();
            }
            base.Dispose(disposing);
        }


        /// <summary>
        /// Unlike btnBeitragsErfassung_Click, this uses a single entry dialog for every product
        /// type and refreshes the screen once that dialog closes.
        /// </summary>
        private void btnRenteKapitalErfassen_Click(object sender, EventArgs e)
        {
            // Auswahl der anzupassenden Verträge
            Beitragserfassung beitragserfassung = new Beitragserfassung(this.szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList());

            // The selection dialog is reused here with only its title changed. The chosen product
            // then goes to the default-values entry dialog instead of the contribution dialogs.
            beitragserfassung.lblTitel.Text = "Erfassung Ablaufleistung/Rente";

            DialogResult result = beitragserfassung.ShowDialog(this);

            beitragserfassung.Dispose();

            // Cancel returns before both the entry dialog and DataUpdated, so the screen is not
            // refreshed.
            if( result != DialogResult.OK )
            {
                return;
            }

            // globale Erfassung Rentenvorgaben
            ErfassungVorgabewerte erfassungVorgabewerte = new ErfassungVorgabewerte(beitragserfassung.getVersorgungswegGewaehlt(), true, true);

            erfassungVorgabewerte.ShowDialog(this);

            // The screen is refreshed after the entry dialog closes, whatever that dialog
            // returned.
            this.DataUpdated();
        }
        #endregion

        #region UI-Events


        /// <summary>
        /// Auswahl des Kriteriums für den Produktvergleich
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void cbProduktauswahl_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Value is null when the combo has no selected item. In that case the scenario is left
            // unchanged. Otherwise Value holds the enum Key of the bound pair, because ValueMember
            // is "Key".
            if( this.cbProduktauswahl.Value != null )
            {
                // The cast unboxes the enum Key of the selected pair. The constructor adds only
                // Produktvergleichsauswahl values, so the Key always has this type.
                this.szenario.setProduktauswahl((Produktvergleichsauswahl) this.cbProduktauswahl.Value);

                // When this event comes from the assignment inside DataUpdated, the call returns
                // at once. When the user changes the combo, the table and the chart are rebuilt
                // with the new measure.
                this.DataUpdated();
            }
        }

        /// <summary>
        /// Reads the measure from the scenario rather than from the combo. The two agree because
        /// every combo change is written to the scenario first.
        /// </summary>
        private void btnInfoProduktauswahl_Click(object sender, EventArgs e)
        {
            // Any measure other than WIRKUNGSGRAD shows the after-tax-return info.
            if( this.szenario.getProduktauswahl() == Produktvergleichsauswahl.WIRKUNGSGRAD )
            {
                this.openInfoBox("InfoEmpfehlungWirkungsgrad", "Wirkungsgrad", "Info Wirkungsgrad");
            }
            else
            {
                this.openInfoBox("InfoEmpfehlungNettorendite", "Rendite nach Steuer", "Info Rendite nach Steuer");
            }
        }

        private void infoHinweis_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoAuswahlNoetigerMaximalerSparbeitrag", "Nötiger/maximaler Sparbeitrag zur Bedarfsdeckung", "Nötiger/maximaler Sparbeitrag zur Bedarfsdeckung");

        }

        #endregion


        #endregion

        #region Attributes

        /// <summary>
        /// Re-entry flag that DataUpdated sets and clears. It is protected, so derived screens can
        /// check it in their own handlers.
        /// </summary>
        protected bool updating;
        /// <summary>
        /// Holds the customer's scenario, cast and stored anew on each DataUpdated call; it stays
        /// null until the first call.
        /// </summary>
        protected DRAMEVANSzenario szenario;
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.BindingSource bindingProdukteRentenleistung;
        protected UltraGroupBox grpDetailanalyse;
        private DetailButton btnProduktanalyse;
        private UltraLabel label4;
        protected UltraLabel Label14;
        protected UltraLabel Label15;
        protected UltraLabel Label16;
        private CalcButton btnBeitragsErfassung;
        protected UltraGroupBox grpInfoKeinProduktAusgewaehlt;
        private UltraLabel lblHinweisKeinProduktAusgewaehlt;
        protected CalcButton btnRenteKapitalErfassen;
        private UltraLabel label11;
        protected InfoButton btnInfoProduktauswahl;
        /// <summary>
        /// Its Value is the Produktvergleichsauswahl Key of the selected pair, or null when nothing
        /// is selected.
        /// </summary>
        protected UltraComboEditor cbProduktauswahl;
        public TabelleRentenleistungen tabelleRentenleistungen1;
        public UltraGroupBox grpProduktauswahl;
        protected UltraLabel label5;
        protected UltraPictureBox pcbUngeeignet;
        protected UltraPictureBox pcbBedingtGeeignet;
        protected UltraPictureBox pcbGeeignet;
        protected UltraPanel pnlAnlageLegende;
        protected UltraLabel lblErgebnisAnlagewuensche;
        private CylinderColumnChart3DNettoRendite cylinderColumnChart3DNettoRendite1;
        private InfoButton infoHinweis;
        private UltraLabel label1;
        /// <summary>
        /// Filled once in the constructor with the enum and text pairs that appear in
        /// cbProduktauswahl.
        /// </summary>
        private BindingSource bindingProduktauswahl;
        #endregion

        #region Component Designer generated code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            this.bindingProdukteRentenleistung = new System.Windows.Forms.BindingSource(this.components);
            this.grpProduktauswahl = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoHinweis = new Common_UI.ButtonControls.InfoButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.cylinderColumnChart3DNettoRendite1 = new Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DNettoRendite();
            this.pnlAnlageLegende = new Infragistics.Win.Misc.UltraPanel();
            this.lblErgebnisAnlagewuensche = new Infragistics.Win.Misc.UltraLabel();
            this.Label16 = new Infragistics.Win.Misc.UltraLabel();
            this.Label15 = new Infragistics.Win.Misc.UltraLabel();
            this.Label14 = new Infragistics.Win.Misc.UltraLabel();
            this.pcbGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBedingtGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbUngeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.btnInfoProduktauswahl = new Common_UI.ButtonControls.InfoButton();
            this.cbProduktauswahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingProduktauswahl = new System.Windows.Forms.BindingSource(this.components);
            this.btnRenteKapitalErfassen = new Common_UI.ButtonControls.CalcButton();
            this.btnBeitragsErfassung = new Common_UI.ButtonControls.CalcButton();
            this.tabelleRentenleistungen1 = new Common_UI.CustomControls.VorsorgeProdukte.TabelleRentenleistungen();
            this.grpDetailanalyse = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnProduktanalyse = new Common_UI.ButtonControls.DetailButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.grpInfoKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweisKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProdukteRentenleistung)).BeginInit();
            this.grpProduktauswahl.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).BeginInit();
            this.pnlAnlageLegende.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktauswahl)).BeginInit();
            this.grpDetailanalyse.SuspendLayout();
            this.grpInfoKeinProduktAusgewaehlt.SuspendLayout();
            this.SuspendLayout();
            // 
            // bindingProdukteRentenleistung
            // 
            this.bindingProdukteRentenleistung.DataSource = typeof(Common_Core.Model.SzenarioDaten.VersorgungswegRente);
            // 
            // grpProduktauswahl
            // 
            this.grpProduktauswahl.Controls.Add(this.infoHinweis);
            this.grpProduktauswahl.Controls.Add(this.label1);
            this.grpProduktauswahl.Controls.Add(this.cylinderColumnChart3DNettoRendite1);
            this.grpProduktauswahl.Controls.Add(this.pnlAnlageLegende);
            this.grpProduktauswahl.Controls.Add(this.label5);
            this.grpProduktauswahl.Controls.Add(this.label11);
            this.grpProduktauswahl.Controls.Add(this.btnInfoProduktauswahl);
            this.grpProduktauswahl.Controls.Add(this.cbProduktauswahl);
            this.grpProduktauswahl.Controls.Add(this.btnRenteKapitalErfassen);
            this.grpProduktauswahl.Controls.Add(this.btnBeitragsErfassung);
            this.grpProduktauswahl.Controls.Add(this.tabelleRentenleistungen1);
            this.grpProduktauswahl.Location = new System.Drawing.Point(19, 14);
            this.grpProduktauswahl.Name = "grpProduktauswahl";
            this.grpProduktauswahl.Size = new System.Drawing.Size(785, 490);
            this.grpProduktauswahl.TabIndex = 0;
            this.grpProduktauswahl.TabStop = false;
            this.grpProduktauswahl.Text = "Produktauswahl zur Bedarfsdeckung ";
            // 
            // infoHinweis
            // 
            this.infoHinweis.BackColor = System.Drawing.Color.Red;
            this.infoHinweis.ForeColor = System.Drawing.Color.Red;
            this.infoHinweis.Location = new System.Drawing.Point(725, 164);
            this.infoHinweis.Name = "infoHinweis";
            this.infoHinweis.Size = new System.Drawing.Size(22, 22);
            this.infoHinweis.TabIndex = 112;
            this.infoHinweis.TabStop = false;
            this.infoHinweis.Tag = "infoButton";
            this.infoHinweis.Text = "infoButton1";
            this.infoHinweis.Click += new System.EventHandler(this.infoHinweis_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(8, 164);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(717, 22);
            this.label1.TabIndex = 111;
            this.label1.Text = "Hinweis: Die Bruttobeiträge sind mit dem nötigen Sparbeitrag zur Bedarfsdeckung " +
    "bzw. mit dem maximalen Sparbeitrag vorbelegt.";
            // 
            // cylinderColumnChart3DNettoRendite1
            // 
            this.cylinderColumnChart3DNettoRendite1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.cylinderColumnChart3DNettoRendite1.Axis.PE = paintElement1;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cylinderColumnChart3DNettoRendite1.ColorModel.AlphaLevel = ((byte)(150));
            this.cylinderColumnChart3DNettoRendite1.Location = new System.Drawing.Point(3, 193);
            this.cylinderColumnChart3DNettoRendite1.Name = "cylinderColumnChart3DNettoRendite1";
            this.cylinderColumnChart3DNettoRendite1.Size = new System.Drawing.Size(588, 290);
            this.cylinderColumnChart3DNettoRendite1.TabIndex = 110;
            // 
            // pnlAnlageLegende
            // 
            // 
            // pnlAnlageLegende.ClientArea
            // 
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.lblErgebnisAnlagewuensche);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.Label16);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.Label15);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.Label14);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.pcbGeeignet);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.pcbBedingtGeeignet);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.pcbUngeeignet);
            this.pnlAnlageLegende.Location = new System.Drawing.Point(608, 326);
            this.pnlAnlageLegende.Name = "pnlAnlageLegende";
            this.pnlAnlageLegende.Size = new System.Drawing.Size(155, 130);
            this.pnlAnlageLegende.TabIndex = 109;
            // 
            // lblErgebnisAnlagewuensche
            // 
            this.lblErgebnisAnlagewuensche.AutoSize = true;
            this.lblErgebnisAnlagewuensche.Location = new System.Drawing.Point(3, 5);
            this.lblErgebnisAnlagewuensche.Name = "lblErgebnisAnlagewuensche";
            this.lblErgebnisAnlagewuensche.Size = new System.Drawing.Size(127, 13);
            this.lblErgebnisAnlagewuensche.TabIndex = 76;
            this.lblErgebnisAnlagewuensche.Text = "Ergebnis Anlagewünsche";
            // 
            // Label16
            // 
            this.Label16.BackColor = System.Drawing.Color.Transparent;
            this.Label16.Location = new System.Drawing.Point(39, 94);
            this.Label16.Name = "Label16";
            this.Label16.Size = new System.Drawing.Size(113, 32);
            this.Label16.TabIndex = 72;
            this.Label16.Text = "empfehlenswert";
            // 
            // Label15
            // 
            this.Label15.BackColor = System.Drawing.Color.Transparent;
            this.Label15.Location = new System.Drawing.Point(39, 62);
            this.Label15.Name = "Label15";
            this.Label15.Size = new System.Drawing.Size(97, 32);
            this.Label15.TabIndex = 71;
            this.Label15.Text = "eingeschränkt empfehlenswert";
            // 
            // Label14
            // 
            this.Label14.BackColor = System.Drawing.Color.Transparent;
            this.Label14.Location = new System.Drawing.Point(39, 27);
            this.Label14.Name = "Label14";
            this.Label14.Size = new System.Drawing.Size(105, 31);
            this.Label14.TabIndex = 70;
            this.Label14.Text = "nicht empfehlenswert";
            // 
            // pcbGeeignet
            // 
            this.pcbGeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.pcbGeeignet.Location = new System.Drawing.Point(5, 98);
            this.pcbGeeignet.Name = "pcbGeeignet";
            this.pcbGeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbGeeignet.TabIndex = 75;
            this.pcbGeeignet.TabStop = false;
            // 
            // pcbBedingtGeeignet
            // 
            this.pcbBedingtGeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.pcbBedingtGeeignet.Location = new System.Drawing.Point(5, 64);
            this.pcbBedingtGeeignet.Name = "pcbBedingtGeeignet";
            this.pcbBedingtGeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbBedingtGeeignet.TabIndex = 74;
            this.pcbBedingtGeeignet.TabStop = false;
            // 
            // pcbUngeeignet
            // 
            this.pcbUngeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.pcbUngeeignet.Location = new System.Drawing.Point(5, 30);
            this.pcbUngeeignet.Name = "pcbUngeeignet";
            this.pcbUngeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbUngeeignet.TabIndex = 73;
            this.pcbUngeeignet.TabStop = false;
            // 
            // label5
            // 
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.label5.Location = new System.Drawing.Point(614, 197);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(164, 22);
            this.label5.TabIndex = 108;
            this.label5.Text = "Beiträge/Renten anpassen?";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(8, 20);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(159, 23);
            this.label11.TabIndex = 107;
            this.label11.Text = "Produktvergleich mittels";
            // 
            // btnInfoProduktauswahl
            // 
            this.btnInfoProduktauswahl.BackColor = System.Drawing.Color.Red;
            this.btnInfoProduktauswahl.ForeColor = System.Drawing.Color.Red;
            this.btnInfoProduktauswahl.Location = new System.Drawing.Point(174, 20);
            this.btnInfoProduktauswahl.Name = "btnInfoProduktauswahl";
            this.btnInfoProduktauswahl.Size = new System.Drawing.Size(22, 22);
            this.btnInfoProduktauswahl.TabIndex = 106;
            this.btnInfoProduktauswahl.TabStop = false;
            this.btnInfoProduktauswahl.Tag = "infoButton";
            this.btnInfoProduktauswahl.Click += new System.EventHandler(this.btnInfoProduktauswahl_Click);
            // 
            // cbProduktauswahl
            // 
            this.cbProduktauswahl.DataSource = this.bindingProduktauswahl;
            this.cbProduktauswahl.DisplayMember = "Value";
            this.cbProduktauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbProduktauswahl.Location = new System.Drawing.Point(200, 20);
            this.cbProduktauswahl.Name = "cbProduktauswahl";
            this.cbProduktauswahl.Size = new System.Drawing.Size(160, 21);
            this.cbProduktauswahl.TabIndex = 105;
            this.cbProduktauswahl.ValueMember = "Key";
            this.cbProduktauswahl.ValueChanged += new System.EventHandler(this.cbProduktauswahl_SelectedIndexChanged);
            // 
            // bindingProduktauswahl
            // 
            this.bindingProduktauswahl.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // btnRenteKapitalErfassen
            // 
            this.btnRenteKapitalErfassen.BackColor = System.Drawing.Color.Blue;
            this.btnRenteKapitalErfassen.ForeColor = System.Drawing.Color.Blue;
            this.btnRenteKapitalErfassen.Location = new System.Drawing.Point(623, 253);
            this.btnRenteKapitalErfassen.Name = "btnRenteKapitalErfassen";
            this.btnRenteKapitalErfassen.Size = new System.Drawing.Size(151, 25);
            this.btnRenteKapitalErfassen.TabIndex = 77;
            this.btnRenteKapitalErfassen.TabStop = false;
            this.btnRenteKapitalErfassen.Tag = "calcButtonBig";
            this.btnRenteKapitalErfassen.Text = "Ablaufleistung/Rente";
            this.btnRenteKapitalErfassen.Click += new System.EventHandler(this.btnRenteKapitalErfassen_Click);
            // 
            // btnBeitragsErfassung
            // 
            this.btnBeitragsErfassung.BackColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.ForeColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.Location = new System.Drawing.Point(623, 222);
            this.btnBeitragsErfassung.Name = "btnBeitragsErfassung";
            this.btnBeitragsErfassung.Size = new System.Drawing.Size(151, 25);
            this.btnBeitragsErfassung.TabIndex = 2;
            this.btnBeitragsErfassung.TabStop = false;
            this.btnBeitragsErfassung.Tag = "calcButtonBig";
            this.btnBeitragsErfassung.Text = "Beitragsvorgabe";
            this.btnBeitragsErfassung.Click += new System.EventHandler(this.btnBeitragsErfassung_Click);
            // 
            // tabelleRentenleistungen1
            // 
            this.tabelleRentenleistungen1.BackColor = System.Drawing.Color.White;
            this.tabelleRentenleistungen1.Location = new System.Drawing.Point(11, 51);
            this.tabelleRentenleistungen1.Name = "tabelleRentenleistungen1";
            this.tabelleRentenleistungen1.Size = new System.Drawing.Size(763, 109);
            this.tabelleRentenleistungen1.TabIndex = 0;
            this.tabelleRentenleistungen1.TabStop = false;
            this.tabelleRentenleistungen1.Tag = "ignore";
            // 
            // grpDetailanalyse
            // 
            this.grpDetailanalyse.Controls.Add(this.btnProduktanalyse);
            this.grpDetailanalyse.Controls.Add(this.label4);
            this.grpDetailanalyse.Location = new System.Drawing.Point(19, 510);
            this.grpDetailanalyse.Name = "grpDetailanalyse";
            this.grpDetailanalyse.Size = new System.Drawing.Size(785, 51);
            this.grpDetailanalyse.TabIndex = 2;
            this.grpDetailanalyse.TabStop = false;
            this.grpDetailanalyse.Text = "Detailanalysen zu den Produkten ";
            // 
            // btnProduktanalyse
            // 
            this.btnProduktanalyse.BackColor = System.Drawing.Color.Green;
            this.btnProduktanalyse.ForeColor = System.Drawing.Color.Green;
            this.btnProduktanalyse.Location = new System.Drawing.Point(608, 15);
            this.btnProduktanalyse.Name = "btnProduktanalyse";
            this.btnProduktanalyse.Size = new System.Drawing.Size(151, 25);
            this.btnProduktanalyse.TabIndex = 3;
            this.btnProduktanalyse.TabStop = false;
            this.btnProduktanalyse.Tag = "detailButtonBig";
            this.btnProduktanalyse.Text = "Produktanalysen";
            this.btnProduktanalyse.Click += new System.EventHandler(this.btnProduktanalyse_Click);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(7, 15);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(563, 25);
            this.label4.TabIndex = 1;
            this.label4.Text = "Produktanalysen zum Beitrags- und Rentenverlauf über die gesamte Anspar- und Leis" +
    "tungsphase";
            // 
            // grpInfoKeinProduktAusgewaehlt
            // 
            this.grpInfoKeinProduktAusgewaehlt.Controls.Add(this.lblHinweisKeinProduktAusgewaehlt);
            this.grpInfoKeinProduktAusgewaehlt.Location = new System.Drawing.Point(19, 14);
            this.grpInfoKeinProduktAusgewaehlt.Name = "grpInfoKeinProduktAusgewaehlt";
            this.grpInfoKeinProduktAusgewaehlt.Size = new System.Drawing.Size(785, 51);
            this.grpInfoKeinProduktAusgewaehlt.TabIndex = 52;
            this.grpInfoKeinProduktAusgewaehlt.TabStop = false;
            this.grpInfoKeinProduktAusgewaehlt.Text = "Hinweis";
            // 
            // lblHinweisKeinProduktAusgewaehlt
            // 
            this.lblHinweisKeinProduktAusgewaehlt.AutoSize = true;
            this.lblHinweisKeinProduktAusgewaehlt.Location = new System.Drawing.Point(8, 22);
            this.lblHinweisKeinProduktAusgewaehlt.Name = "lblHinweisKeinProduktAusgewaehlt";
            this.lblHinweisKeinProduktAusgewaehlt.Size = new System.Drawing.Size(328, 13);
            this.lblHinweisKeinProduktAusgewaehlt.TabIndex = 0;
            this.lblHinweisKeinProduktAusgewaehlt.Text = "Es wurde auf der Maske \'Anlagewünsche\' kein Produkt ausgewählt.";
            // 
            // Auswahl
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.grpProduktauswahl);
            this.Controls.Add(this.grpInfoKeinProduktAusgewaehlt);
            this.Controls.Add(this.grpDetailanalyse);
            this.Name = "Auswahl";
            this.Size = new System.Drawing.Size(821, 623);
            this.Load += new System.EventHandler(this.Auswahl_Load);
            ((System.ComponentModel.ISupportInitialize)(this.bindingProdukteRentenleistung)).EndInit();
            this.grpProduktauswahl.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).EndInit();
            this.pnlAnlageLegende.ResumeLayout(false);
            this.pnlAnlageLegende.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktauswahl)).EndInit();
            this.grpDetailanalyse.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.PerformLayout();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
