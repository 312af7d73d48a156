/*
 * A user control that lays out, step by step, how saved capital at pension start becomes an
 * after-tax payout and how the after-tax earnings compare with the contributions paid. A caller
 * sets one of two source properties, and each non-null assignment runs fillGUI. fillGUI reads a
 * VersorgungswegeOutput from that source, copies its figures into the read-only currency and
 * percentage fields, and fills the pie chart. It then uses the Rententyp to choose one of two
 * layouts, showing or hiding rows, relabeling reused fields and moving controls to fixed
 * positions.
 */
using Common_Base.Application;
using Common_Base.Charting.PieChart3D;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    public partial class AngespartesKapitalKapitalWerte : UIBasisControl
    {
        /// <summary>
        /// First source checked by fillGUI, so when both sources are set this one wins.
        /// </summary>
        private VersorgungswegKapital mVersorgungswegKapital;
        /// <summary>
        /// Used by fillGUI only while mVersorgungswegKapital is null.
        /// </summary>
        private VersorgungswegKlassischeRenteKapital mVersorgungswegRenteKapital;
        /// <summary>
        /// Rententyp from the last successful fill. It also chooses the info text in
        /// btnInfoSteuerfreieErtraege_Click, and until the first fill it keeps this initial value.
        /// </summary>
        private Rententyp mRententyp = Rententyp.RBG_HTML_9C;

        public AngespartesKapitalKapitalWerte()
            : base()
        {
            // Creates the designer controls before setVisualStyle runs on them.
            InitializeComponent();
            setVisualStyle();
        }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            if (AppContextProvider.getApplicationContext() != null)
            {
                // The chart is set up only when an application context exists; without one it
                // keeps its designer settings.
                this.pieChart3DAngespartesKapitalKapitalprodukte1.setChart();
            }
        }

        /// <summary>
        /// Hidden so the designer never writes this runtime value into InitializeComponent.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public VersorgungswegKapital VersorgungswegKapital
        {
            get { return mVersorgungswegKapital; }
            set
            {
                // Stored even when null, but only a non-null value refreshes the display.
                // Assigning null therefore leaves the old figures visible, and a later fill falls
                // back to the other source.
                mVersorgungswegKapital = value;
                if (value != null)
                {
                    this.fillGUI();
                }
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public VersorgungswegKlassischeRenteKapital VersorgungswegRenteKapital
        {
            get { return mVersorgungswegRenteKapital; }
            set
            {
                // Assigning this while mVersorgungswegKapital is non-null still refreshes from
                // mVersorgungswegKapital, because fillGUI checks that source first.
                mVersorgungswegRenteKapital = value;
                if (value != null)
                {
                    this.fillGUI();
                }
            }
        }

        public override void fillGUI()
        {
            // Skipped in design mode, where the sources are never set.
            if (this.DesignMode) { return; }

            ZaldeNor.Calc_Base_Versorgungswege.OutPut.VersorgungswegeOutput vVersorgungsweg = null;

            if (mVersorgungswegKapital != null)
            {
                vVersorgungsweg = mVersorgungswegKapital.getVersorgungsweg();
                mRententyp = mVersorgungswegKapital.getRententyp();
            }
            else if (mVersorgungswegRenteKapital != null)
            {
                vVersorgungsweg = mVersorgungswegRenteKapital.getVersorgungswegPrivateRenteKapital();
                mRententyp = mVersorgungswegRenteKapital.getRententyp();
            }

            // On this early return every field, label and layout keeps the state of the previous
            // fill.
            if (vVersorgungsweg == null) { return; }

            // Füllen Anzeige Auszahlung nach Steuern:

            this.neAngespartesKapital1.Value = vVersorgungsweg.
                getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();

            // The same capital fills both the headline row and the first row of the derivation
            // beneath it.
            this.neAngespartesKapital2.Value = vVersorgungsweg.
                getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();

            this.neSteuerpflichtigeErtraege.Value = vVersorgungsweg.
                getVersorgungVI().getKapitalwerte().getErtragEndSteuerabschlag();

            this.neSteuerpflichtigeErtraegeNachTeilfreistellung.Value = vVersorgungsweg.
                getVersorgungVI().getKapitalwerte().getErtragEndSteuerabschlagNachTeilfreistellung();

            this.neAbgeltungssteuersatz.Value = vVersorgungsweg.
                getVersorgungVI().getKapitalwerte().getRelevanterSteuersatz();

            // The final tax deducted; it takes its own right-hand column (x 420), separate from
            // the intermediate column (x 317).
            this.neSteuerabschlag.Value = vVersorgungsweg.getVersorgungVI().getKapitalwerte().getEndSteuerabschlag();

            this.neAuszahlungNachSteuern1.Value = vVersorgungsweg.
                getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr();

            // The after-tax payout closes the left group and opens the right group, so it appears
            // twice.
            this.neAuszahlungNachSteuern2.Value = vVersorgungsweg.
                getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr();

            // Füllen Anzeige Erträge nach Steuern:

            this.neGeleisteteBeitraege.Value = vVersorgungsweg.getVersorgungGesamt().
                getAnsparphasesummen().getSummeSparleistung();

            // The sum of interest is shown as after-tax earnings and is also the first value
            // passed to the pie chart.
            this.neErtraegeNachSteuern.Value = vVersorgungsweg.getVersorgungVI().getSummeZinsen();

            this.neTeilfreistellung.Value = vVersorgungsweg.
                getVersorgungVI().getKapitalwerte().getSatzTeilfreistellung();

            this.neAbzglSteuerVorabpauschale.Value = vVersorgungsweg.
                getVersorgungVI().getKapitalwerte().getSummeHochrechnungSteuerVorabpauschale();

            //nur ertrag größer Null wird an das Diagramm übergeben
            if (vVersorgungsweg.getVersorgungVI().getSummeZinsen() > 0)
            {
                // Example: interest 5,000 and contributions 20,000 give SetData(5000, 20000). With
                // interest at 0 or below, the chart is hidden instead, and SetData is not called
                // with that value.
                this.pieChart3DAngespartesKapitalKapitalprodukte1.Visible = true;
                this.pieChart3DAngespartesKapitalKapitalprodukte1.SetData(vVersorgungsweg.getVersorgungVI().getSummeZinsen(),
                                               vVersorgungsweg.getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistung());

            }
            else
            {
                this.pieChart3DAngespartesKapitalKapitalprodukte1.Visible = false;
            }


            // Only GesetzlicheRente and PrivateRenteOhneHinterbliebeneLV show both info buttons;
            // every other Rententyp hides them.
            if (this.mRententyp != Rententyp.GesetzlicheRente && this.mRententyp != Rententyp.PrivateRenteOhneHinterbliebeneLV)
            {
                // bei Kapitalprodukten:
                btnInfoSteuerfreieErtraege.Visible = false;
                btnSteuerErtragInfo.Visible = false;
            }
            else
            {
                // bei VSG, RBG-Hinterbliebene und LV
                btnInfoSteuerfreieErtraege.Visible = true;
                btnSteuerErtragInfo.Visible = true;
            }


            // The same two types also get the shorter layout without partial exemption or
            // Vorabpauschale rows.
            if (this.mRententyp == Rententyp.PrivateRenteOhneHinterbliebeneLV || this.mRententyp == Rententyp.GesetzlicheRente)
            {
                this.labelAnsparungenVor2009.Visible = true;
                this.neAnsparungenVor2009.Visible = true;

                this.labelTeilfreistellung.Visible = false;
                this.neTeilfreistellung.Visible = false;
                this.labelSteuerpflErtraegeNachTeilfreistellung.Visible = false;
                this.neSteuerpflichtigeErtraegeNachTeilfreistellung.Visible = false;
                this.labelAbzglSteuerVorabpauschale.Visible = false;
                this.neAbzglSteuerVorabpauschale.Visible = false;
                this.labelSummeVorabpauschale.Visible = false;
                this.neSummeVorabpauschale.Visible = false;

                // In this layout the fields named for before and after 2009 carry other figures:
                // total contributions and tax-free earnings.
                this.labelAnsparungenVor2009.Text = "abzgl. geleistete Beiträge";
                this.neAnsparungenVor2009.Value = vVersorgungsweg.getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistung();

                this.labelBeitraegeAb2009.Text = "abzgl. steuerfreie Erträge";
                this.neBeitraegeAb2009.Value = vVersorgungsweg.getVersorgungVI().getKapitalwerte().getErtragEndSteuerabschlagSteuerfrei();

                // Only the label changes; the rate itself was already set from
                // getRelevanterSteuersatz above.
                this.labelAbgeltungssteuersatz.Text = "x Steuersatz auf Ertrag (inkl. SolZ und KiSt)";

                // Runs after the visibility changes, so the remaining rows move up to close the
                // gaps left by hidden rows.
                this.moveControlsLV();
            }
            else
            {
                // The total contributions row is hidden here. Contributions appear in the
                // neBeitraegeAb2009 row instead, filled from getSummeSparleistungAb2009.
                this.labelAnsparungenVor2009.Visible = false;
                this.neAnsparungenVor2009.Visible = false;

                this.labelTeilfreistellung.Visible = true;
                this.neTeilfreistellung.Visible = true;
                this.labelSteuerpflErtraegeNachTeilfreistellung.Visible = true;
                this.neSteuerpflichtigeErtraegeNachTeilfreistellung.Visible = true;
                this.labelAbzglSteuerVorabpauschale.Visible = true;
                this.neAbzglSteuerVorabpauschale.Visible = true;
                this.labelSummeVorabpauschale.Visible = true;
                this.neSummeVorabpauschale.Visible = true;

                this.labelBeitraegeAb2009.Text = "abzgl. geleistete Beiträge";
                this.neBeitraegeAb2009.Value = vVersorgungsweg.getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistungAb2009();

                if (this.mVersorgungswegKapital != null && this.mVersorgungswegKapital.isThesErtragJaNein())
                {
                    this.labelSummeVorabpauschale.Text = "abzgl. besteuerte Vorabpauschale";
                    this.neSummeVorabpauschale.Value = vVersorgungsweg.getVersorgungVI().getKapitalwerte().getSummeVorabpauschale();
                }
                else
                {
                    this.labelSummeVorabpauschale.Text = "abzgl. besteuerte Vorabpauschale";
                    this.neSummeVorabpauschale.Value = vVersorgungsweg.getVersorgungVI().getKapitalwerte().getSummeVorabpauschale();
                }

                this.labelAbgeltungssteuersatz.Text = "x Abgeltungsteuersatz (inkl. SolZ und KiSt)";

                // Places the four extra rows made visible above between the existing ones.
                this.moveControlsKapital();

            }
        }

        /// <summary>
        /// Sets fixed positions only for the rows visible in the short layout; hidden rows keep
        /// their last positions. Resulting order from y 94: tax-free earnings, divider at 127,
        /// taxable earnings, rate, tax at 197, divider at 231, payout at 243.
        /// </summary>
        private void moveControlsLV()
        {
            // Auszahlung nach Steuern:

            this.labelBeitraegeAb2009.Location = new System.Drawing.Point(26, 99);
            this.btnInfoSteuerfreieErtraege.Location = new System.Drawing.Point(290, 94);
            this.neBeitraegeAb2009.Location = new System.Drawing.Point(317, 94);

            this.panel1.Location = new System.Drawing.Point(26, 127);
            this.labelSteuerpflichtigeErtraege.Location = new System.Drawing.Point(26, 143);
            this.neSteuerpflichtigeErtraege.Location = new System.Drawing.Point(317, 138);

            this.labelAbgeltungssteuersatz.Location = new System.Drawing.Point(26, 172);
            this.btnSteuerErtragInfo.Location = new System.Drawing.Point(290, 167);
            this.neAbgeltungssteuersatz.Location = new System.Drawing.Point(317, 167);

            this.labelSteuerabschlag.Location = new System.Drawing.Point(8, 202);
            this.neSteuerabschlag.Location = new System.Drawing.Point(420, 197);

            this.panel2.Location = new System.Drawing.Point(6, 231);
            this.labelAuszahlungNachSteuern1.Location = new System.Drawing.Point(8, 243);
            this.neAuszahlungNachSteuern1.Location = new System.Drawing.Point(420, 243);
        }

        /// <summary>
        /// Fixed positions for the full layout, from top to bottom: contributions 68,
        /// Vorabpauschale 95, divider 127, taxable earnings 138, partial exemption 165, earnings
        /// after exemption 192, rate 219, tax 249, tax on Vorabpauschale 277, divider 309, payout
        /// 316. The intermediate column stays at x 317 and deductions at x 420.
        /// </summary>
        private void moveControlsKapital()
        {
            // Auszahlung nach Steuern:

            this.labelBeitraegeAb2009.Location = new System.Drawing.Point(26, 73);
            this.btnInfoSteuerfreieErtraege.Location = new System.Drawing.Point(290, 68);
            this.neBeitraegeAb2009.Location = new System.Drawing.Point(317, 68);

            this.labelSummeVorabpauschale.Location = new System.Drawing.Point(26, 100);
            this.neSummeVorabpauschale.Location = new System.Drawing.Point(317, 95);

            this.panel1.Location = new System.Drawing.Point(26, 127);
            this.labelSteuerpflichtigeErtraege.Location = new System.Drawing.Point(26, 143);
            this.neSteuerpflichtigeErtraege.Location = new System.Drawing.Point(317, 138);

            this.labelTeilfreistellung.Location = new System.Drawing.Point(26, 170);
            this.neTeilfreistellung.Location = new System.Drawing.Point(317, 165);

            this.labelAbgeltungssteuersatz.Location = new System.Drawing.Point(26, 172);
            this.btnSteuerErtragInfo.Location = new System.Drawing.Point(290, 167);
            this.neAbgeltungssteuersatz.Location = new System.Drawing.Point(317, 167);

            this.labelSteuerpflErtraegeNachTeilfreistellung.Location = new System.Drawing.Point(26, 197);
            this.neSteuerpflichtigeErtraegeNachTeilfreistellung.Location = new System.Drawing.Point(317, 192);

            // These assignments override the rate row positions set a few lines above, so the rate
            // ends up below the earnings after partial exemption.
            this.labelAbgeltungssteuersatz.Location = new System.Drawing.Point(26, 224);
            this.btnSteuerErtragInfo.Location = new System.Drawing.Point(290, 219);
            this.neAbgeltungssteuersatz.Location = new System.Drawing.Point(317, 219);

            this.labelSteuerabschlag.Location = new System.Drawing.Point(8, 254);
            this.neSteuerabschlag.Location = new System.Drawing.Point(420, 249);

            this.labelAbzglSteuerVorabpauschale.Location = new System.Drawing.Point(8, 282);
            this.neAbzglSteuerVorabpauschale.Location = new System.Drawing.Point(420, 277);

            this.panel2.Location = new System.Drawing.Point(6, 309);
            this.labelAuszahlungNachSteuern1.Location = new System.Drawing.Point(8, 321);
            this.neAuszahlungNachSteuern1.Location = new System.Drawing.Point(420, 316);
        }

        private void btnSteuerErtragInfo_Click(object sender, EventArgs e)
        {
            // The first argument is the key of the info text; the same title is passed for both
            // remaining parameters.
            this.openInfoBox("InfoRelevanterSteuersatz", "Relevanter Steuersatz", "Relevanter Steuersatz");
        }

        private void btnInfoSteuerfreieErtraege_Click(object sender, EventArgs e)
        {
            string vHaupttext = "InfoSteuerfreieErtraege";
            // Only PrivateRenteOhneHinterbliebeneLV swaps the key. GesetzlicheRente, the other
            // type that shows this button, keeps the default key.
            if (mRententyp == Rententyp.PrivateRenteOhneHinterbliebeneLV)
            {
                vHaupttext = "InfoSteuerpflichtLebensversicherung";
            }

            this.openInfoBox(vHaupttext, "Steuerfreie Erträge", "Steuerfreie Erträge");
        }
    }
}
