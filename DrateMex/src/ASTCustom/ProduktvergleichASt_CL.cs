/*
 * Shows the single-premium product comparison for a scenario of type AStRechnerSzenarioCL. fillGUI
 * caches the scenario in a field and decides once between yearly and monthly wording. It then
 * writes the column headers, fills the basic pension, equity fund, classic annuity and classic
 * lump-sum rows, and builds the product labels with their FENTATIA share. The button handlers open
 * input dialogs on routes taken from that cached field, and the classic annuity dialog, when
 * confirmed, also pushes its inputs onto the lump-sum route. The constructor only shifts and
 * resizes controls from the base panel.
 */
using System;
using System.Windows.Forms;
using EvnoTo.Model.SzenarioDaten.ASt;
using Common_Base.Config;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Tool_Core.ASt.Model.SzenarioDaten;
using Tool_UI.ASt.CustomControls;

namespace DrateMex.ASTCustom
{
    /// <summary>
    /// Panel variant for the single-premium recommendation. It reads every product route from the
    /// scenario's single-premium recommendation.
    /// </summary>
    public class ProduktvergleichASt_CL : ProduktvergleichASt
    {
        /// <summary>
        /// Holds the scenario cast in fillGUI. It stays null until then, and every handler below
        /// reaches its routes through it.
        /// </summary>
        AStRechnerSzenarioCL szenarioCl;

        public ProduktvergleichASt_CL()
        {
            // The base constructor runs before this body, so the controls moved in
            // InitializeComponent already exist by the time it runs.
            InitializeComponent();
            setVisualStyle();
        }

        /// <summary>
        /// Steps run in a fixed order: visibility of the preset buttons, the period choice and
        /// headers, the four route fill calls, and only after those the product name labels.
        /// </summary>
        public override void fillGUI()
        {
            // The cast throws InvalidCastException if the customer's scenario is not an
            // AStRechnerSzenarioCL. The click handlers use the cached field, so fillGUI must run
            // before them.
            szenarioCl = (AStRechnerSzenarioCL) Kunde.getSzenario();

            // All three preset buttons follow the same UI setting, so they are always shown or
            // hidden together.
            btnVorgabeBasisrente.Visible =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();
            btnVorgabePrivateRente.Visible =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();
            btnVorgabePrivateRenteKapital.Visible =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();

            // Yearly or monthly display is decided once from the three pension routes, the
            // selected product and the payout type. Every row below uses the same choice.
            bool jaehrlichVers = isJaehrlicherBeitrag(szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente(), szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente(), szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital(), szenarioCl.getSelectedRentenprodukt(), szenarioCl.getAuszahlungsart());

            // Both column headers take their year from the basic pension's start date only.
            int years = szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getVersicherungsbeginnVI().getYear();
            // The flag changes only the wording of the two headers. The year part is the same in
            // both branches.
            if (jaehrlichVers)
            {
                lblBruttoBeitragJetzt.Text = "Bruttobeitrag Jahr " + years;
                // Reads the same start year again, so both headers always carry the same year.
                lblNettobeitrag.Text = "Nettobeitrag Jahr " + szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getVersicherungsbeginnVI().getYear();
            }
            else
            {
                lblBruttoBeitragJetzt.Text = "Bruttobeitrag p.M. "+years;
                lblNettobeitrag.Text = "Nettobeitrag p.M. "+szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getVersicherungsbeginnVI().getYear();
            }
            // Each fill call gets its route and the shared flag, so all four rows receive the same
            // period choice.
            fillVersorgungswegBasisrente(
                szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente(), jaehrlichVers);
            // The equity fund route gets the flag too, although it took no part in deciding it.
            fillVersorgungswegInvestmentFonds(
                szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds(), jaehrlichVers);
            fillVersorgungswegKlassischeRente(
                szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente(), jaehrlichVers);
            fillVersorgungswegKlassischeRenteKapital(
                szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital(),jaehrlichVers);            
            
            // With NoWert the basic pension label keeps its previous text. "0%" multiplies by 100
            // and rounds, so a share of 0.25 reads "25%".
            if(szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getProduktVariante() != ProduktVariante.NoWert 
                || szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getProduktVariante() == null )
                    lblBasisrente.Text = szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getProdukt() + " (" + szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getAnteilFENTATIAFonds().ToString("0%") + " FENTATIA)";

            // The label is rebuilt for any variant other than NoWert, and also for Smile.
            if(szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProduktVariante() != ProduktVariante.NoWert 
                || szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProduktVariante() == ProduktVariante.Smile)
            {
                // This block runs before the lump-sum block. The lump-sum label text copied here
                // is replaced there whenever that block's condition holds.
                lblKlassischeRente.Text = szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProdukt() + " (" + szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getAnteilFENTATIAFonds().ToString("0%") + " FENTATIA)";

                // The suffix needs both the Smile variant and a general performance of exactly
                // 0.01M. Decimal equality ignores scale, so 0.010M matches too, while 0.011M does
                // not.
                if (szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProduktVariante() == ProduktVariante.Smile && szenarioCl.getWertentwicklung().getWertentwicklungAllgemein() == 0.01M)
                {
                    // Appending after a line break keeps the product line on top.
                    // InitializeComponent gives this label and the lump-sum label a height of 30
                    // pixels, and the lump-sum label can receive this text.
                    lblKlassischeRente.Text += "\r\n" + "unterstellte Wertentwicklung: 1,5 %";
                    lblKlassischeRenteKapital.Text = lblKlassischeRente.Text;
                }
            }
            
            if(szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().getProduktVariante() != ProduktVariante.NoWert 
                || szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().getProduktVariante() == ProduktVariante.Smile)
            {
                // "P0" also formats as a whole percent, so 0.3 gives "30 %" or "30%" depending on
                // culture. The result can differ from the "0%" labels above.
                lblKlassischeRenteKapital.Text = szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().getProdukt() + " (" + szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().getAnteilFENTATIAFonds().ToString("P0")  + " FENTATIA)";
            
                // This test reads the annuity route's variant, not the lump-sum route's, so the
                // suffix follows the annuity row. An annuity on Smile with 0.01M adds it here even
                // when the lump-sum variant is something else, as long as that variant is not
                // NoWert.
                if (szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProduktVariante() == ProduktVariante.Smile && szenarioCl.getWertentwicklung().getWertentwicklungAllgemein() == 0.01M)
                {
                    // This suffix has no space before the percent sign, so the two classic labels
                    // can differ in that detail.
                    lblKlassischeRenteKapital.Text += "\r\n" + "unterstellte Wertentwicklung: 1,5%";
                }
            }
        }

