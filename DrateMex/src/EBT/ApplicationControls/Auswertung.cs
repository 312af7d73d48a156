/*
 * Provides the evaluation step of the single-premium module on top of the common evaluation
 * control. The constructor hides the inherited table tab. initAuswertung installs the EBT report
 * text generator after the base set-up has run. The designer method relabels an inherited checkbox
 * and appends six chapter checkboxes to the inherited content group.
 */
using Common_Base.Application;

namespace DrateMex.EBT.ApplicationControls
{
    /// <summary>
    /// Evaluation step of the single-premium module: the common evaluation with the chapters of
    /// the EBT report (its print settings chkVorgaben ... chkInvestmentstrategie) to choose, whose
    /// "Analyse anzeigen" shows DrateMex.EBT.Print.TXTextGenReport.
    /// </summary>
    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVorgaben;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktwuensche;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkErgebnis;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBerechnung;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkInvestmentstrategie;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkHinweis;

        public Auswertung()
        {
            InitializeComponent();

            // Without an application context, as in the designer, the table tab stays visible and
            // no visual style is applied.
            if (AppContextProvider.getApplicationContext() == null) return;

            utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;
            this.setVisualStyle();
        }

        protected override void initAuswertung()
        {
            base.initAuswertung();
            // This is assigned after the base call, so any generator set by the base
            // initialisation is replaced rather than the other way round.
            TextGenerator = new DrateMex.EBT.Print.TXTextGenReport();
        }

        /// <summary>
        /// Creates one chapter checkbox, already checked, and adds it to grpInhalte. It returns the
        /// box so the caller can keep it in a field. The top edge is 81 + 26 × zeile, so row 0 sits
        /// at y 81 and row 5 at 81 + 130 = 211.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor Inhalt(string name, string text, int zeile)
        {
            Infragistics.Win.UltraWinEditors.UltraCheckEditor chk = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            chk.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            chk.Checked = true;
            chk.CheckState = System.Windows.Forms.CheckState.Checked;
            chk.Location = new System.Drawing.Point(22, 81 + 26 * zeile);
            chk.Name = name;
            chk.Size = new System.Drawing.Size(307, 19);
            chk.Text = text;
            this.grpInhalte.Controls.Add(chk);
            return chk;
        }

        /// <summary>
        /// grpInhalte and chkPersEinkommen come from the base control. The chapter boxes are passed
        /// rows 0 to 5 in print order, and their layout is suspended until all of them are added.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpInhalte.SuspendLayout();
            this.SuspendLayout();
            this.chkPersEinkommen.Text = "Persönliche Daten";
            this.chkVorgaben = Inhalt("chkVorgaben", "Vorgaben", 0);
            this.chkProduktwuensche = Inhalt("chkProduktwuensche", "Produktwünsche", 1);
            this.chkErgebnis = Inhalt("chkErgebnis", "Ergebnis", 2);
            this.chkBerechnung = Inhalt("chkBerechnung", "Berechnung", 3);
            this.chkInvestmentstrategie = Inhalt("chkInvestmentstrategie", "Investmentstrategie", 4);
            this.chkHinweis = Inhalt("chkHinweis", "Informationen und Hinweise", 5);
            this.Name = "Auswertung";
            this.grpInhalte.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
