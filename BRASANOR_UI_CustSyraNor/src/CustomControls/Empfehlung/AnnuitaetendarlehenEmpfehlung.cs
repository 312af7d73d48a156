/*
 * Shows the read-only totals of the annuity loan from a scenario and opens a comparison dialog on
 * request. Szenario must be set before fillGUI is called, or the first scenario call throws
 * NullReferenceException. fillGUI reads one loan output object, plus the discount factor from the
 * scenario's loan data. The detail button passes tabIndex and the scenario to
 * VergleichAnnuitaetendarlehenFestdarlehen, so a subclass that changes tabIndex opens a different
 * tab.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using BRASANOR_Core_CustSyraNor.Model.SzenarioDaten;
using BRASANOR_UI_CustSyraNor.ApplicationFrames;

namespace BRASANOR_UI_CustSyraNor.CustomControls.Empfehlung
{
    /// <summary>
    /// Recommendation panel of the annuity loan: repayments, interest, tax deduction and net cost
    /// over the term, and the net cost discounted to today. The detail button opens the
    /// comparison dialog on the tab of this loan.
    /// </summary>
    public class AnnuitaetendarlehenEmpfehlung : UIBasisControl
    {
        /// <summary>
        /// Shared with the subclass, which reads it in its own fillGUI and click handlers.
        /// </summary>
        protected BRASANORSzenarioSyraNor mSzenario;

        /// <summary>Tab of the comparison dialog that the detail button opens.</summary>
        protected int tabIndex = 0;

        protected Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraPanel pnlStrich;
        /// <summary>
        /// The fields are protected so that FestdarlehenEmpfehlung can refill and restyle them;
        /// there, this field shows pension contributions.
        /// </summary>
        protected CurrencyInput neSummeTilgungen;
        protected CurrencyInput neSummeZinsen;
        protected CurrencyInput neSteuerabzug;
        protected CurrencyInput neNettoaufwand;
        protected PercentageInput neAbzinsungsfaktor;
        protected CurrencyInput neNettoaufwandNachAbzinsung;
        public DetailButton btnDetailVergleichAnnuitaetFestdarlehen;

        public AnnuitaetendarlehenEmpfehlung()
        {
            // This method is private, so a subclass's own InitializeComponent runs after it and
            // can override what it sets.
            InitializeComponent();
        }

        public BRASANORSzenarioSyraNor Szenario
        {
            get { return mSzenario; }
            set { mSzenario = value; }
        }

        public override void fillGUI()
        {
            // Every figure below except the discount factor comes from this single output object.
            Tool_Core.BRASANOR.Calc.Types.DarlehenOutput annuitaet = mSzenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe();
            neSummeTilgungen.Value = annuitaet.getSummeTilgung();
            neSummeZinsen.Value = annuitaet.getSummeZinsen();
            neSteuerabzug.Value = annuitaet.getSummeSteuerabzugZinsen();
            neNettoaufwand.Value = annuitaet.getSummeNettoaufwand();
            // The factor comes from the loan data, not from the annuity output, and the subclass
            // reads the same source.
            neAbzinsungsfaktor.Value = mSzenario.getDarlehensangaben().getAbdiskontierungsFaktor();
            neNettoaufwandNachAbzinsung.Value = annuitaet.getSummeNettoaufwandAbdiskontiert();
        }

        private void btnDetailVergleichAnnuitaetFestdarlehen_Click(object sender, EventArgs e)
        {
            // The wait cursor covers only the dialog's construction and is reset before the modal
            // dialog opens.
            Cursor = Cursors.WaitCursor;
            VergleichAnnuitaetendarlehenFestdarlehen vergleich = new VergleichAnnuitaetendarlehenFestdarlehen(tabIndex, mSzenario);
            Cursor = Cursors.Default;
            vergleich.ShowDialog();
        }

        /// <summary>
        /// The six numeric fields are made read-only, skipped by Tab and sized 106x20 in one loop.
        /// pnlStrich is a 1-pixel black line at y 85, between the tax row and the net cost row.
        /// </summary>
        private void InitializeComponent()
        {
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlStrich = new Infragistics.Win.Misc.UltraPanel();
            this.neSummeTilgungen = new CurrencyInput();
            this.neSummeZinsen = new CurrencyInput();
            this.neSteuerabzug = new CurrencyInput();
            this.neNettoaufwand = new CurrencyInput();
            this.neAbzinsungsfaktor = new PercentageInput();
            this.neNettoaufwandNachAbzinsung = new CurrencyInput();
            this.btnDetailVergleichAnnuitaetFestdarlehen = new DetailButton();
            this.SuspendLayout();
            // 
            // labels
            // 
            this.label1.Location = new System.Drawing.Point(7, 10);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(194, 14);
            this.label1.Text = "Summe Tilgungen";
            this.label2.Location = new System.Drawing.Point(7, 36);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(194, 14);
            this.label2.Text = "zzgl. Summe Zinsen";
            this.label3.Location = new System.Drawing.Point(7, 62);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(194, 14);
            this.label3.Text = "abzgl. Steuerabzug (Zinsen)";
            this.label4.Location = new System.Drawing.Point(7, 95);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(194, 14);
            this.label4.Text = "= Nettoaufwand";
            this.label5.Location = new System.Drawing.Point(7, 122);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(194, 14);
            this.label5.Text = "Abzinsungsfaktor";
            this.label6.Location = new System.Drawing.Point(7, 148);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(194, 14);
            this.label6.Text = "Nettoaufwand nach Abzinsung";
            this.pnlStrich.BackColorInternal = System.Drawing.Color.Black;
            this.pnlStrich.Location = new System.Drawing.Point(7, 85);
            this.pnlStrich.Name = "pnlStrich";
            this.pnlStrich.Size = new System.Drawing.Size(354, 1);
            this.pnlStrich.Tag = "ignore";
            // 
            // read-only figures
            // 
            this.neSummeTilgungen.Location = new System.Drawing.Point(255, 7);
            this.neSummeZinsen.Location = new System.Drawing.Point(255, 33);
            this.neSteuerabzug.Location = new System.Drawing.Point(255, 59);
            this.neNettoaufwand.Location = new System.Drawing.Point(255, 92);
            this.neAbzinsungsfaktor.Location = new System.Drawing.Point(255, 119);
            this.neNettoaufwandNachAbzinsung.Location = new System.Drawing.Point(255, 145);
            this.neSummeTilgungen.Name = "neSummeTilgungen";
            this.neSummeZinsen.Name = "neSummeZinsen";
            this.neSteuerabzug.Name = "neSteuerabzug";
            this.neNettoaufwand.Name = "neNettoaufwand";
            this.neAbzinsungsfaktor.Name = "neAbzinsungsfaktor";
            this.neNettoaufwandNachAbzinsung.Name = "neNettoaufwandNachAbzinsung";
            foreach (Infragistics.Win.UltraWinEditors.UltraNumericEditorBase feld in new Infragistics.Win.UltraWinEditors.UltraNumericEditorBase[] { neSummeTilgungen, neSummeZinsen, neSteuerabzug, neNettoaufwand, neAbzinsungsfaktor, neNettoaufwandNachAbzinsung })
            {
                feld.ReadOnly = true;
                feld.TabStop = false;
                feld.Size = new System.Drawing.Size(106, 20);
            }
            // 
            // btnDetailVergleichAnnuitaetFestdarlehen
            // 
            this.btnDetailVergleichAnnuitaetFestdarlehen.Location = new System.Drawing.Point(224, 145);
            this.btnDetailVergleichAnnuitaetFestdarlehen.Name = "btnDetailVergleichAnnuitaetFestdarlehen";
            this.btnDetailVergleichAnnuitaetFestdarlehen.Size = new System.Drawing.Size(22, 22);
            this.btnDetailVergleichAnnuitaetFestdarlehen.TabStop = false;
            this.btnDetailVergleichAnnuitaetFestdarlehen.Tag = "detailButton";
            this.btnDetailVergleichAnnuitaetFestdarlehen.Click += new System.EventHandler(this.btnDetailVergleichAnnuitaetFestdarlehen_Click);
            // 
            // AnnuitaetendarlehenEmpfehlung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.AddRange(new Control[] { label1, label2, label3, pnlStrich, label4, label5, label6,
                neSummeTilgungen, neSummeZinsen, neSteuerabzug, neNettoaufwand, neAbzinsungsfaktor, neNettoaufwandNachAbzinsung,
                btnDetailVergleichAnnuitaetFestdarlehen });
            this.Name = "AnnuitaetendarlehenEmpfehlung";
            this.Size = new System.Drawing.Size(367, 183);
            this.ResumeLayout(false);
        }
    }
}
