/*
 * Provides a table-selection control that adds ten check boxes for annuity and fund products, each
 * in a saving or payout phase, to the shared evaluation-tables base. customInitialization reads
 * the current customer's scenario and its table data and resets the selections. It then sets each
 * entry's visibility, selection and caption from the chosen pension product, the payout type and
 * the product variant, and finally binds every check box to its entry.
 * istMindestensEinEintragSelektiert reads the same data object before deferring to the base check.
 * Both methods expect the scenario's table data to be an AuswertungTabellenDataASt.
 */
using Common_Base_Calc.Types.Enums;

using Tool_Core.ASt.Model.SzenarioDaten;
using Infragistics.Win.UltraWinEditors;

namespace Tool_UI.ASt.Auswertung
{
    public class AuswertungTabellen : Common_UI.Auswertung.AuswertungTabellenBase
    {
        /// <summary>
        /// Owns ultraFlowLayoutManager1 and is disposed in Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// The check boxes are paired one-to-one with data entries of matching names in
        /// customInitialization, which sets their visibility, selection and text through
        /// setBindings.
        /// </summary>
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateRenteLeistungsphase;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrenteLeistungsphase;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateRenteAnsparphase;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrenteAnsparphase;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateRenteKapitalAnsparphase;
        /// <summary>
        /// Hosts all ten check boxes, docked to fill grpVersorgungsAlter.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel2;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateRenteKapitalLeistungsphase;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAktienfondsAnsparphase;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAktienfondsLeistungsphase;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRentenfondsAnsparphase;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRentenfondsLeistungsphase;
        /// <summary>
        /// Stacks the check boxes in the panel vertically with a 4-pixel gap and a left margin of
        /// 10.
        /// </summary>
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

        /// <summary>
        /// Constructor.
        /// </summary>
        public AuswertungTabellen()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Returns true at the first selected AStWege entry; only otherwise does the base decide,
        /// so an AStWege selection alone is enough.
        /// </summary>
        protected override bool istMindestensEinEintragSelektiert()
        {
            var data = Kunde.getSzenario().getAuswertungTabellenData() as AuswertungTabellenDataASt;
            foreach (var item in data.getAnalysenAStWege())
            {
                if (item.Selected) return true;
            }
            // Reached when no AStWege entry is selected, including when that list is empty.
            return base.istMindestensEinEintragSelektiert();
        }

        protected override void customInitialization()
        {
            // The base initialization runs first, and the adjustments below are applied on top of
            // its result.
            base.customInitialization();

            var data = Kunde.getSzenario().getAuswertungTabellenData() as AuswertungTabellenDataASt;
            var szenarioAst = (AStRechnerSzenario)Kunde.getSzenario();
            // This writes to the scenario, not only to the view. For example, if the earliest
            // available start age is 60 and the earliest subsidised Basisrente start age is 62,
            // then 60 < 62 forces PRIVATE_RENTE, and the else branch below is taken.
            if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.FRUEHESTES_VORHANDENES_ALTER) <
                Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente())
                szenarioAst.setSelectedRentenprodukt(Rentenprodukt.PRIVATE_RENTE);


            // Selection starts from a cleared state, so an entry ends up selected only if a branch
            // below sets it. The capital payout-phase entry is hidden in every case.
            data.clearSelected();
            data.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_LEISTUNGSPHASE").Visible = false;
            // The four recommended-product entries come from a second collection and are
            // deselected here explicitly before the branches decide.
            data.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Selected = false;
            data.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Selected = false;
            data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Selected = false;
            data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Selected = false;
            // Fund captions are reset on every initialization, so a "Kapitalleistung" caption set
            // below in an earlier run does not persist.
            data.getAnalyseAStWege("AKTIENFONDS_ANSPARPHASE").Text = "Aktienfonds - Ansparphase";
            data.getAnalyseAStWege("RENTENFONDS_ANSPARPHASE").Text = "Rentenfonds - Ansparphase";
            // Product captions combine the product name from the single-contribution
            // recommendation with a phase suffix.
            data.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Text =
                szenarioAst.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getProdukt() + " - Ansparphase";
            data.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Text =
                szenarioAst.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getProdukt() + " - Leistungsphase";
            data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Text =
                szenarioAst.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProdukt() + " - Ansparphase";
            data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Text =
                szenarioAst.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProdukt() + " - Leistungsphase";
            data.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_ANSPARPHASE").Text = 
                szenarioAst.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().getProdukt() + " - Ansparphase";

