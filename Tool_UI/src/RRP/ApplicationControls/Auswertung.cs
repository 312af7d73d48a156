/*
 * Provides report settings for a pension scenario by extending a shared evaluation control,
 * swapping in its own tables view and adding recommendation and information group boxes. The
 * constructor builds the designer layout, replaces the tables control and, for one program
 * identifier, relabels the date caption. initAuswertung fills the document name, consultation date
 * and product checkboxes from the customer's scenario. When the tariff finder is enabled, each
 * tariff checkbox is enabled only if the finder returns tariffs whose weightings sum to exactly 1.
 * setPrintSettingsDetails adds both new group boxes to the base print settings, and the date
 * editor writes back to the scenario on validation.
 */
using System.ComponentModel;
using Infragistics.Win;

namespace Tool_UI.RRP.ApplicationControls
{
	public class Auswertung : Common_UI.ApplicationControls.Auswertung
	{
		private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktalternativen;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseKlassischeRente;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseBasisrente;
        private Infragistics.Win.Misc.UltraGroupBox grpEmpfehlung;
        private Infragistics.Win.Misc.UltraGroupBox grpInformation;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkInfoHinweis;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor Beratungsdatum;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraPanel pnlBasisrente;
        private Infragistics.Win.Misc.UltraPanel pnlUeberschrift;
        private Infragistics.Win.Misc.UltraPanel pnlPrivateRente;
        private Infragistics.Win.Misc.UltraPanel pnlProduktvergleich;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrenteTarife;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateRenteTarife;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        public Auswertung()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
            // Runs after InitializeComponent because it removes the base's auswertungTabellen1
            // from utabTabellen, so both must already exist.
            loadCustomAuswertung();
            setVisualStyle();

            // Without an application context the constructor stops here, so label3 keeps its
            // designer caption "Analyse vom".
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            //Überschriften anpassen
            if (Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Common_Base_Calc.Types.Enums.Programmkennung.CSBCONNECT)
            {
                label3.Text = "Beratung vom";
            }
       }

        protected override void initAuswertung()
        {
            base.initAuswertung();

            // The cast assumes the scenario is a RuerupSzenario; any other scenario type throws
            // InvalidCastException.
            Tool_Core.Ruerup.Model.SzenarioDaten.RuerupSzenario ruerupSzenario = (Tool_Core.Ruerup.Model.SzenarioDaten.RuerupSzenario)this.Kunde.getSzenario();

            this.TextGenerator = this.getTXTextGenReport();
            // Joins name, first name, a fixed tool label and the calculation date with
            // underscores, e.g. "Muster_Anna_Basisrenten-Rechner_" followed by the short date.
            this.DocumentName = this.Kunde.getInteressent().getName() + "_" + this.Kunde.getInteressent().getVorname() + "_Basisrenten-Rechner" + "_" + Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            this.Beratungsdatum.Value = this.Kunde.getSzenario().getBeratungsDatum().getDateTime();

            // Both the application setting and the user's custom setting must allow the tariff
            // finder; otherwise the else branch hides the tariff column.
            if (Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder()
                && Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv())
            {
                this.chkProduktAnalyseBasisrente.Text = ruerupSzenario.getVersorgungsWegBasisrente().getProdukt();
                this.chkProduktAnalyseKlassischeRente.Text = ruerupSzenario.getVersorgungswegKlassischeRente().getProdukt();
                this.pnlUeberschrift.Visible = true;
                // At width 217 the product checkboxes end at x=239, which leaves room for the
                // header labels at 196 and 271 and the tariff checkboxes at 293.
                this.chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(217, 22);
                this.chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(217, 22);
                this.chkProduktalternativen.Size = new System.Drawing.Size(217, 22);
                chkBasisrenteTarife.Visible = true;
                chkPrivateRenteTarife.Visible = true;

                // Queries the finder for basic-pension tariffs only; the same lookup is repeated
                // below for the private pension type.
                ZaldeNor.Tariffinder.Input.IInputTarifFinder iInputTarifFinder = new Common_Core.Model.Adapter.Tariffinder.Input.InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Common_Base_Calc.Types.Enums.Rententyp.basisrente, false);
                Common_Core.Model.Adapter.Tariffinder.TariffinderService tariffinderService = new Common_Core.Model.Adapter.Tariffinder.TariffinderService(iInputTarifFinder);

                // The weighting test is an exact decimal comparison. Weights summing to 0.9
                // disable and uncheck the box even when the tariff list is non-empty, and only a
                // sum of exactly 1.0 enables and checks it.
                if (tariffinderService.getOutputTarifFinder().getTarifListe().size() <= 0 || ruerupSzenario.getTariffinderTarife().getSummeGewichtung(Common_Base_Calc.Types.Enums.Rententyp.basisrente) != 1.0m)
                {
                    chkBasisrenteTarife.Enabled = false;
                    chkBasisrenteTarife.Checked = false;
                }
                else
                {
                    chkBasisrenteTarife.Enabled = true;
                    chkBasisrenteTarife.Checked = true;
                }

                // A new input and service are built because each service is tied to the single
                // pension type it was created with.
                iInputTarifFinder = new Common_Core.Model.Adapter.Tariffinder.Input.InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Common_Base_Calc.Types.Enums.Rententyp.rente, false);
                tariffinderService = new Common_Core.Model.Adapter.Tariffinder.TariffinderService(iInputTarifFinder);

