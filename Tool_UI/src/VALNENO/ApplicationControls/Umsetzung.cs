/*
 * Provides the control where the user picks an employee group from the current VALNENO scenario
 * and generates analysis PDFs, an Excel overview and a protocol for that group's employees. OnLoad
 * fills the group combo box from the scenario, using each group's GUID as the key. The change
 * handlers of the selection controls all lead to DataUpdated, which revalidates and recomputes
 * which buttons are enabled. Generation asks for a writable target folder, stores it in the
 * scenario, prepares one shared Excel workbook, hands everything to a progress dialog and then
 * saves the workbook. The stored folder also decides whether the button that opens the created
 * analyses is shown.
 */
using System;
using System.IO;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.IO;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Tool_Core.VALNENO.Model.Interfaces;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Print.VALNENO.Print;
using Tool_UI.VALNENO.ApplicationFrames;

namespace Tool_UI.VALNENO.ApplicationControls
{
    public partial class Umsetzung : UIBasis
    {
        /// <summary>
        /// Cached in OnLoad; printReport and the folder-button logic read and write the analysis
        /// folder through it.
        /// </summary>
        protected VALNENOSzenario szenario;

        public Umsetzung()
        {
            InitializeComponent();
            setVisualStyle();

            // Without an application context, loading the resource image is skipped.
            if (AppContextProvider.getApplicationContext() == null) return;

            btnErstellteAnalysen.Appearance.Image = ResourceHelper.getResourceImage("folder.png");
        }

        protected override void OnLoad(EventArgs e)
        {
            // Without an application context, there is no scenario to read groups from.
            if (AppContextProvider.getApplicationContext() == null) return;

            IListJN<KeyValuePairJN<string, string>> mitarbeitergruppen = new ListJN<KeyValuePairJN<string, string>>();

            foreach (Mitarbeitergruppe gruppe in ((VALNENOSzenario)Kunde.getSzenario()).getMitarbeitergruppen())
            {
                mitarbeitergruppen.add(new KeyValuePairJN<string, string>(gruppe.getGuid(), gruppe.getBezeichnung()));
            }

            szenario = (VALNENOSzenario)Kunde.getSzenario();

            // The combo box shows Value (the group name) and returns Key (the GUID), which
            // getMitarbeiterGruppe uses to look the group up again.
            cbMitarbeitergruppe.DataSource = mitarbeitergruppen;
            cbMitarbeitergruppe.SelectedIndex = 0;

            // The cached szenario must be set before this, because manageButtonVisibility reads
            // it.
            setButtonStates();
            manageButtonVisibility();
        }

        public override void DataUpdated()
        {
            checkValidation();
            setButtonStates();
        }

        protected virtual void setButtonStates()
        {
            // Example: with "all employees" checked, or with no group found, the selection button
            // stays disabled.
            btnAuswahl.Enabled = rdbAuswahlMitarbeiter.Checked && getMitarbeiterGruppe() != null;
            // Generation needs at least one output checkbox and a group with at least one
            // employee. Example: with only Excel checked and 0 employees, the button is disabled.
            // The protocol checkbox follows this state.
            btnAnalyseAngebot.Enabled = (chkAnalyseAngebot.Checked || chkExcelAngebot.Checked) && getMitarbeiterGruppe() != null && getMitarbeiterGruppe().getMitarbeiter().size() > 0;
            chkProtokollAngebot.Enabled = btnAnalyseAngebot.Enabled;
        }

        protected virtual void btnAuswahl_Click(Object sender, EventArgs e)
        {
            IMitarbeiterGruppe mitarbeiterGruppe = getMitarbeiterGruppe();

            if (mitarbeiterGruppe != null)
            {
                new MitarbeiterListe(mitarbeiterGruppe, mitarbeiterGruppe.getMitarbeiter()).ShowDialog();
            }

            // Runs even if the dialog was not shown, because the employee list may have changed
            // and that affects whether generation is enabled.
            DataUpdated();
        }

        protected virtual void cbMitarbeitergruppe_SelectedValueChanged(Object sender, EventArgs e)
        {
            CustomSettingsVersorgungswege versorgungswege = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege();
            IMitarbeiterGruppe gruppe = getMitarbeiterGruppe();

            if (gruppe != null)
            {
                // The label shows the configured default product name for the group's pension
                // type.
                lblBAVWeg.Text = versorgungswege.getProduktDefaultName(gruppe.getRententyp());
            }
            else
            {
                lblBAVWeg.Text = "kein Durchführungsweg gewählt.";
            }

            DataUpdated();
        }

        private IMitarbeiterGruppe getMitarbeiterGruppe()
        {
            // If the combo box has no value, an empty GUID is passed to findGroup; callers treat a
            // null result as "no group".
            String mitarbeiterGruppeGuid = String.Empty;

            if (cbMitarbeitergruppe.Value != null)
            {
                mitarbeiterGruppeGuid = (string)cbMitarbeitergruppe.Value;
            }

            IMitarbeiterGruppe mitarbeiterGruppe = ((VALNENOSzenario)Kunde.getSzenario()).findGroup(mitarbeiterGruppeGuid);

            return mitarbeiterGruppe;
        }