            // With Basisrente, both Basisrente phases are shown and selected, and every
            // private-pension entry is hidden.
            if (szenarioAst.getSelectedRentenprodukt() == Rentenprodukt.BASISRENTE)
            {
                data.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Visible = true;
                data.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Selected = true;
                data.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Visible = true;
                data.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Selected = true;
                data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Visible = false;
                data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Visible = false;
                data.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_ANSPARPHASE").Visible = false;
            }
            else
            {
                data.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Visible = false;
                data.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Visible = false;
                // For the private pension, the payout type decides: a lump-sum payout shows only
                // the capital saving-phase entry, while any other payout shows both annuity
                // phases.
                if (szenarioAst.getAuszahlungsart() == Auszahlungsart.KAPITAL)
                {
                    data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Visible = false;
                    data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Visible = false;
                    data.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_ANSPARPHASE").Visible = true;
                    data.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_ANSPARPHASE").Selected = true;
                }
                else
                {
                    data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Visible = true;
                    data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Selected = true;
                    data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Visible = true;
                    data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Selected = true;
                    data.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_ANSPARPHASE").Visible = false;
                }
            }

            // The product variant picks the fund family. RENTEN shows the bond fund entries, and
            // any other variant shows the equity fund entries.
            if (szenarioAst.getVersorgungsluecke().getProduktVariante() == ProduktVariante.RENTEN)
            {
                data.getAnalyseAStWege("AKTIENFONDS_ANSPARPHASE").Visible = false;
                data.getAnalyseAStWege("AKTIENFONDS_LEISTUNGSPHASE").Visible = false;
                data.getAnalyseAStWege("RENTENFONDS_ANSPARPHASE").Visible = true;
                data.getAnalyseAStWege("RENTENFONDS_ANSPARPHASE").Selected = true;
                // A lump-sum private pension has no payout phase for the fund, so only the saving
                // entry stays visible and is relabelled.
                if (szenarioAst.getSelectedRentenprodukt() == Rentenprodukt.PRIVATE_RENTE &&
                    szenarioAst.getAuszahlungsart() == Auszahlungsart.KAPITAL)
                {
                    data.getAnalyseAStWege("RENTENFONDS_ANSPARPHASE").Text = "Rentenfonds Kapitalleistung";
                    // The payout entry is hidden and deselected together, so it is never counted
                    // as a selection while invisible.
                    data.getAnalyseAStWege("RENTENFONDS_LEISTUNGSPHASE").Visible = false;
                    data.getAnalyseAStWege("RENTENFONDS_LEISTUNGSPHASE").Selected = false;
                }
                else
                {
                    data.getAnalyseAStWege("RENTENFONDS_LEISTUNGSPHASE").Visible = true;
                    data.getAnalyseAStWege("RENTENFONDS_LEISTUNGSPHASE").Selected = true;
                }
            }
            else
            {
                // This mirrors the RENTEN branch with the equity fund entries.
                data.getAnalyseAStWege("AKTIENFONDS_ANSPARPHASE").Visible = true;
                data.getAnalyseAStWege("AKTIENFONDS_ANSPARPHASE").Selected = true;
                data.getAnalyseAStWege("RENTENFONDS_ANSPARPHASE").Visible = false;
                data.getAnalyseAStWege("RENTENFONDS_LEISTUNGSPHASE").Visible = false;
                if (szenarioAst.getSelectedRentenprodukt() == Rentenprodukt.PRIVATE_RENTE &&
                    szenarioAst.getAuszahlungsart() == Auszahlungsart.KAPITAL)
                {
                    data.getAnalyseAStWege("AKTIENFONDS_ANSPARPHASE").Text = "Aktienfonds Kapitalleistung";
                    data.getAnalyseAStWege("AKTIENFONDS_LEISTUNGSPHASE").Visible = false;
                    data.getAnalyseAStWege("AKTIENFONDS_LEISTUNGSPHASE").Selected = false;
                }
                else
                {
                    data.getAnalyseAStWege("AKTIENFONDS_LEISTUNGSPHASE").Visible = true;
                    data.getAnalyseAStWege("AKTIENFONDS_LEISTUNGSPHASE").Selected = true;
                }
            }