                if (tariffinderService.getOutputTarifFinder().getTarifListe().size() <= 0 || ruerupSzenario.getTariffinderTarife().getSummeGewichtung(Common_Base_Calc.Types.Enums.Rententyp.rente) != 1.0m)
                {
                    chkPrivateRenteTarife.Enabled = false;
                    chkPrivateRenteTarife.Checked = false;
                }
                else
                {
                    chkPrivateRenteTarife.Enabled = true;
                    chkPrivateRenteTarife.Checked = true;
                }
            }
            else
            {
                // Without the finder the checkboxes widen to 285 and end at x=307, past x=293
                // where the hidden tariff column sits. The tariff boxes are therefore unchecked as
                // well as hidden.
                this.pnlUeberschrift.Visible = false;
                this.chkProduktAnalyseBasisrente.Text = "Produktanalyse " + ruerupSzenario.getVersorgungsWegBasisrente().getProdukt();
                this.chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(285, 22);
                this.chkProduktAnalyseKlassischeRente.Text = "Produktanalyse " + ruerupSzenario.getVersorgungswegKlassischeRente().getProdukt();
                this.chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(285, 22);
                this.chkProduktalternativen.Size = new System.Drawing.Size(285, 22);
                chkBasisrenteTarife.Visible = false;
                chkBasisrenteTarife.Checked = false;
                chkPrivateRenteTarife.Visible = false;
                chkPrivateRenteTarife.Checked = false;
            }
        }

        /// <summary>
        /// The base settings are gathered first, then the two group boxes this control adds, in
        /// that order.
        /// </summary>
        protected override void setPrintSettingsDetails()
        {
            base.setPrintSettingsDetails();
            getPrintSettingsDetailsFromGroupbox(grpEmpfehlung);
            getPrintSettingsDetailsFromGroupbox(grpInformation);
        }

        private void loadCustomAuswertung()
        {
            // The base control is removed before the field is reassigned, so the tab holds only
            // the new instance. Base code that reads auswertungTabellen1 then sees the
            // replacement.
            this.utabTabellen.Controls.Remove(this.auswertungTabellen1);

            this.auswertungTabellen1 = new Tool_UI.RRP.Auswertung.AuswertungTabellen();
            this.auswertungTabellen1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.utabTabellen.Controls.Add(this.auswertungTabellen1);
        }

        private Tool_Print.RRP.Print.TXTextGenReport getTXTextGenReport()
        {
            return new Tool_Print.RRP.Print.TXTextGenReport();
        }

        private void Beratungsdatum_Validated(object sender, System.EventArgs e)
        {
            // Parses the editor's text rather than its Value and stores the result on the
            // scenario. initAuswertung loads this same field into the editor.
            this.Kunde.getSzenario().setBeratungsDatum(EvraRia.Util.DateTimeJN.tryParse(Beratungsdatum.Text));
        }

		/// <summary>
		/// components owns ultraFlowLayoutManager1, which the designer created with
		/// this.components, so it is disposed here before the base control.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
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
            this.chkProduktalternativen = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseKlassischeRente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseBasisrente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpEmpfehlung = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlUeberschrift = new Infragistics.Win.Misc.UltraPanel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBasisrente = new Infragistics.Win.Misc.UltraPanel();
            this.chkBasisrenteTarife = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlPrivateRente = new Infragistics.Win.Misc.UltraPanel();
            this.chkPrivateRenteTarife = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlProduktvergleich = new Infragistics.Win.Misc.UltraPanel();
            this.grpInformation = new Infragistics.Win.Misc.UltraGroupBox();
            this.Beratungsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.chkInfoHinweis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).BeginInit();
            this.grpInhalte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
            this.grpDruckoptionen.SuspendLayout();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktalternativen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseKlassischeRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpEmpfehlung)).BeginInit();
            this.grpEmpfehlung.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlUeberschrift.ClientArea.SuspendLayout();
            this.pnlUeberschrift.SuspendLayout();
            this.pnlBasisrente.ClientArea.SuspendLayout();
            this.pnlBasisrente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteTarife)).BeginInit();
            this.pnlPrivateRente.ClientArea.SuspendLayout();
            this.pnlPrivateRente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteTarife)).BeginInit();
            this.pnlProduktvergleich.ClientArea.SuspendLayout();
            this.pnlProduktvergleich.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpInformation)).BeginInit();
            this.grpInformation.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkInfoHinweis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.grpEmpfehlung);
            this.utabReport.Controls.Add(this.grpInformation);
            this.utabReport.Controls.SetChildIndex(this.grpInformation, 0);
            this.utabReport.Controls.SetChildIndex(this.grpEmpfehlung, 0);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
            // 
            // chkProduktalternativen
            // 
            this.chkProduktalternativen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktalternativen.Checked = true;
            this.chkProduktalternativen.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktalternativen.Location = new System.Drawing.Point(22, 0);
            this.chkProduktalternativen.Name = "chkProduktalternativen";
            this.chkProduktalternativen.Size = new System.Drawing.Size(217, 22);
            this.chkProduktalternativen.TabIndex = 20;
            this.chkProduktalternativen.Text = "Produktvergleich";
            // 
            // chkProduktAnalyseKlassischeRente
            // 
            this.chkProduktAnalyseKlassischeRente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseKlassischeRente.Checked = true;
            this.chkProduktAnalyseKlassischeRente.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseKlassischeRente.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseKlassischeRente.Name = "chkProduktAnalyseKlassischeRente";
            this.chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseKlassischeRente.TabIndex = 19;
            this.chkProduktAnalyseKlassischeRente.Text = "Produktanalyse private Rente";
            //
            // chkProduktAnalyseBasisrente
            //
            this.chkProduktAnalyseBasisrente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseBasisrente.Checked = true;
            this.chkProduktAnalyseBasisrente.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseBasisrente.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseBasisrente.Name = "chkProduktAnalyseBasisrente";
            this.chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseBasisrente.TabIndex = 17;
            this.chkProduktAnalyseBasisrente.Text = "Produktanalyse Basisrente";

            // 
            // grpEmpfehlung
            // 
            this.grpEmpfehlung.Controls.Add(this.flowLayoutPanel1);
            this.grpEmpfehlung.Location = new System.Drawing.Point(390, 6);
            this.grpEmpfehlung.Name = "grpEmpfehlung";
            this.grpEmpfehlung.Size = new System.Drawing.Size(374, 190);
            this.grpEmpfehlung.TabIndex = 59;
            this.grpEmpfehlung.Text = "Empfehlung";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlUeberschrift);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBasisrente);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPrivateRente);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlProduktvergleich);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 25);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(374, 115);
            this.flowLayoutPanel1.TabIndex = 24;
            // 
            // pnlUeberschrift
            // 
            // 
            // pnlUeberschrift.ClientArea
            // 
            this.pnlUeberschrift.ClientArea.Controls.Add(this.label5);
            this.pnlUeberschrift.ClientArea.Controls.Add(this.label4);
            this.pnlUeberschrift.Location = new System.Drawing.Point(2, 4);
            this.pnlUeberschrift.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlUeberschrift.Name = "pnlUeberschrift";
            this.pnlUeberschrift.Size = new System.Drawing.Size(371, 22);
            this.pnlUeberschrift.TabIndex = 23;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(271, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(56, 22);
            this.label5.TabIndex = 47;
            this.label5.Text = "Tarife";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(196, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(69, 22);
            this.label4.TabIndex = 46;
            this.label4.Text = "Analyse";
            // 
            // pnlBasisrente
            // 
            // 
            // pnlBasisrente.ClientArea
            // 
            this.pnlBasisrente.ClientArea.Controls.Add(this.chkBasisrenteTarife);
            this.pnlBasisrente.ClientArea.Controls.Add(this.chkProduktAnalyseBasisrente);
            this.pnlBasisrente.Location = new System.Drawing.Point(2, 30);
            this.pnlBasisrente.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlBasisrente.Name = "pnlBasisrente";
            this.pnlBasisrente.Size = new System.Drawing.Size(371, 22);
            this.pnlBasisrente.TabIndex = 22;
            // 
            // chkBasisrenteTarife
            // 
            this.chkBasisrenteTarife.Location = new System.Drawing.Point(293, 0);
            this.chkBasisrenteTarife.Name = "chkBasisrenteTarife";
            this.chkBasisrenteTarife.Size = new System.Drawing.Size(22, 22);
            this.chkBasisrenteTarife.TabIndex = 25;
            // 
            // pnlPrivateRente
            // 
            // 
            // pnlPrivateRente.ClientArea
            // 
            this.pnlPrivateRente.ClientArea.Controls.Add(this.chkPrivateRenteTarife);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.chkProduktAnalyseKlassischeRente);
            this.pnlPrivateRente.Location = new System.Drawing.Point(2, 56);
            this.pnlPrivateRente.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlPrivateRente.Name = "pnlPrivateRente";
            this.pnlPrivateRente.Size = new System.Drawing.Size(371, 22);
            this.pnlPrivateRente.TabIndex = 22;
            // 
            // chkPrivateRenteTarife
            // 
            this.chkPrivateRenteTarife.Location = new System.Drawing.Point(293, 0);
            this.chkPrivateRenteTarife.Name = "chkPrivateRenteTarife";
            this.chkPrivateRenteTarife.Size = new System.Drawing.Size(22, 22);
            this.chkPrivateRenteTarife.TabIndex = 24;
            // 
            // pnlProduktvergleich
            // 
            // 
            // pnlProduktvergleich.ClientArea
            // 
            this.pnlProduktvergleich.ClientArea.Controls.Add(this.chkProduktalternativen);
            this.pnlProduktvergleich.Location = new System.Drawing.Point(2, 82);
            this.pnlProduktvergleich.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlProduktvergleich.Name = "pnlProduktvergleich";
            this.pnlProduktvergleich.Size = new System.Drawing.Size(371, 22);
            this.pnlProduktvergleich.TabIndex = 21;
            // 
            // grpInformation
            // 
            this.grpInformation.Controls.Add(this.Beratungsdatum);
            this.grpInformation.Controls.Add(this.label3);
            this.grpInformation.Controls.Add(this.chkInfoHinweis);
            this.grpInformation.Location = new System.Drawing.Point(390, 216);
            this.grpInformation.Name = "grpInformation";
            this.grpInformation.Size = new System.Drawing.Size(374, 190);
            this.grpInformation.TabIndex = 58;
            this.grpInformation.Text = "Informationen und Hinweise";
            // 
            // Beratungsdatum
            // 
            this.Beratungsdatum.Location = new System.Drawing.Point(235, 59);
            this.Beratungsdatum.Name = "Beratungsdatum";
            this.Beratungsdatum.Size = new System.Drawing.Size(96, 21);
            this.Beratungsdatum.TabIndex = 44;
            this.Beratungsdatum.Validated += new System.EventHandler(this.Beratungsdatum_Validated);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(24, 59);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(124, 19);
            this.label3.TabIndex = 43;
            this.label3.Text = "Analyse vom";
            // 
            // chkInfoHinweis
            // 
            this.chkInfoHinweis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkInfoHinweis.Checked = true;
            this.chkInfoHinweis.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkInfoHinweis.Location = new System.Drawing.Point(22, 29);
            this.chkInfoHinweis.Name = "chkInfoHinweis";
            this.chkInfoHinweis.Size = new System.Drawing.Size(285, 19);
            this.chkInfoHinweis.TabIndex = 38;
            this.chkInfoHinweis.Text = "Dokumentation der prognostizierten Werte";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // Auswertung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Name = "Auswertung";
            ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).EndInit();
            this.grpInhalte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
            this.grpDruckoptionen.ResumeLayout(false);
            this.utabBeratungsprotokoll.ResumeLayout(false);
            this.utabTabellen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.utabReport.ResumeLayout(false);
            this.utabReport.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktalternativen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseKlassischeRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpEmpfehlung)).EndInit();
            this.grpEmpfehlung.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlUeberschrift.ClientArea.ResumeLayout(false);
            this.pnlUeberschrift.ResumeLayout(false);
            this.pnlBasisrente.ClientArea.ResumeLayout(false);
            this.pnlBasisrente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteTarife)).EndInit();
            this.pnlPrivateRente.ClientArea.ResumeLayout(false);
            this.pnlPrivateRente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteTarife)).EndInit();
            this.pnlProduktvergleich.ClientArea.ResumeLayout(false);
            this.pnlProduktvergleich.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpInformation)).EndInit();
            this.grpInformation.ResumeLayout(false);
            this.grpInformation.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkInfoHinweis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }
		#endregion
	}
}
