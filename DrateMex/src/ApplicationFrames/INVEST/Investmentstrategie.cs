/*
 * Runs a modal dialog in which the user edits an investment strategy through an embedded tabbed
 * control. The strategy lives in shared InvestmentData and InvestmentFragen objects. The
 * constructor snapshots the editable state before the control sees it. The control edits those
 * objects in place and raises updateGUI, which refreshes the navigation buttons and sends the data
 * again. On OK the entries are checked with confirm prompts, the questions are flagged as changed
 * and the funds are synced to the pension product. On Cancel, OnFormClosing writes the snapshot
 * back, so the caller's objects look untouched.
 */
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;
using EvnoTo.Util;
using Common_Base.Config.Entities.Interfaces;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.Misc;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DrateMex.ApplicationFrames.INVEST
{
    public class Investmentstrategie : UIDetailmasken
    {
        private readonly InvestmentData investmentData;
        private readonly InvestmentFragen investmentFragen;
        private readonly DateTimeJN versicherungsbeginn;
        private readonly VersorgungswegRente rente;
        /// <summary>
        /// Product count and EBT flag are not used here; they are only passed through to the
        /// control on every refresh.
        /// </summary>
        private readonly int cntProdukte;
        private readonly bool isEBT;

        // alte Werte
        private Produktauswahl oldProduktauswahl;
        /// <summary>
        /// These snapshot fields are filled by saveOldValues and written back by OnFormClosing when
        /// the dialog is cancelled.
        /// </summary>
        private Investmentwahl oldInvestmentwahl;
        private decimal oldFENTATIAFondsAnteil;
        private IListJN<InvestmentFond> oldFondsSelected;
        private bool oldVorgabeFENTATIA;
        private InvestmentFragen.AntwortenFrage15 oldAntwort15;
        private InvestmentFragen.AntwortenFrage16 oldAntwort16;
        private InvestmentFragen.AntwortenFrage17 oldAntwort17;
        /// <summary>
        /// Null means no individual investor type has been set; btnOk_Click prompts in exactly that
        /// case.
        /// </summary>
        private Anlegertyp? oldAnlegertyp;
        private MapJN<int, int> oldAntworten;

        private System.ComponentModel.IContainer components = null;
        private DrateMex.CustomControls.INVEST.ctrlInvestment ctrlInvestment1;
        private UltraButton btnBack;
        private UltraButton btnNext;

        public Investmentstrategie(InvestmentData investmentData1, InvestmentFragen investmentFragen1, DateTimeJN versicherungsbeginn1, VersorgungswegRente rente1, int cntProdukte1, bool isEBT1)
        {
            InitializeComponent();
            this.registerKeyEventHandler(this);
            setVisualStyle();
            btnNext.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("Weiter.png");
            btnBack.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("Zurueck.png");

            // Each updateGUI raised by the control reruns fillGUI, which refreshes the Back and
            // Next buttons and pushes the data into the control again.
            ctrlInvestment1.updateGUI += new Common_UI.ApplicationImplementation.Base.UIBasisControl.UpdateGUI(fillGUI);
            investmentData = investmentData1;
            investmentFragen = investmentFragen1;
            versicherungsbeginn = versicherungsbeginn1;
            rente = rente1;
            cntProdukte = cntProdukte1;
            this.isEBT = isEBT1;

            // The title names the product only when a pension route was passed; with null, the
            // designer title stays.
            if (this.rente != null)
                this.lblTitel.Text = "Festlegen der Investmentstrategie für " + this.rente.getProdukt();
            
            // The snapshot must come before fillGUI, because the control works on the same objects
            // and anything changed after this point is what Cancel undoes.
            saveOldValues();

            fillGUI();
        }

        private void saveOldValues()
        {
            // A new list and a new map are filled instead of keeping references, so the clear()
            // calls in OnFormClosing empty only the live collections and not the snapshot.
            oldFondsSelected = new ListJN<InvestmentFond>();
            foreach (var f in investmentData.getFondsSelected())
                oldFondsSelected.add(f);

            oldInvestmentwahl = investmentData.getInvestmentwahl();
            oldProduktauswahl = investmentData.getProduktauswahl();
            oldFENTATIAFondsAnteil = investmentData.getFENTATIAFondsAnteil();
            oldVorgabeFENTATIA = investmentData.isFENTATIAVorgabe();

            oldAntworten = new MapJN<int, int>();
            foreach (var k in investmentFragen.getMyAntworten())
                oldAntworten.put(k.Key, k.Value);

            oldAntwort15 = investmentFragen.getFrage15();
            oldAntwort16 = investmentFragen.getFrage16();
            oldAntwort17 = investmentFragen.getFrage17();
            oldAnlegertyp = investmentFragen.getAnlegertypIndividuell();
        }

        /// <summary>
        /// Back is disabled on the first tab and Next on the last. With two tabs, index 0 gives
        /// Back off and Next on, and index 1 the reverse. The false argument is handed to the
        /// control unchanged.
        /// </summary>
        private void fillGUI()
        {
            if (this.ctrlInvestment1.getAktuellerTab().Index == 0)
                this.btnBack.Enabled = false;
            else
                this.btnBack.Enabled = true;

            if (this.ctrlInvestment1.getAktuellerTab().Index == this.ctrlInvestment1.getAnzahlTabs() - 1)
                this.btnNext.Enabled = false;
            else
                this.btnNext.Enabled = true;

            ctrlInvestment1.setData(investmentData, investmentFragen, false, versicherungsbeginn, rente, cntProdukte, isEBT);
        }

        private void btnNext_Click(object sender, EventArgs e)
        {
            this.ctrlInvestment1.setSelectedTab(0);
        }

        private void btnBack_Click(object sender, EventArgs e)
        {
            this.ctrlInvestment1.setSelectedTab(1);
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // The result stays OK unless a prompt is shown. Only an OK result lets the dialog
            // close; any other answer keeps it open for further editing.
            DialogResult dr = DialogResult.OK;

            // Prüfen, ob Eingaben noch gehen

            // pruefe Individuelle Wahl
            if (investmentData.getInvestmentwahl() == Investmentwahl.EFA)
            {
                // The sum is compared exactly with 1 (100 %), so a total of 0.99 or 1.01 triggers
                // the prompt.
                if (investmentData.getSummeAnteileSelectedFonds() != 1)
                {
                    CustomMessageBox box = new CustomMessageBox("Wollen Sie das Dialogfenster wirklich verlassen?"
                        + "\n\nDie Summe der Anteile Ihrer ausgewählten Fonds"
                        + "\nweicht noch von 100 % ab.", "Hinweis", true, "Ja", "Nein");

                    dr = box.ShowDialog();
                }

                // Ten funds pass and eleven or more prompt. If this check and the share check both
                // fail, the answer to this second prompt replaces the first.
                if (investmentData.getFondsSelected().size() > 10)
                {
                    CustomMessageBox box = new CustomMessageBox("Wollen Sie das Dialogfenster wirklich verlassen?"
                        + "\n\nEs dürfen maximal 10 verschiedene Fonds ausgewählt werden.", "Hinweis", true, "Ja", "Nein");

                    dr = box.ShowDialog();
                }
            }
            // pruefe FENTATIA-Wahl
            else
            {
                // The prompt appears only when questions remain unanswered and no individual
                // investor type was picked. A set type lets the dialog close even with open
                // questions.
                if(!investmentFragen.isAlleFragenBeantwortet(true))
                {
                    if (investmentFragen.getAnlegertypIndividuell() == null)
                    {
                        CustomMessageBox box = new CustomMessageBox("Wollen Sie das Dialogfenster wirklich verlassen?"
                        + "\n\nSie haben noch keinen Anlegertyp bestimmt.", "Hinweis", true, "Ja", "Nein");

                        dr = box.ShowDialog();
                    }
                }
            }    // end else

            if (dr == DialogResult.OK)
            {
                // DialogResult is set to OK before Close, so OnFormClosing does not restore the
                // snapshot.
                this.DialogResult = DialogResult.OK;
                this.investmentFragen.setDatenGeaendert(true);
                // The fund sync needs the pension route, so it is skipped when none was passed.
                if (this.rente != null)
                    FendeDorSync.SyncFonds(this.investmentData, this.rente);
                this.Close();
            }
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // Setting Cancel makes OnFormClosing roll back all edits.
            this.DialogResult = DialogResult.Cancel;
            Close();

            
        }

        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            // Any close with DialogResult Cancel rolls back, including closes not started by the
            // Abbrechen button.
            if (this.DialogResult == DialogResult.Cancel)
            {
                // Änderungen wieder zurücksetzen

                investmentData.setProduktauswahl(oldProduktauswahl);
                investmentData.setInvestmentwahl(oldInvestmentwahl);
                investmentData.setFENTATIA(oldFENTATIAFondsAnteil, oldVorgabeFENTATIA);

                // Funds are rebuilt through addInvestmentFond from each snapshot entry's id and
                // share, rather than by reinserting the stored objects.
                investmentData.getFondsSelected().clear();
                foreach (var f in oldFondsSelected)
                    investmentData.addInvestmentFond(f.getId(), f.getAnteil());

                // The answers map is emptied and refilled in place, so every holder of the map
                // returned by getMyAntworten sees the restored answers.
                investmentFragen.getMyAntworten().clear();
                foreach (var k in oldAntworten)
                    investmentFragen.getMyAntworten().put(k.Key, k.Value);

                investmentFragen.setFrage15(oldAntwort15);
                investmentFragen.setFrage16(oldAntwort16);
                investmentFragen.setFrage17(oldAntwort17);
                investmentFragen.setAnlegertypIndividuell(oldAnlegertyp);
            }
        }    // end OnFormClosing

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.ctrlInvestment1 = new DrateMex.CustomControls.INVEST.ctrlInvestment();
            this.btnBack = new Infragistics.Win.Misc.UltraButton();
            this.btnNext = new Infragistics.Win.Misc.UltraButton();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(818, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(175, 14);
            this.lblTitel.Text = "Festlegen der Investmentstrategie";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(423, 604);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(308, 604);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // ctrlInvestment1
            // 
            this.ctrlInvestment1.Location = new System.Drawing.Point(4, 38);
            this.ctrlInvestment1.Name = "ctrlInvestment1";
            this.ctrlInvestment1.Size = new System.Drawing.Size(802, 554);
            this.ctrlInvestment1.Style = null;
            this.ctrlInvestment1.TabIndex = 32;
            // 
            // btnBack
            // 
            appearance1.BorderColor = System.Drawing.Color.Black;
            this.btnBack.Appearance = appearance1;
            this.btnBack.BackColorInternal = System.Drawing.Color.White;
            this.btnBack.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.btnBack.Enabled = false;
            this.btnBack.ForeColor = System.Drawing.Color.Black;
            this.btnBack.Location = new System.Drawing.Point(612, 604);
            this.btnBack.Name = "btnBack";
            this.btnBack.Size = new System.Drawing.Size(95, 25);
            this.btnBack.TabIndex = 34;
            this.btnBack.Tag = "buttonDefault";
            this.btnBack.Text = "Zurück";
            this.btnBack.Click += new System.EventHandler(this.btnBack_Click);
            // 
            // btnNext
            // 
            appearance2.BorderColor = System.Drawing.Color.Black;
            appearance2.ImageHAlign = Infragistics.Win.HAlign.Right;
            this.btnNext.Appearance = appearance2;
            this.btnNext.BackColorInternal = System.Drawing.Color.White;
            this.btnNext.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.btnNext.ForeColor = System.Drawing.Color.Black;
            this.btnNext.Location = new System.Drawing.Point(710, 604);
            this.btnNext.Margin = new System.Windows.Forms.Padding(3, 3, 10, 3);
            this.btnNext.Name = "btnNext";
            this.btnNext.Size = new System.Drawing.Size(95, 25);
            this.btnNext.TabIndex = 33;
            this.btnNext.Tag = "buttonDefault";
            this.btnNext.Text = "Weiter";
            this.btnNext.Click += new System.EventHandler(this.btnNext_Click);
            // 
            // Investmentstrategie
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(818, 641);
            this.Controls.Add(this.btnBack);
            this.Controls.Add(this.btnNext);
            this.Controls.Add(this.ctrlInvestment1);
            this.Name = "Investmentstrategie";
            this.Text = "Anlegertyp bestimmen";
            this.Titel = "Festlegen der Investmentstrategie";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.ctrlInvestment1, 0);
            this.Controls.SetChildIndex(this.btnNext, 0);
            this.Controls.SetChildIndex(this.btnBack, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
