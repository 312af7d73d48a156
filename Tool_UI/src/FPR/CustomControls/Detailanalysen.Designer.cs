using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
namespace Tool_UI.FPR.CustomControls
{
    public class Detailanalysen : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary> 
        private readonly VersorgungsWegBasisrente versorgungswegBasisrente;
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraGroupBox gbLeistungBasisrente;
        protected Infragistics.Win.Misc.UltraLabel lblVerzoegerterBeginnAusfinanzierung;
        private Common_UI.ButtonControls.DetailButton detailButton1;

        public Detailanalysen()
        {
            InitializeComponent();
            base.setVisualStyle();
            this.registerKeyEventHandler(this);
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null) return;

            var fprSzenario = (Tool_Core.FPR.Model.SzenarioDaten.FPRSzenario)Kunde.getSzenario();
            this.versorgungswegBasisrente = fprSzenario.getVersorgungsWegBasisrente();

        }

        private void detailButton1_Click(object sender, System.EventArgs e)
        {
            IListJN<VersorgungswegRente> rentenListe = new ListJN<VersorgungswegRente>();
            rentenListe.add(versorgungswegBasisrente);
            Common_UI.ApplicationFrames.DetailAnalyseRentenprodukte detailAnalyseRentenprodukte =
                new Common_UI.ApplicationFrames.DetailAnalyseRentenprodukte(rentenListe, false, true, "Rendite nach Steuer", " (und Sozialversicherung)", true, new ListJN<VersorgungswegKapital>(), false, true, true);
            detailAnalyseRentenprodukte.ShowDialog(this);
            detailAnalyseRentenprodukte.Dispose();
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
            this.gbLeistungBasisrente = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblVerzoegerterBeginnAusfinanzierung = new Infragistics.Win.Misc.UltraLabel();
            this.detailButton1 = new Common_UI.ButtonControls.DetailButton();
            this.gbLeistungBasisrente.SuspendLayout();
            this.SuspendLayout();
            // 
            // gbLeistungBasisrente
            // 
            this.gbLeistungBasisrente.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.gbLeistungBasisrente.Controls.Add(this.detailButton1);
            this.gbLeistungBasisrente.Controls.Add(this.lblVerzoegerterBeginnAusfinanzierung);
            this.gbLeistungBasisrente.Location = new System.Drawing.Point(0, 0);
            this.gbLeistungBasisrente.Name = "gbLeistungBasisrente";
            this.gbLeistungBasisrente.Size = new System.Drawing.Size(717, 59);
            this.gbLeistungBasisrente.TabIndex = 337;
            this.gbLeistungBasisrente.TabStop = false;
            this.gbLeistungBasisrente.Text = "Detailanalysen";
            // 
            // lblVerzoegerterBeginnAusfinanzierung
            // 
            this.lblVerzoegerterBeginnAusfinanzierung.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblVerzoegerterBeginnAusfinanzierung.Location = new System.Drawing.Point(6, 24);
            this.lblVerzoegerterBeginnAusfinanzierung.Name = "lblVerzoegerterBeginnAusfinanzierung";
            this.lblVerzoegerterBeginnAusfinanzierung.Size = new System.Drawing.Size(650, 22);
            this.lblVerzoegerterBeginnAusfinanzierung.TabIndex = 348;
            this.lblVerzoegerterBeginnAusfinanzierung.Text = "Produktanalysen zum Beitrags- und Rentenverlauf über die gesamte Anspar- und Leist" +
                "ungsphase";
            // 
            // detailButton1
            // 
            this.detailButton1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.detailButton1.BackColor = System.Drawing.Color.Green;
            this.detailButton1.ForeColor = System.Drawing.Color.Green;
            this.detailButton1.Location = new System.Drawing.Point(561, 23);
            this.detailButton1.Name = "detailButton1";
            this.detailButton1.Size = new System.Drawing.Size(151, 25);
            this.detailButton1.TabIndex = 349;
            this.detailButton1.TabStop = false;
            this.detailButton1.Tag = "detailButtonBig";
            this.detailButton1.Text = "Produktanalysen";
            this.detailButton1.Click += new System.EventHandler(this.detailButton1_Click);
            // 
            // Detailanalysen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.gbLeistungBasisrente);
            this.Name = "Detailanalysen";
            this.Size = new System.Drawing.Size(717, 59);
            this.gbLeistungBasisrente.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}