        private void rdbAlleMitarbeiter_CheckedChanged(Object sender, EventArgs e)
        {
            DataUpdated();
        }

        private void btnAnalyseAngebot_Click(Object sender, EventArgs e)
        {
            printReport();
        }

        protected string getFolderDialog()
        {
            FolderBrowserDialog folderBrowserDlg = new FolderBrowserDialog();
            folderBrowserDlg.Description = "Bitte wählen Sie den Ordner aus, in dem die Unterlagen gespeichert werden sollen.";
            DialogResult result = folderBrowserDlg.ShowDialog();

            if (result == DialogResult.OK)
            {
                // The chosen folder is only accepted if a test file can be created in it.
                if (hasWriteAccessToFolder(folderBrowserDlg.SelectedPath))
                {
                    // The trailing separator is appended here, so callers receive a folder path
                    // that already ends in the separator.
                    return folderBrowserDlg.SelectedPath + FileUtilJN.SEPARATOR;
                }

                new CustomMessageBox("Auf den ausgewählten Dateipfad haben Sie keine Zugriffsrechte, bitte wählen Sie einen anderen Dateipfad aus oder wenden Sie sich an Ihren Systembetreuer.").Show();
            }

            // Returned both when the dialog is cancelled and when the folder is not writable.
            return String.Empty;
        }

        protected virtual void printReport()
        {
            IMitarbeiterGruppe mitarbeiterGruppe = getMitarbeiterGruppe();

            bool isSinglePDF = true;
            String savePath = getFolderDialog();
            // The path is stored before the empty check, so a cancelled dialog clears the stored
            // folder and hides the open-folder button.
            szenario.setCurrentFolderUmsetzungAnalysen(savePath);
            manageButtonVisibility();

            if (rdbSinglePDFAngebot.Checked) isSinglePDF = false;
            bool printForAll = rdbAuswahlMitarbeiter.Checked;
            bool printProtokoll = chkProtokollAngebot.Checked;
            bool printExcel = chkExcelAngebot.Checked;
            bool printAnalysis = chkAnalyseAngebot.Checked;

            if (String.IsNullOrEmpty(savePath)) return;

            if (mitarbeiterGruppe != null)
            {

                // Excel Workbook erzeugen
                Infragistics.Excel.Workbook workbook = new Infragistics.Excel.Workbook();
                // The 97–2003 format matches the .xls extension used when saving.
                workbook.SetCurrentFormat(Infragistics.Excel.WorkbookFormat.Excel97To2003);

                // Header rows are written first, so the progress dialog can add one row per
                // employee to the same workbook.
                ExcelExport exExport = new ExcelExport();
                if (printProtokoll)
                    exExport.generateProtokollHeader(workbook, true);
                if (printExcel)
                    exExport.generateExcelExportHeader(workbook, true);

                // ShowDialog blocks until printing finishes, so the workbook is complete before it
                // is saved below.
                new DruckenMitProgress(mitarbeiterGruppe, true, printForAll, isSinglePDF, savePath, workbook, printExcel, printProtokoll, printAnalysis).ShowDialog();

                // Excel abspeichern
                if (printProtokoll || printExcel)
                    workbook.Save(Path.Combine(savePath, "Analyse_" + EvraRia.Util.StringUtilJN.replaceInvalidCharacters((mitarbeiterGruppe.getBezeichnung() ?? String.Empty).Trim()) + "_vom_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString() + ".xls"));
            }
        }

        private bool hasWriteAccessToFolder(String folderPath)
        {
            try
            {
                // A one-byte-buffer file with DeleteOnClose is created and removed at once. Any
                // exception, such as missing rights or an invalid path, counts as no write access.
                using (FileStream fs = File.Create(Path.Combine(folderPath, "Access.txt"), 1, FileOptions.DeleteOnClose))
                {
                }

                return true;
            }
            catch
            {
                return false;
            }
        }

        private void chkAnalyseAngebot_CheckedChanged(Object sender, EventArgs e)
        {
            DataUpdated();
        }

        private void chkExcelAngebot_CheckedChanged(Object sender, EventArgs e)
        {
            DataUpdated();
        }

        private void btnErstellteAnalysen_Click(Object sender, EventArgs e)
        {
            openFolderPath(szenario.getCurrentFolderUmsetzungAnalysen());
        }

        protected void openFolderPath(String path)
        {
            // An empty stored folder means nothing has been generated yet, so the click does
            // nothing.
            if (!path.Equals(String.Empty))
            {
                if (Directory.Exists(path))
                {
                    Common_UI.Util.ExternProzessStarter.shellStart(path);
                }
                else
                {
                    new CustomMessageBox("Der ausgewählte Ordner ist nicht mehr verfügbar.").Show();
                }
            }
        }

        protected virtual void manageButtonVisibility()
        {
            // The button is shown only when a folder from an earlier generation is stored in the
            // scenario.
            btnErstellteAnalysen.Visible = !String.IsNullOrEmpty(szenario.getCurrentFolderUmsetzungAnalysen());
        }
    }
}
