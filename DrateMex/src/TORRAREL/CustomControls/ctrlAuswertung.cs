/*
 * Lets the user tick any of nine report sections, keeps a master checkbox and the print button in
 * step with them, and on click builds a PDF from a Word template. The nine section checkboxes and
 * chkAll change each other through their CheckedChanged handlers, and the shared updating flag
 * stops those changes from bouncing back and forth. setData supplies the vipa object and contract
 * number that the print handler passes to TXTextGenReport, so it has to be called before printing.
 * The finished PDF is written to the TEMP directory and opened in an external process.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;
using DrateMex.TORRAREL.Print;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Util;
using EvraRia.IO;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinEditors;
using TXTextControl;
using ViewMode=TXTextControl.ViewMode;

namespace DrateMex.TORRAREL.CustomControls
{
    public partial class ctrlAuswertung : UIBasisControl
    {
        /// <summary>
        /// The nine section checkboxes, filled in the constructor. Their index order matches the
        /// order of the chkValue flags built in btnDrucken_Click.
        /// </summary>
        private readonly UltraCheckEditor[] chkBoxes = new UltraCheckEditor[9];

        #region Felder

        private VIPA vipa;
        private int  vertragsnummer;
        /// <summary>
        /// Re-entrancy guard shared by chkAll_CheckedChanged and setCheckStateAll, so a change made
        /// in code does not run the other handler's logic again.
        /// </summary>
        private bool updating;

        #endregion

        #region Konstruktoren

        public ctrlAuswertung()
        {
            InitializeComponent();
            // Nur ausführen, wenn Applikations-Context (z.B. im Designer) bereits verfügbar ist
            if (AppContextProvider.getApplicationContext() == null)
            {
                // Without an application context (for example in the designer), the constructor
                // stops after the designer layout, so styling, the button image and chkBoxes are
                // not set up.
                return;
            }

            registerKeyEventHandler(this);
            setVisualStyle();
            btnDrucken.Appearance.Image = ResourceHelper.getResourceImage("PDF.png");

            // Same order as the chkValue array passed to TXTextGenReport. Reordering here without
            // reordering there changes only the "all/none" counting, not which sections are
            // printed.
            chkBoxes[0] = chkVertragsauskunft;
            chkBoxes[1] = chkAuskunftsvollmacht;
            chkBoxes[2] = chkIdentitaetspruefung;
            chkBoxes[3] = chkAuszahlungsbescheid;
            chkBoxes[4] = chkPolicenEmpfangsbescheinigung;
            chkBoxes[5] = chkThemenuebersicht;
            chkBoxes[6] = chkAuszahlungsanweisungen;
            chkBoxes[7] = chkPostzustellungsvollmacht;
            chkBoxes[8] = chkDatenanreicherungsformular;
        }

        #endregion

        #region Handler für den Designer

        private void chkAll_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return;
            // Setting each box's Checked below raises its CheckedChanged, which calls
            // setCheckStateAll. That call returns at once while the flag is set, so chkAll is not
            // recalculated halfway through the loop.
            updating = true;

            // all UltraCheckEditors have to get the value of chkAll
            foreach (UltraCheckEditor checkEditor in chkBoxes)
            {
                // Copies chkAll's current Checked value onto every section box, ticking all nine
                // or clearing all nine.
                checkEditor.Checked = chkAll.Checked;
            }

            // disable the print button if all checkboxes are unchecked
            btnDrucken.Enabled = chkAll.Checked;

            updating = false;
        }

        private void chkVertragsauskunft_CheckedChanged(object sender, EventArgs e)
        {
            setCheckStateAll();
        }

        private void chkAuskunftsvollmacht_CheckedChanged(object sender, EventArgs e)
        {
            setCheckStateAll();
        }

        private void chkIdentitaetspruefung_CheckedChanged(object sender, EventArgs e)
        {
            setCheckStateAll();
        }

        private void chkAuszahlungsbescheid_CheckedChanged(object sender, EventArgs e)
        {
            setCheckStateAll();
        }

        private void chkPolicenEmpfangsbescheinigung_CheckedChanged(object sender, EventArgs e)
        {
            setCheckStateAll();
        }

        private void chkThemenuebersicht_CheckedChanged(object sender, EventArgs e)
        {
            setCheckStateAll();
        }

        private void chkAuszahlungsanweisungen_CheckedChanged(object sender, EventArgs e)
        {
            setCheckStateAll();
        }

        private void chkPostzustellungsvollmacht_CheckedChanged(object sender, EventArgs e)
        {
            setCheckStateAll();
        }

        private void chkDatenanreicherungsformular_CheckedChanged(object sender, EventArgs e)
        {
            setCheckStateAll();
        }

        private void setCheckStateAll()
        {
            // all report request checkboxes are changed so the "check all" checkbox will be changed too
            if (updating) return;
            updating = true;

            // Counts the ticked sections. For example, 3 of 9 ticked enables the button and puts
            // chkAll into Indeterminate, 0 disables the button, and 9 ticks chkAll.
            int count = 0;
            foreach (var checkBox in chkBoxes)
            {
                if (checkBox.Checked)
                {
                    count++;
                }
            }
            btnDrucken.Enabled = count > 0;
            // chkAll is ticked when all nine are ticked, unticked when none are, indeterminate otherwise.
            // Its handler returns early because updating is still true.
            chkAll.CheckState = count == chkBoxes.Length ? CheckState.Checked
                                : count == 0 ? CheckState.Unchecked : CheckState.Indeterminate;

            updating = false;
        }

        private void btnDrucken_Click(object sender, EventArgs e)
        {
            // Flag order must match what TXTextGenReport expects and mirrors chkBoxes.
            bool[] chkValue =
                {
                    chkVertragsauskunft.Checked,
                    chkAuskunftsvollmacht.Checked,
                    chkIdentitaetspruefung.Checked,
                    chkAuszahlungsbescheid.Checked,
                    chkPolicenEmpfangsbescheinigung.Checked,
                    chkThemenuebersicht.Checked,
                    chkAuszahlungsanweisungen.Checked,
                    chkPostzustellungsvollmacht.Checked,
                    chkDatenanreicherungsformular.Checked
                };

            // initialisieren der PDF-Controls
            var tx=new TextControl();
            tx.ViewMode = ViewMode.PageView;
            // The TextControl is never added to a form. CreateControl forces it to be created so
            // it can load, generate and save on its own.
            tx.CreateControl();

            // Pfad und Laden der ReportVorlage holen
            string vorlage=ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates()+"ReportvorlageCommonTORRAREL.doc";
            try
            {
                var loadSettings = new LoadSettings();
                tx.Load(vorlage, StreamType.MSWord, loadSettings);
            }
            catch (Exception)
            {
                // A missing or locked template does not stop the print. The generator then runs on
                // a document holding only this message, so the user still gets a PDF that shows
                // the problem.
                tx.Text = String.Format(@"Reportvorlage ""{0}"" nicht vorhanden oder gesperrt. Bitte Verzeichnis überprüfen", vorlage);
            }

            // PDF generieren
            TXTextGenReport txPDFGen=new TXTextGenReport(vipa, vertragsnummer, chkValue);
            txPDFGen.setTxControl(tx);
            // Uses the same calculation date that also appears at the end of the file name.
            txPDFGen.starteTextgenerierung(AppContextProvider.getApplicationContext().getBerechnungsdatum(), false, false, false);

            // Namen für das PDF erzeugen
            string pdfName = Kunde.getPerson(vipa).getName()
                             + "_"
                             + Kunde.getPerson(vipa).getVorname()

                             + "_Vertrag_"
                             + +vertragsnummer

                             + "_" + Kunde.getAktuellesProgramm().getProgrammName()

                             + "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

            // erzeugtes PDF abspeichern
            string path = Environment.GetEnvironmentVariable("TEMP") + FileUtilJN.SEPARATOR + pdfName + ".pdf";
            // Only an IOException, such as when a PDF with the same name is still open, is turned
            // into a message box. Any other exception from saving or starting the viewer
            // propagates.
            try
            {
                tx.Save(path, StreamType.AdobePDF);
                Common_UI.Util.ExternProzessStarter.shellStart(path);
            }
            catch (IOException)
            {
                MessageBox.Show("Dokument konnte nicht erstellt bzw. geladen werden.\nEvtl. ist es bereits geöffnet",
                                ConfigManager.getInstance().getApplicationSettings().getApplicationName(),
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Stop);
            }
        }

        #endregion

        #region public void Functions

        /// <summary>
        /// Stores the data that btnDrucken_Click needs and puts the contract number in the button
        /// text. The button is enabled when chkAll is Checked or Indeterminate, that is, when at
        /// least one section is ticked.
        /// </summary>
        public void setData(VIPA vipa, int vertragsnummer)
        {
            this.vipa = vipa;
            this.vertragsnummer = vertragsnummer;
            btnDrucken.Text = "Dokumente Vertrag " + vertragsnummer;
            btnDrucken.Enabled = chkAll.CheckState!=CheckState.Unchecked;
        }

        #endregion
    }
}
