using Common_Core.Model.SzenarioDaten;
using Tool_Core.Ruerup.Model.SzenarioDaten;
namespace Tool_UI.RRP.Auswertung
{
    public class AuswertungTabellen : Common_UI.Auswertung.AuswertungTabellenBase
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateLeistungsphase;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateAnsparphase;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrenteLeistungsphase;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel2;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrenteAnsparphase;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;


        public AuswertungTabellen()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Initialisiert das Control: setzt Texte und Bindungen der Checkboxen für die Analysen der Vorsorgeprodukte
        /// und blendet die Checkboxen der privaten Rente nur ein, wenn eine solche vorhanden ist.
        /// </summary>
        protected override void customInitialization()
        {
            base.customInitialization();

            VersorgungsWegBasisrente versorgungsWegBasisrente = getVersorgungsWegBasisrente();
            VersorgungswegKlassischeRente versorgungswegKlassischeRente = getVersorgungswegKlassischeRente();

            Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Text = versorgungsWegBasisrente.getProdukt() + " - Ansparphase";
            Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Text = versorgungsWegBasisrente.getProdukt() + " - Leistungsphase";

            this.setBindings(this.chkBasisrenteAnsparphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE"));
            this.setBindings(this.chkBasisrenteLeistungsphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE"));

            if (versorgungswegKlassischeRente != null)
            {
                this.chkPrivateAnsparphase.Visible = true;
                this.chkPrivateLeistungsphase.Visible = true;

                Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Text = versorgungswegKlassischeRente.getProdukt() + " - Ansparphase";
                Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Text = versorgungswegKlassischeRente.getProdukt() + " - Leistungsphase";

                this.setBindings(this.chkPrivateAnsparphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE"));
                this.setBindings(this.chkPrivateLeistungsphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE"));
            }
            else
            {
                this.chkPrivateAnsparphase.Visible = false;
                this.chkPrivateLeistungsphase.Visible = false;
            }
        }


        /// <summary>
        /// Gets the VersorgungswegKlassischeRente
        /// </summary>
        /// <returns>the VersorgungswegKlassischeRente</returns>
        protected virtual VersorgungswegKlassischeRente getVersorgungswegKlassischeRente()
        {
            var ruerupSzenario = (RuerupSzenario)Kunde.getSzenario();
            return ruerupSzenario.getVersorgungswegKlassischeRente();
        }


        /// <summary>
        /// Gets the VersorgungsWegBasisrente
        /// </summary>
        /// <returns>the VersorgungsWegBasisrente</returns>
        protected virtual VersorgungsWegBasisrente getVersorgungsWegBasisrente()
        {
            var ruerupSzenario = (RuerupSzenario)Kunde.getSzenario();
            return ruerupSzenario.getVersorgungsWegBasisrente();
        }


        /// <summary> 
        /// Bereinigen aller verwendeten Ressourcen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.chkPrivateLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkPrivateAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBasisrenteLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.chkBasisrenteAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
            this.grpDruckoptionen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).BeginInit();
            this.grpAnalysenVorsorgeprodukte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteLeistungsphase)).BeginInit();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // grpDruckoptionen
            // 
            this.grpDruckoptionen.Location = new System.Drawing.Point(18, 410);
            this.grpDruckoptionen.Size = new System.Drawing.Size(356, 46);
            // 
            // btnTabellenAnzeigen
            // 
            this.btnTabellenAnzeigen.Location = new System.Drawing.Point(98, 471);
            // 
            // grpAnalysenVorsorgeprodukte
            // 
            this.grpAnalysenVorsorgeprodukte.Controls.Add(this.flowLayoutPanel2);

            // 
            // grpVersorgungsAlter
            // 
            this.grpVersorgungsAlter.Visible = false;
            // 
            // chkPrivateLeistungsphase
            // 
            this.chkPrivateLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkPrivateLeistungsphase.Location = new System.Drawing.Point(15, 73);
            this.chkPrivateLeistungsphase.Name = "chkPrivateLeistungsphase";
            this.chkPrivateLeistungsphase.Size = new System.Drawing.Size(322, 19);
            this.chkPrivateLeistungsphase.TabIndex = 23;
            this.chkPrivateLeistungsphase.Text = "chkPrivateLeistungsphase";
            // 
            // chkPrivateAnsparphase
            // 
            this.chkPrivateAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkPrivateAnsparphase.Location = new System.Drawing.Point(15, 50);
            this.chkPrivateAnsparphase.Name = "chkPrivateAnsparphase";
            this.chkPrivateAnsparphase.Size = new System.Drawing.Size(322, 19);
            this.chkPrivateAnsparphase.TabIndex = 22;
            this.chkPrivateAnsparphase.Text = "chkPrivateAnsparphase";
            // 
            // chkBasisrenteLeistungsphase
            // 
            this.chkBasisrenteLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBasisrenteLeistungsphase.Location = new System.Drawing.Point(15, 27);
            this.chkBasisrenteLeistungsphase.Name = "chkBasisrenteLeistungsphase";
            this.chkBasisrenteLeistungsphase.Size = new System.Drawing.Size(322, 19);
            this.chkBasisrenteLeistungsphase.TabIndex = 17;
            this.chkBasisrenteLeistungsphase.Text = "chkBasisrenteLeistungsphase";
            // 
            // flowLayoutPanel2
            // 
            // 
            // flowLayoutPanel2.ClientArea
            // 
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBasisrenteAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBasisrenteLeistungsphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkPrivateAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkPrivateLeistungsphase);
            this.flowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel2.Location = new System.Drawing.Point(3, 16);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Padding = new System.Windows.Forms.Padding(20, 20, 0, 0);
            this.flowLayoutPanel2.Size = new System.Drawing.Size(350, 368);
            this.flowLayoutPanel2.TabIndex = 1;
            // 
            // chkBasisrenteAnsparphase
            // 
            this.chkBasisrenteAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBasisrenteAnsparphase.Location = new System.Drawing.Point(15, 4);
            this.chkBasisrenteAnsparphase.Name = "chkBasisrenteAnsparphase";
            this.chkBasisrenteAnsparphase.Size = new System.Drawing.Size(322, 19);
            this.chkBasisrenteAnsparphase.TabIndex = 16;
            this.chkBasisrenteAnsparphase.Text = "chkBasisrenteAnsparphase";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel2.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.Margins.Left = 10;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // AuswertungTabellen
            // 
            this.Name = "AuswertungTabellen";
            this.Size = new System.Drawing.Size(720, 482);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
            this.grpDruckoptionen.ResumeLayout(false);
            this.grpDruckoptionen.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).EndInit();
            this.grpAnalysenVorsorgeprodukte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteLeistungsphase)).EndInit();
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