        protected override void btnBasisrenteRechner_Click(object sender, EventArgs e)
        {
            // The dialog result is not checked here, so nothing is copied to other routes after it
            // closes.
            var form = new ApplicationFrames.Beitragserfassung.ErfassungBasisrente(szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente(), Common_Base_Calc.Types.Enums.eBeratungsauswahl.Einmalbeitrag);
            // Shown without an owner, unlike the private pension dialog below.
            form.ShowDialog();
        }

        protected override void btnPrivateRenteRechner_Click(object sender, EventArgs e)
        {
            // The dialog receives the classic annuity route itself, along with the scenario's
            // product line and the single-premium selection.
            var form = new ApplicationFrames.Beitragserfassung.ErfassungPrivateRente(szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente(), Common_Base_Calc.Types.Enums.eBeratungsauswahl.Einmalbeitrag, szenarioCl.getProduktlinie());
            // The panel is passed as owner so the dialog stays modal to it.
            DialogResult res = form.ShowDialog(this);

            // Only an OK result copies values. Cancel leaves the lump-sum route unchanged.
            if (res == DialogResult.OK)
            {
                // The lump-sum variant takes over every premium input of the annuity variant just
                // edited. This keeps both classic pension rows on the same contribution, dynamics,
                // duration, variant and FENTATIA share.
                szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setValues(szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().isBeitragDurchUserGeaendert(), szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getBeitragsDynamik(), szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getSparleistungAktuellesJahr(), szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getEinmalBeitrag(), szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().isBeitragsZahlungsdauerKuerzenVI(), szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getBeitragsZahlungsdauerVI(), szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProduktVariante(), szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getBeitragsvariante(), szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getAnteilFENTATIAFonds(), szenarioCl.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().isFENTATIAFondsVorhanden());
            }
        }