            // Bindings are made only after every flag and caption is final. The capital
            // payout-phase box is bound too, although its entry was hidden above.
            setBindings(chkBasisrenteAnsparphase, data.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE"));
            setBindings(chkBasisrenteLeistungsphase, data.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE"));
            setBindings(chkPrivateRenteAnsparphase, data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE"));
            setBindings(chkPrivateRenteLeistungsphase, data.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE"));
            setBindings(chkPrivateRenteKapitalAnsparphase, data.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_ANSPARPHASE"));
            setBindings(chkPrivateRenteKapitalLeistungsphase, data.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_LEISTUNGSPHASE"));
            setBindings(chkAktienfondsAnsparphase, data.getAnalyseAStWege("AKTIENFONDS_ANSPARPHASE"));
            setBindings(chkAktienfondsLeistungsphase, data.getAnalyseAStWege("AKTIENFONDS_LEISTUNGSPHASE"));
            setBindings(chkRentenfondsAnsparphase, data.getAnalyseAStWege("RENTENFONDS_ANSPARPHASE"));
            setBindings(chkRentenfondsLeistungsphase, data.getAnalyseAStWege("RENTENFONDS_LEISTUNGSPHASE"));
        }
        
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Owned components are released only on an explicit dispose, before the base releases
            // its own resources.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.chkPrivateRenteLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkPrivateRenteAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkPrivateRenteKapitalAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBasisrenteAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBasisrenteLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.chkPrivateRenteKapitalLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkAktienfondsAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkAktienfondsLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkRentenfondsAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkRentenfondsLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
            this.grpDruckoptionen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).BeginInit();
            this.grpVersorgungsAlter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteKapitalAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteLeistungsphase)).BeginInit();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteKapitalLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkAktienfondsAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkAktienfondsLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRentenfondsAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRentenfondsLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // grpDruckoptionen
            // 
            this.grpDruckoptionen.Size = new System.Drawing.Size(356, 52);
            // 
            // btnTabellenAnzeigen
            // 
            this.btnTabellenAnzeigen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnTabellenAnzeigen.Location = new System.Drawing.Point(108, 468);
            // 
            // grpAnalysenVorsorgeprodukte
            // 
            this.grpAnalysenVorsorgeprodukte.Visible = false;
            // 
            // grpVersorgungsAlter
            // 
            this.grpVersorgungsAlter.Controls.Add(this.flowLayoutPanel2);
            this.grpVersorgungsAlter.Text = "Analysen zu Vorsorge-Produkten";
            // 
            // chkPrivateRenteLeistungsphase
            // 
            this.chkPrivateRenteLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkPrivateRenteLeistungsphase.Location = new System.Drawing.Point(15, 73);
            this.chkPrivateRenteLeistungsphase.Name = "chkPrivateRenteLeistungsphase";
            this.chkPrivateRenteLeistungsphase.Size = new System.Drawing.Size(320, 19);
            this.chkPrivateRenteLeistungsphase.TabIndex = 13;
            this.chkPrivateRenteLeistungsphase.Text = "chkPrivateRenteLeistungsphase";
            // 
            // chkPrivateRenteAnsparphase
            // 
            this.chkPrivateRenteAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkPrivateRenteAnsparphase.Location = new System.Drawing.Point(15, 50);
            this.chkPrivateRenteAnsparphase.Name = "chkPrivateRenteAnsparphase";
            this.chkPrivateRenteAnsparphase.Size = new System.Drawing.Size(320, 19);
            this.chkPrivateRenteAnsparphase.TabIndex = 12;
            this.chkPrivateRenteAnsparphase.Text = "chkPrivateRenteAnsparphase";
            // 
            // chkPrivateRenteKapitalAnsparphase
            // 
            this.chkPrivateRenteKapitalAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkPrivateRenteKapitalAnsparphase.Location = new System.Drawing.Point(15, 96);
            this.chkPrivateRenteKapitalAnsparphase.Name = "chkPrivateRenteKapitalAnsparphase";
            this.chkPrivateRenteKapitalAnsparphase.Size = new System.Drawing.Size(320, 19);
            this.chkPrivateRenteKapitalAnsparphase.TabIndex = 10;
            this.chkPrivateRenteKapitalAnsparphase.Text = "chkPrivateRenteKapitalAnsparphase";
            // 
            // chkBasisrenteAnsparphase
            // 
            this.chkBasisrenteAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBasisrenteAnsparphase.Location = new System.Drawing.Point(15, 4);
            this.chkBasisrenteAnsparphase.Name = "chkBasisrenteAnsparphase";
            this.chkBasisrenteAnsparphase.Size = new System.Drawing.Size(320, 19);
            this.chkBasisrenteAnsparphase.TabIndex = 9;
            this.chkBasisrenteAnsparphase.Text = "chkBasisrenteAnsparphase";
            // 
            // chkBasisrenteLeistungsphase
            // 
            this.chkBasisrenteLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBasisrenteLeistungsphase.Location = new System.Drawing.Point(15, 27);
            this.chkBasisrenteLeistungsphase.Name = "chkBasisrenteLeistungsphase";
            this.chkBasisrenteLeistungsphase.Size = new System.Drawing.Size(320, 19);
            this.chkBasisrenteLeistungsphase.TabIndex = 8;
            this.chkBasisrenteLeistungsphase.Text = "chkBasisrenteLeistungsphase";
            // 
            // flowLayoutPanel2
            // 
            // 
            // flowLayoutPanel2.ClientArea
            // 
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBasisrenteAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBasisrenteLeistungsphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkPrivateRenteAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkPrivateRenteLeistungsphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkPrivateRenteKapitalAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkPrivateRenteKapitalLeistungsphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkAktienfondsAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkAktienfondsLeistungsphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkRentenfondsAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkRentenfondsLeistungsphase);
            this.flowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel2.Location = new System.Drawing.Point(3, 16);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Padding = new System.Windows.Forms.Padding(5, 20, 0, 0);
            this.flowLayoutPanel2.Size = new System.Drawing.Size(350, 368);
            this.flowLayoutPanel2.TabIndex = 0;
            // 
            // chkPrivateRenteKapitalLeistungsphase
            // 
            this.chkPrivateRenteKapitalLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkPrivateRenteKapitalLeistungsphase.Location = new System.Drawing.Point(15, 119);
            this.chkPrivateRenteKapitalLeistungsphase.Name = "chkPrivateRenteKapitalLeistungsphase";
            this.chkPrivateRenteKapitalLeistungsphase.Size = new System.Drawing.Size(320, 19);
            this.chkPrivateRenteKapitalLeistungsphase.TabIndex = 14;
            this.chkPrivateRenteKapitalLeistungsphase.Text = "chkPrivateRenteKapitalLeistungsphase";
            // 
            // chkAktienfondsAnsparphase
            // 
            this.chkAktienfondsAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkAktienfondsAnsparphase.Location = new System.Drawing.Point(15, 142);
            this.chkAktienfondsAnsparphase.Name = "chkAktienfondsAnsparphase";
            this.chkAktienfondsAnsparphase.Size = new System.Drawing.Size(320, 19);
            this.chkAktienfondsAnsparphase.TabIndex = 15;
            this.chkAktienfondsAnsparphase.Text = "chkAktienfondsAnsparphase";
            // 
            // chkAktienfondsLeistungsphase
            // 
            this.chkAktienfondsLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkAktienfondsLeistungsphase.Location = new System.Drawing.Point(15, 165);
            this.chkAktienfondsLeistungsphase.Name = "chkAktienfondsLeistungsphase";
            this.chkAktienfondsLeistungsphase.Size = new System.Drawing.Size(320, 19);
            this.chkAktienfondsLeistungsphase.TabIndex = 16;
            this.chkAktienfondsLeistungsphase.Text = "chkAktienfondsLeistungsphase";
            // 
            // chkRentenfondsAnsparphase
            // 
            this.chkRentenfondsAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRentenfondsAnsparphase.Location = new System.Drawing.Point(15, 188);
            this.chkRentenfondsAnsparphase.Name = "chkRentenfondsAnsparphase";
            this.chkRentenfondsAnsparphase.Size = new System.Drawing.Size(320, 19);
            this.chkRentenfondsAnsparphase.TabIndex = 17;
            this.chkRentenfondsAnsparphase.Text = "chkRentenfondsAnsparphase";
            // 
            // chkRentenfondsLeistungsphase
            // 
            this.chkRentenfondsLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRentenfondsLeistungsphase.Location = new System.Drawing.Point(15, 211);
            this.chkRentenfondsLeistungsphase.Name = "chkRentenfondsLeistungsphase";
            this.chkRentenfondsLeistungsphase.Size = new System.Drawing.Size(320, 19);
            this.chkRentenfondsLeistungsphase.TabIndex = 18;
            this.chkRentenfondsLeistungsphase.Text = "chkRentenfondsLeistungsphase";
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
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Name = "AuswertungTabellen";
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
            this.grpDruckoptionen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).EndInit();
            this.grpVersorgungsAlter.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteKapitalAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteLeistungsphase)).EndInit();
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateRenteKapitalLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkAktienfondsAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkAktienfondsLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRentenfondsAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRentenfondsLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
