/*
 * Builds the evaluation screen in two stages. The constructor adds six chapter check boxes to the
 * contents group through Inhalt. initAuswertung then runs the base setup and fills one pyramid
 * control each for need, gap and gap after implementation from the customer's scenario. It renders
 * the three to images for the report generator and disposes the controls afterwards.
 */
using System.Drawing;
using Common_Base.Application;
using DrateMex.BIO.Components.BioPyramide;
using DrateMex.BIO.CustomControls.AbsicherungslueckeControls;
using EvnoTo.BIO.Model.SzenarioDaten;

namespace DrateMex.BIO.ApplicationControls
{
    /// <summary>
    /// Evaluation step of the risk module: the common evaluation with the chapters of the BIO
    /// report (its print settings chkRisikofragen ... chkAuswertung) to choose, whose "Analyse
    /// anzeigen" shows DrateMex.BIO.Print.TXTextGenReport with the pyramids of the need, of the
    /// gap and of the gap after the new cover, drawn as the steps Absicherungsbedarf,
    /// Absicherungslücke and Übersicht draw them.
    /// </summary>
    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        public Auswertung()
        {
            InitializeComponent();

            // Without an application context, hiding the tables tab and applying the visual style
            // are skipped, but the check boxes are already created.
            if (AppContextProvider.getApplicationContext() == null) return;

            utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;
            this.setVisualStyle();
        }

        protected override void initAuswertung()
        {
            base.initAuswertung();
            BIOSzenario szenario = (BIOSzenario)Kunde.getSzenario();
            // The pyramid controls are only used for drawing, so each image is taken inside the
            // using block, before the control is disposed.
            using (BioPyramide bedarf = Pyramide(Modus.AMPELMODUSEINSCHICHTIG, 795, 488))
            using (BioPyramide luecke = Pyramide(Modus.AMPELMODUSMEHRSCHICHTIG, 781, 444))
            using (BioPyramide nachUmsetzung = Pyramide(Modus.AMPELMODUSMEHRSCHICHTIG, 781, 444))
            {
                Absicherungspyramide.setPyramideAbsicherungsbedarf(szenario, bedarf);
                // The setters take their arguments in different orders: here the pyramid comes
                // first and the scenario second.
                Absicherungspyramide.setPyramideAbsicherungsLuecke(luecke, szenario);
                Absicherungspyramide.setPyramideAbsicherungsLueckeNachUmsetzung(nachUmsetzung, szenario);
                TextGenerator = new DrateMex.BIO.Print.TXTextGenReport(bedarf.GetPyramideAsImage(), luecke.GetPyramideAsImage(), nachUmsetzung.GetPyramideAsImage());
            }
        }

        private static BioPyramide Pyramide(Modus modus, int breite, int hoehe)
        {
            return new BioPyramide { Size = new Size(breite, hoehe), FontSchichten = new Font("Arial", 16F), Modus = modus };
        }

        private void Inhalt(string name, string text, int zeile)
        {
            Infragistics.Win.UltraWinEditors.UltraCheckEditor chk = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            chk.CheckAlign = ContentAlignment.MiddleRight;
            chk.Checked = true;
            chk.CheckState = System.Windows.Forms.CheckState.Checked;
            // Rows are placed 26 pixels apart, starting at y = 81: row 0 is at 81, and row 5
            // (Gesamtergebnis) is at 81 + 130 = 211.
            chk.Location = new Point(22, 81 + 26 * zeile);
            chk.Name = name;
            chk.Size = new Size(307, 19);
            chk.Text = text;
            this.grpInhalte.Controls.Add(chk);
        }

        private void InitializeComponent()
        {
            this.grpInhalte.SuspendLayout();
            this.SuspendLayout();
            this.chkPersEinkommen.Text = "Persönliche Situation";
            Inhalt("chkRisikofragen", "Risikoprofil", 0);
            Inhalt("chkEinkommen", "Lebenseinkommen", 1);
            Inhalt("chkAbsicherungsbedarf", "Absicherungsbedarf", 2);
            Inhalt("chkAbsicherungsluecke", "Absicherungslücken", 3);
            Inhalt("chkUmsetzung", "Neue Absicherung", 4);
            Inhalt("chkAuswertung", "Gesamtergebnis", 5);
            this.Name = "Auswertung";
            this.grpInhalte.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