        protected override void btnInfoInvestmentFonds_Click(object sender, EventArgs e)
        {
            // The first argument selects the info content. The other two are passed as the box's
            // headings.
            openInfoBox("InfoInvestmentfondsAStRechner", "Aktienfonds", "Info Renten");
        }
        
        
        #region Vom Designer generiert
        /// <summary>
        /// This only moves or resizes controls inherited from ProduktvergleichASt, to fit this
        /// variant's column layout.
        /// </summary>
        private void InitializeComponent()
        {
            this.SuspendLayout();
            // 
            // btnVorgabeBasisrente
            // 
            this.btnVorgabeBasisrente.Location = new System.Drawing.Point(751, 6);
            // 
            // btnVorgabePrivateRente
            // 
            this.btnVorgabePrivateRente.Location = new System.Drawing.Point(751, 6);
            // 
            // btnVorgabePrivateRenteKapital
            // 
            this.btnVorgabePrivateRenteKapital.Location = new System.Drawing.Point(751, 6);
            // 
            // lblKapitalVorSteuer
            // 
            this.lblKapitalVorSteuer.Location = new System.Drawing.Point(529, 5);
            // 
            // lblBruttoBeitragJetzt
            // 
            this.lblBruttoBeitragJetzt.Location = new System.Drawing.Point(330, 5);
            // 
            // lblBasisrente
            // 
            this.lblBasisrente.Size = new System.Drawing.Size(220, 30);
            // 
            // neRenditeBasisrente
            // 
            this.neRenditeBasisrente.Location = new System.Drawing.Point(225, 6);
            // 
            // neKapitalVorSteuerBasisrente
            // 
            this.neKapitalVorSteuerBasisrente.Location = new System.Drawing.Point(536, 6);
            // 
            // neBruttoBeitragBasisrente
            // 
            this.neBruttoBeitragBasisrente.Location = new System.Drawing.Point(341, 6);
            // 
            // neKapitalVorSteuerPrivateRente
            // 
            this.neKapitalVorSteuerPrivateRente.Location = new System.Drawing.Point(536, 6);
            // 
            // neBruttoBeitragPrivateRente
            // 
            this.neBruttoBeitragPrivateRente.Location = new System.Drawing.Point(341, 6);
            // 
            // neRenditePrivateRente
            // 
            this.neRenditePrivateRente.Location = new System.Drawing.Point(225, 6);
            // 
            // lblKlassischeRente
            // 
            this.lblKlassischeRente.Size = new System.Drawing.Size(220, 30);
            // 
            // neKapitalVorSteuerInvestmentFonds
            // 
            this.neKapitalVorSteuerInvestmentFonds.Location = new System.Drawing.Point(536, 6);
            // 
            // neBruttoBeitragInvestmentFonds
            // 
            this.neBruttoBeitragInvestmentFonds.Location = new System.Drawing.Point(341, 6);
            // 
            // neRenditeInvestmentFonds
            // 
            this.neRenditeInvestmentFonds.Location = new System.Drawing.Point(225, 6);
            // 
            // lblInvestmentfonds
            // 
            this.lblInvestmentfonds.Size = new System.Drawing.Size(220, 21);
            // 
            // neKapitalNachSteuerBasisrente
            // 
            this.neKapitalNachSteuerBasisrente.Location = new System.Drawing.Point(633, 6);
            // 
            // neNettobeitragBasisrente
            // 
            this.neNettobeitragBasisrente.Location = new System.Drawing.Point(438, 6);
            // 
            // neKapitalNachSteuerPrivateRente
            // 
            this.neKapitalNachSteuerPrivateRente.Location = new System.Drawing.Point(633, 6);
            // 
            // neNettobeitragPrivateRente
            // 
            this.neNettobeitragPrivateRente.Location = new System.Drawing.Point(438, 6);
            // 
            // neKapitalNachSteuerInvestmentFonds
            // 
            this.neKapitalNachSteuerInvestmentFonds.Location = new System.Drawing.Point(633, 6);
            // 
            // lblKapitalNachSteuer
            // 
            this.lblKapitalNachSteuer.Location = new System.Drawing.Point(624, 5);
            // 
            // lblNettobeitrag
            // 
            this.lblNettobeitrag.Location = new System.Drawing.Point(432, 5);
            // 
            // neNettobeitragInvestmentFonds
            // 
            this.neNettobeitragInvestmentFonds.Location = new System.Drawing.Point(438, 6);
            // 
            // neKapitalNachSteuerPrivateRenteKapital
            // 
            this.neKapitalNachSteuerPrivateRenteKapital.Location = new System.Drawing.Point(633, 6);
            // 
            // neNettobeitragPrivateRenteKapital
            // 
            this.neNettobeitragPrivateRenteKapital.Location = new System.Drawing.Point(438, 6);
            // 
            // neKapitalVorSteuerPrivateRenteKapital
            // 
            this.neKapitalVorSteuerPrivateRenteKapital.Location = new System.Drawing.Point(536, 6);
            // 
            // neBruttoBeitragPrivateRenteKapital
            // 
            this.neBruttoBeitragPrivateRenteKapital.Location = new System.Drawing.Point(341, 6);
            // 
            // neRenditePrivateRenteKapital
            // 
            this.neRenditePrivateRenteKapital.Location = new System.Drawing.Point(225, 6);
            // 
            // lblKlassischeRenteKapital
            // 
            this.lblKlassischeRenteKapital.Size = new System.Drawing.Size(220, 30);
            // 
            // lblProduktvergleich
            // 
            this.lblProduktvergleich.Location = new System.Drawing.Point(218, 5);
            // 
            // btnBasisrenteRechner
            // 
            this.btnBasisrenteRechner.Location = new System.Drawing.Point(317, 6);
            // 
            // btnPrivateRenteRechner
            // 
            this.btnPrivateRenteRechner.Location = new System.Drawing.Point(317, 6);
            // 
            // btnPrivateRenteRechnerKapital
            // 
            this.btnPrivateRenteRechnerKapital.Location = new System.Drawing.Point(317, 6);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(714, 14);
            // 
            // btnInfoBasisrente
            // 
            this.btnInfoBasisrente.Location = new System.Drawing.Point(729, 6);
            // 
            // btnInfoPrivateRente
            // 
            this.btnInfoPrivateRente.Location = new System.Drawing.Point(729, 6);
            // 
            // btnInfoInvestmentFonds
            // 
            this.btnInfoInvestmentFonds.Location = new System.Drawing.Point(729, 6);
            // 
            // btnInfoPrivateRenteKapital
            // 
            this.btnInfoPrivateRenteKapital.Location = new System.Drawing.Point(729, 6);
            // 
            // ProduktvergleichASt_CL
            // 
            this.Name = "ProduktvergleichASt_CL";
            this.ResumeLayout(false);

        }
        #endregion
    }
}
