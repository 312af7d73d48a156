/*
 * Shows the investor-mentality questionnaire for the INVEST preparation phase. Depending on the
 * investment and product choice stored in InvestmentData, it shows either a hint text or one of
 * four question controls. Callers hand in the data through setData, which stores it and calls
 * fillGUI. fillGUI sets visibility and forwards the questions, start date, standalone flag and
 * product count to the one question control it shows. The two buttons change shared state (the
 * answers in InvestmentFragen, the list mode in InvestmentData) and then request a redraw through
 * fireUpdateGUI rather than changing controls themselves.
 */
namespace DrateMex.CustomControls.INVEST
{
    using EvnoTo.INVEST.Model.Szenariodaten;
    using EvnoTo.INVEST.Model.Types.Enums;
    using DrateMex.CustomControls.INVEST.Fragen;
    using Common_Base.Application;
    using EvraRia.Util;
    using Common_UI.ApplicationImplementation.Base;
    using Infragistics.Win;
    using Infragistics.Win.Misc;
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// ctrlAnlegermentalitaet
    /// 
    /// INVEST-Vorbereiungsphase: Vergleich der Ergebnisse
    /// 
    /// </summary>
    public class ctrlAnlegermentalitaet : UIBasisControl
    {

        /// <summary>
        /// Set only through setData; fillGUI dereferences it once an application context exists.
        /// </summary>
        private InvestmentData investmentData;
        /// <summary>
        /// versicherungsbeginn, isStandalone and anzahlProdukte are not read here; fillGUI passes
        /// them unchanged to whichever question control it shows.
        /// </summary>
        private DateTimeJN versicherungsbeginn;
        /// <summary>
        /// Shared with the question controls and the reset button; its answer state decides whether
        /// the warning label is visible.
        /// </summary>
        private InvestmentFragen investmentFragen;
        private bool isStandalone;
        private int anzahlProdukte;

        private IContainer components;
        private UltraGroupBox grpAnleger;
        private UltraLabel lblHinweis;
        private UltraButton btnReset;
        private UltraLabel lblAlleFragenOK;
        internal ctrlAPMFragenListe ctrlAPMFragenListe1;
        internal ctrlEFAFragenListe ctrlEFAFragenListe1;
        private UltraButton btnAlleFragen;
        internal ctrlAPMFragen ctrlAPMFragen1;
        internal ctrlEFAFragen ctrlEFAFragen1;

        /// <summary>
        /// Until fillGUI runs with an application context, every child control keeps its default
        /// visibility, so the hint label and the question group, which overlap, can both be
        /// showing.
        /// </summary>
        public ctrlAnlegermentalitaet()
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// All arguments are stored before fillGUI runs, so the redraw reads the new values; a
        /// second call replaces the earlier objects entirely.
        /// </summary>
        public void setData(InvestmentData investmentData1, InvestmentFragen investmentFragen1, DateTimeJN versicherungsbeginn1, bool isStandalone1, int anzahlProdukte1)
        {
            this.investmentData = investmentData1;
            this.investmentFragen = investmentFragen1;
            this.versicherungsbeginn = versicherungsbeginn1;
            this.isStandalone = isStandalone1;
            this.anzahlProdukte = anzahlProdukte1;
            this.fillGUI();
        }

        public override void fillGUI()
        {
            // Without an application context nothing is drawn and the visibility of every control
            // stays as it was.
            if (null == AppContextProvider.getApplicationContext())
            {
                return;
            }
            //wenn oben noch nichts gewählt wurde, wird nichts angezeigt
            if (Investmentwahl.NICHTGEWAEHLT == investmentData.getInvestmentwahl()
                && Produktauswahl.NICHTGEWAEHLT == investmentData.getProduktauswahl())
            {
                // Example: Investmentwahl APM with Produktauswahl NICHTGEWAEHLT fails the combined
                // test, so the questions still show; this branch runs only when both are unchosen.
                // This text replaces the designer text of lblHinweis.
                this.lblHinweis.Text = @"Zur Bestimmung der Anlegermentalität wählen Sie bitte ein Produkt und geben an, ob Sie Ihre Fonds selbst auswählen möchten oder ein Automatisches Portfolio Management durch SyraNor bevorzugen.";
                this.grpAnleger.Visible = false;
                this.lblHinweis.Visible = true;
                this.btnAlleFragen.Visible = false;
                this.btnReset.Visible = false;
                this.lblAlleFragenOK.Visible = false;
                return;
            }

            // From here the group box and both buttons are shown; lblAlleFragenOK is set in each
            // branch below because its test depends on the APM choice.
            this.lblHinweis.Visible = false;
            this.grpAnleger.Visible = true;
            this.btnAlleFragen.Visible = true;
            this.btnReset.Visible = true;
            // Exactly one of the four question controls ends up visible: APM or self-chosen funds,
            // each as one-at-a-time questions or as a full list. Only the visible one receives
            // setData.
            if (Investmentwahl.APM == investmentData.getInvestmentwahl())
            {
                this.ctrlEFAFragenListe1.Visible = false;
                this.ctrlEFAFragen1.Visible = false;
                if (investmentData.isShowFragenListe())
                {
                    this.ctrlAPMFragenListe1.Visible = true;
                    this.ctrlAPMFragen1.Visible = false;
                    this.ctrlAPMFragenListe1.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte);
                }
                else
                {
                    this.ctrlAPMFragenListe1.Visible = false;
                    this.ctrlAPMFragen1.Visible = true;
                    this.ctrlAPMFragen1.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte);
                }

                // The warning shows while questions remain open; the APM check passes true and the
                // self-chosen fund check below passes false.
                this.lblAlleFragenOK.Visible = !investmentFragen.isAlleFragenBeantwortet(true);
            }
            else
            {
                // Every Investmentwahl other than APM lands here, including NICHTGEWAEHLT when
                // only a product was chosen, so the self-chosen fund questions show in that case.
                this.ctrlAPMFragenListe1.Visible = false;
                this.ctrlAPMFragen1.Visible = false;
                if (investmentData.isShowFragenListe())
                {
                    this.ctrlEFAFragenListe1.Visible = true;
                    this.ctrlEFAFragen1.Visible = false;
                    this.ctrlEFAFragenListe1.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte);
                }
                else
                {
                    this.ctrlEFAFragenListe1.Visible = false;
                    this.ctrlEFAFragen1.Visible = true;
                    this.ctrlEFAFragen1.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte);
                }

                this.lblAlleFragenOK.Visible = !investmentFragen.isAlleFragenBeantwortet(false);
            }
        }

        /// <summary>
        /// Clears the answers in the shared InvestmentFragen object and leaves the redraw to
        /// fireUpdateGUI instead of calling fillGUI directly, so dependent views also refresh.
        /// </summary>
        private void btnReset_Click(object sender, EventArgs e)
        {
            investmentFragen.reset();
            fireUpdateGUI();
        }

        /// <summary>
        /// Toggles the stored list/single mode on InvestmentData rather than on this control, so
        /// the choice lasts across redraws. Clicking twice returns to the previous mode.
        /// </summary>
        private void btnAlleFragen_Click(object sender, EventArgs e)
        {
            // Example: a stored true becomes false, so the next fillGUI shows the one-at-a-time
            // control instead of the list; the button caption itself is not changed here.
            investmentData.setShowFragenListe(!investmentData.isShowFragenListe());
            fireUpdateGUI();
        }

        /// <summary>
        /// components is disposed only when it is set and disposing is true; the child controls
        /// added to Controls are released by the base Control.Dispose call.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary>
        /// The single-question and list controls share positions inside grpAnleger, and grpAnleger
        /// sits at the same point as lblHinweis; fillGUI keeps them apart by visibility alone, so
        /// moving one without the other changes nothing on screen.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpAnleger = new UltraGroupBox();
            this.lblHinweis = new UltraLabel();
            this.btnReset = new UltraButton();
            this.lblAlleFragenOK = new UltraLabel();
            this.btnAlleFragen = new UltraButton();
            this.ctrlEFAFragen1 = new ctrlEFAFragen();
            this.ctrlAPMFragen1 = new ctrlAPMFragen();
            this.ctrlEFAFragenListe1 = new ctrlEFAFragenListe();
            this.ctrlAPMFragenListe1 = new ctrlAPMFragenListe();
            this.grpAnleger.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpAnleger
            // 
            this.grpAnleger.Controls.Add(this.ctrlEFAFragen1);
            this.grpAnleger.Controls.Add(this.ctrlAPMFragen1);
            this.grpAnleger.Controls.Add(this.ctrlEFAFragenListe1);
            this.grpAnleger.Controls.Add(this.ctrlAPMFragenListe1);
            this.grpAnleger.Location = new Point(3, 8);
            this.grpAnleger.Name = "grpAnleger";
            this.grpAnleger.Size = new Size(790, 456);
            this.grpAnleger.TabIndex = 7;
            this.grpAnleger.TabStop = false;
            this.grpAnleger.Text = "Anlegermentalität";
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new Point(3, 8);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new Size(790, 51);
            this.lblHinweis.TabIndex = 8;
            this.lblHinweis.Text = "Bestimmung der Anlegermentalität wählen Sie bitte ein Produkt und geben an, wer die Anlageentscheidung treffen soll. ";
            // 
            // btnReset
            // 
            this.btnReset.BackColor = Color.White;
            this.btnReset.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnReset.ButtonStyle = UIElementButtonStyle.Button3D;
            this.btnReset.ForeColor = Color.Black;
            this.btnReset.Location = new Point(3, 496);
            this.btnReset.Margin = new Padding(0, 0, 10, 0);
            this.btnReset.Name = "btnReset";
            this.btnReset.Size = new Size(166, 25);
            this.btnReset.TabIndex = 43;
            this.btnReset.Tag = "buttonDefault";
            this.btnReset.Text = "Angaben zurücksetzen";
            this.btnReset.Click += new EventHandler(this.btnReset_Click);
            // 
            // lblAlleFragenOK
            // 
            this.lblAlleFragenOK.Location = new Point(173, 496);
            this.lblAlleFragenOK.Name = "lblAlleFragenOK";
            this.lblAlleFragenOK.Size = new Size(620, 25);
            this.lblAlleFragenOK.TabIndex = 42;
            this.lblAlleFragenOK.Tag = "labelWarningBold";
            this.lblAlleFragenOK.Text = "Für eine gestützte Investmentauswahl müssen alle Fragen beantwortet werden.";
            // 
            // btnAlleFragen
            // 
            this.btnAlleFragen.BackColor = Color.White;
            this.btnAlleFragen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnAlleFragen.ButtonStyle = UIElementButtonStyle.Button3D;
            this.btnAlleFragen.ForeColor = Color.Black;
            this.btnAlleFragen.Location = new Point(3, 467);
            this.btnAlleFragen.Margin = new Padding(0, 0, 10, 0);
            this.btnAlleFragen.Name = "btnAlleFragen";
            this.btnAlleFragen.Size = new Size(166, 25);
            this.btnAlleFragen.TabIndex = 44;
            this.btnAlleFragen.Tag = "buttonDefault";
            this.btnAlleFragen.Text = "Alle Fragen anzeigen";
            this.btnAlleFragen.Click += new EventHandler(this.btnAlleFragen_Click);
            // 
            // ctrlEFAFragen1
            // 
            this.ctrlEFAFragen1.Location = new Point(3, 15);
            this.ctrlEFAFragen1.Name = "ctrlEFAFragen1";
            this.ctrlEFAFragen1.Size = new Size(783, 435);
            this.ctrlEFAFragen1.TabIndex = 3;
            // 
            // ctrlAPMFragen1
            // 
            this.ctrlAPMFragen1.Location = new Point(3, 15);
            this.ctrlAPMFragen1.Name = "ctrlAPMFragen1";
            this.ctrlAPMFragen1.Size = new Size(783, 435);
            this.ctrlAPMFragen1.TabIndex = 2;
            // 
            // ctrlEFAFragenListe1
            // 
            this.ctrlEFAFragenListe1.Location = new Point(3, 19);
            this.ctrlEFAFragenListe1.Name = "ctrlEFAFragenListe1";
            this.ctrlEFAFragenListe1.Size = new Size(786, 431);
            this.ctrlEFAFragenListe1.TabIndex = 1;
            // 
            // ctrlAPMFragenListe1
            // 
            this.ctrlAPMFragenListe1.Location = new Point(3, 19);
            this.ctrlAPMFragenListe1.Name = "ctrlAPMFragenListe1";
            this.ctrlAPMFragenListe1.Size = new Size(786, 431);
            this.ctrlAPMFragenListe1.TabIndex = 0;
            // 
            // ctrlAnlegermentalitaet
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.Controls.Add(this.btnAlleFragen);
            this.Controls.Add(this.btnReset);
            this.Controls.Add(this.lblAlleFragenOK);
            this.Controls.Add(this.grpAnleger);
            this.Controls.Add(this.lblHinweis);
            this.Name = "ctrlAnlegermentalitaet";
            this.Size = new Size(798, 528);
            this.grpAnleger.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion
    }
}
