/*
 * Lets the user pick an employee group, choose outputs (proposal documents, an Excel overview, a
 * log) and generate them into a folder chosen in a dialog. OnLoad fills the group combo, whose
 * ValueChanged updates the pension-path label and the button states, and then caches the scenario,
 * which holds the last output folder. Checkbox and radio changes go through DataUpdated to
 * setButtonStates. Generating asks for a writable folder, stores it in the scenario, runs the
 * modal DruckenMitProgress dialog with a shared workbook, and afterwards saves that workbook when
 * Excel or log output was requested. The open-folder button opens the stored folder.
 */
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Util;
using EvraRia.IO;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Tool_Core.VALNENO.Model.Interfaces;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_UI.VALNENO.ApplicationFrames;

namespace Tool_UI.VALNENO.ApplicationControls
{
    /// <summary>
    /// Campaign screen: pick an employee group, choose which outputs to produce, and write them to
    /// a user-selected writable folder.
    /// </summary>
    public class Kampagne : UIBasis
    {
        /// <summary>
        /// Null until OnLoad assigns it; the generate, open-folder and visibility methods read and
        /// write the stored output folder through it.
        /// </summary>
        protected VALNENOSzenario szenario;

        private IContainer components = null;

        /// <summary>
        /// Checked in the designer; together with chkExcel it decides whether generation is
        /// enabled.
        /// </summary>
        protected UltraCheckEditor chkVorschlag;

        private UltraGroupBox grpVorschlag;

        /// <summary>
        /// Checked in the designer; it shares grpVorschlag with rdbSinglePDF, so exactly one of the
        /// two PDF options is active.
        /// </summary>
        protected RadioButton rdbGesamtPDF;

        private UltraGroupBox groupBox1;

        /// <summary>
        /// Shows the configured default product name for the selected group's Rententyp, or a
        /// fallback text when there is no group.
        /// </summary>
        protected UltraLabel lblBAVWeg;

        private UltraLabel label3;

        private UltraLabel label2;

        protected UltraComboEditor cbMitarbeitergruppe;

        private UltraLabel label1;

        protected UltraCheckEditor chkExcel;

        protected UltraButton btnVorschlag;

        protected UltraButton btnAuswahl;

        protected RadioButton rdbSinglePDF;

        /// <summary>
        /// Has no handler of its own; toggling it also toggles rdbAlleMitarbeiter in the same group
        /// box, whose handler refreshes the buttons.
        /// </summary>
        protected RadioButton rdbAuswahlMitarbeiter;

        protected RadioButton rdbAlleMitarbeiter;

        /// <summary>
        /// Enabled only together with btnVorschlag; its own changes trigger no refresh.
        /// </summary>
        protected UltraCheckEditor chkProtokoll;

        private UltraGroupBox groupBox3;

        public UltraLabel label4;

        /// <summary>
        /// Opens the stored output folder; it is hidden in the designer and shown by
        /// manageButtonVisibility.
        /// </summary>
        protected UltraButton btnErstelleBerechnungen;

        public Kampagne()
            : base()
        {
            InitializeComponent();
            setVisualStyle();
            // Without an application context, as in the designer, no resources or scenario are
            // available, so setup stops here.
            if (AppContextProvider.getApplicationContext() == null) return;            
            btnErstelleBerechnungen.Appearance.Image = ResourceHelper.getResourceImage("folder.png");
        }

        protected override void OnLoad(EventArgs e)
        {
            // Same guard as in the constructor; the scenario is read through the application
            // context.
            if (AppContextProvider.getApplicationContext() == null) return;

            foreach (Mitarbeitergruppe g in ((VALNENOSzenario)base.Kunde.getSzenario()).getMitarbeitergruppen())
            {

                if (String.IsNullOrEmpty(g.getBezeichnung()))
                {
                    // A group without a name gets a single blank so the list entry still has
                    // display text.
                    cbMitarbeitergruppe.Items.Add(g, " ");
                }
                else
                {
                    cbMitarbeitergruppe.Items.Add(g, g.getBezeichnung());
                }
                // Selects the first entry on every pass, which raises ValueChanged and fills the
                // pension-path label. With no groups, nothing is selected and the default label
                // text stays.
                cbMitarbeitergruppe.SelectedIndex = 0;
            }

            // Called here as well because, with no groups, ValueChanged never fires and the
            // buttons would keep their designer states.
            setButtonStates();
            // Must be set before manageButtonVisibility, which reads the stored folder from it.
            szenario = (VALNENOSzenario)base.Kunde.getSzenario();
            manageButtonVisibility();
        }

        /// <summary>
        /// Base validation runs before the button states are recomputed.
        /// </summary>
        public override void DataUpdated()
        {
            checkValidation();
            setButtonStates();
        }

        /// <summary>
        /// Example: with the proposal option unchecked, Excel checked and a group of 3 employees,
        /// the generate button is enabled; a group with 0 employees disables both it and the log
        /// checkbox.
        /// </summary>
        protected virtual void setButtonStates()
        {
            btnAuswahl.Enabled = rdbAuswahlMitarbeiter.Checked && getMitarbeiterGruppe() != null;
            // Generating needs at least one output kind (proposal or Excel) and a group that has
            // at least one employee. The log option is only offered under the same conditions.
            btnVorschlag.Enabled = (chkVorschlag.Checked || chkExcel.Checked) && getMitarbeiterGruppe() != null && getMitarbeiterGruppe().getMitarbeiter().size() > 0;
            chkProtokoll.Enabled = btnVorschlag.Enabled;
        }

        /// <summary>
        /// Virtual. Opens the selection list for the current group's employees; with no group, only
        /// the refresh runs.
        /// </summary>
        protected virtual void btnAuswahl_Click(object sender, EventArgs e)
        {
            IMitarbeiterGruppe group = getMitarbeiterGruppe();
            if (group != null)
            {
                new MitarbeiterListe(group, group.getMitarbeiter()).ShowDialog();
            }
            // Refreshes the button states after the selection dialog, since the chosen employees
            // may have changed.
            DataUpdated();
        }

        /// <summary>
        /// Virtual. The group is read before the folder dialog opens, so a missing group skips
        /// generation after the folder has already been stored.
        /// </summary>
        protected virtual void btnVorschlag_Click(object sender, EventArgs e)
        {
            IMitarbeiterGruppe group = getMitarbeiterGruppe();

            bool createSinglePdfs = true;

            // The chosen folder is stored and the open-folder button refreshed before the empty
            // check. A cancelled dialog or a folder without write access therefore clears the
            // stored folder and hides that button.
            String folder = getFolderDialog();
            szenario.setCurrentFolderKampagneVorschlag(folder);
            manageButtonVisibility();

            if (rdbSinglePDF.Checked)
            {
                createSinglePdfs = false;
            }

            // True when only the employees chosen via the selection button are to be calculated.
            bool singleCalc = rdbAuswahlMitarbeiter.Checked;
            
            // An empty folder means the dialog was cancelled or the folder was rejected, so
            // nothing is generated.
            if (String.IsNullOrEmpty(folder)) return;

            if (group != null)
            {
                // One workbook is shared by the log and Excel outputs and is passed to the
                // progress dialog together with the three output flags.
                Infragistics.Excel.Workbook workbook = new Infragistics.Excel.Workbook();
                workbook.SetCurrentFormat(Infragistics.Excel.WorkbookFormat.Excel97To2003);
                Tool_Print.VALNENO.Print.ExcelExport excelExport = new Tool_Print.VALNENO.Print.ExcelExport();

                if (chkProtokoll.Checked)
                {
                    // Headers are written in this order, log first, before the progress dialog
                    // adds its data.
                    excelExport.generateProtokollHeader(workbook, false);
                }

                if (chkExcel.Checked)
                {
                    excelExport.generateExcelExportHeader(workbook, false);
                }

                new DruckenMitProgress(group, false, singleCalc, createSinglePdfs, folder, workbook, chkExcel.Checked, chkProtokoll.Checked, chkVorschlag.Checked).ShowDialog();
                
                if (chkExcel.Checked || chkProtokoll.Checked)
                {
                    // Runs only after the modal progress dialog closes, because that dialog fills
                    // the workbook. The file is named like "Vorschlag_<trimmed group
                    // name>_vom_<short calculation date>.xls", and the .xls extension matches the
                    // Excel 97-2003 format set above.
                    workbook.Save(System.IO.Path.Combine(folder, "Vorschlag_" + EvraRia.Util.StringUtilJN.replaceInvalidCharacters((group.getBezeichnung() ?? String.Empty).Trim()) + "_vom_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString() + ".xls"));
                }
            }
        }

        private bool hasWriteAccessToFolder(string folderPath)
        {
            try
            {
                // Writes a one-byte-buffered probe file that is deleted on close. Any exception,
                // whatever its cause, is read as missing write access.
                System.IO.File.Create(System.IO.Path.Combine(folderPath, "Access.txt"), 1, System.IO.FileOptions.DeleteOnClose).Dispose();
                return true;
            }
            catch
            {
                return false;
            }
        } 
       
        /// <summary>
        /// Shows the folder picker and returns the selected path with a trailing separator, or an
        /// empty string.
        /// </summary>
        protected String getFolderDialog()
        {

            FolderBrowserDialog folderBrowserDialog = new FolderBrowserDialog();

            folderBrowserDialog.Description = "Bitte wählen Sie den Ordner aus, in dem die Unterlagen gespeichert werden sollen.";

            DialogResult result = folderBrowserDialog.ShowDialog();

            if (result == DialogResult.OK)
            {
                if (hasWriteAccessToFolder(folderBrowserDialog.SelectedPath))
                {
                    // The separator is appended so that the stored path and later Path.Combine
                    // calls point inside the folder.
                    return folderBrowserDialog.SelectedPath + FileUtilJN.SEPARATOR;
                }
                else
                {
                    // Show is non-modal, so the method returns the empty string while this message
                    // is still open.
                    new CustomMessageBox("Auf den ausgewählten Dateipfad haben Sie keine Zugriffsrechte, bitte wählen Sie einen anderen Dateipfad aus oder wenden Sie sich an Ihren Systembetreuer.").Show();
                }
            }
            // Both a cancel and a rejected folder come back as an empty string, which callers
            // treat as "no folder".
            return String.Empty;
        }


        /// <summary>
        /// Also triggered by the selection OnLoad makes. The label text comes from the configured
        /// pension-path settings, looked up by the group's Rententyp.
        /// </summary>
        protected virtual void cbMitarbeitergruppe_SelectedValueChanged(object sender, EventArgs e)
        {
            Common_Base.Config.Entities.Types.CustomSettingsVersorgungswege customVersorgungswege = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege();
            IMitarbeiterGruppe group = getMitarbeiterGruppe();

            if (group != null)
            {
                lblBAVWeg.Text = customVersorgungswege.getProduktDefaultName(group.getRententyp());
            }
            else
            {
                lblBAVWeg.Text = "kein Durchführungsweg gewählt.";
            }

            DataUpdated();
        }

        /// <summary>
        /// Value is cast directly, which holds because OnLoad adds only groups as item keys.
        /// </summary>
        private IMitarbeiterGruppe getMitarbeiterGruppe()
        {
            string guid = String.Empty;
            if (cbMitarbeitergruppe.Value != null)
            {
                // The group is looked up again by its guid, so callers get the scenario's own
                // instance rather than the combo item.
                guid = ((IMitarbeiterGruppe)cbMitarbeitergruppe.Value).getGuid();
            }

            return ((VALNENOSzenario)base.Kunde.getSzenario()).findGroup(guid);
        }

        /// <summary>
        /// Like the two checkbox handlers below, this only refreshes validation and button states.
        /// </summary>
        private void rdbAlleMitarbeiter_CheckedChanged(object sender, EventArgs e)
        {
            DataUpdated();
        }

        private void chkVorschlag_CheckedChanged(object sender, EventArgs e)
        {
            DataUpdated();
        }

        private void chkExcel_CheckedChanged(object sender, EventArgs e)
        {
            DataUpdated();
        }

        /// <summary>
        /// Opens the folder last stored by btnVorschlag_Click.
        /// </summary>
        private void btnOpenFolder_Click(object sender, EventArgs e)
        {   
            openFolderPath(szenario.getCurrentFolderKampagneVorschlag());
        }

        /// <summary>
        /// Starts the shell on an existing folder; a folder removed since generation gets a
        /// non-modal message instead.
        /// </summary>
        protected void openFolderPath(String path)
        {
            // An empty path means no folder has been produced yet, so the click does nothing.
            if (!path.Equals(String.Empty))
            {
                if (System.IO.Directory.Exists(path))
                {
                    Common_UI.Util.ExternProzessStarter.shellStart(path);
                }
                else
                {
                    new CustomMessageBox("Der ausgewählte Ordner ist nicht mehr verfügbar.").Show();
                }
            }
        }

        /// <summary>
        /// Virtual so a subclass can extend what depends on the stored folder.
        /// </summary>
        protected virtual void manageButtonVisibility()
        {  
            // The open-folder button is shown only while a generation folder is stored in the
            // scenario.
            btnErstelleBerechnungen.Visible = !String.IsNullOrEmpty(szenario.getCurrentFolderKampagneVorschlag());            
        }
                
        /// <summary>
        /// Disposes the designer container, when present, before the base control.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null) components.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout: the proposal output, the combined PDF and all-employees options are
        /// preselected, the open-folder button starts hidden, and the group combo is a drop-down
        /// list, so only added groups can be chosen. The combo's ValueChanged and the proposal,
        /// Excel and all-employees change events are wired to their handlers here.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.grpVorschlag = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnErstelleBerechnungen = new Infragistics.Win.Misc.UltraButton();
            this.chkProtokoll = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.btnVorschlag = new Infragistics.Win.Misc.UltraButton();
            this.chkExcel = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkVorschlag = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.rdbGesamtPDF = new System.Windows.Forms.RadioButton();
            this.rdbSinglePDF = new System.Windows.Forms.RadioButton();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnAuswahl = new Infragistics.Win.Misc.UltraButton();
            this.rdbAuswahlMitarbeiter = new System.Windows.Forms.RadioButton();
            this.rdbAlleMitarbeiter = new System.Windows.Forms.RadioButton();
            this.lblBAVWeg = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.cbMitarbeitergruppe = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.grpVorschlag.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpVorschlag
            // 
            this.grpVorschlag.Controls.Add(this.btnErstelleBerechnungen);
            this.grpVorschlag.Controls.Add(this.chkProtokoll);
            this.grpVorschlag.Controls.Add(this.btnVorschlag);
            this.grpVorschlag.Controls.Add(this.chkExcel);
            this.grpVorschlag.Controls.Add(this.chkVorschlag);
            this.grpVorschlag.Controls.Add(this.rdbGesamtPDF);
            this.grpVorschlag.Controls.Add(this.rdbSinglePDF);
            this.grpVorschlag.Location = new System.Drawing.Point(400, 61);
            this.grpVorschlag.Name = "grpVorschlag";
            this.grpVorschlag.Size = new System.Drawing.Size(382, 187);
            this.grpVorschlag.TabIndex = 1;
            this.grpVorschlag.TabStop = false;
            this.grpVorschlag.Text = "Dokumente Vorschlagsberechnung";
            // 
            // btnErstelleBerechnungen
            // 
            this.btnErstelleBerechnungen.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnErstelleBerechnungen.Appearance = appearance1;
            this.btnErstelleBerechnungen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            this.btnErstelleBerechnungen.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnErstelleBerechnungen.Location = new System.Drawing.Point(197, 154);
            this.btnErstelleBerechnungen.Name = "btnErstelleBerechnungen";
            this.btnErstelleBerechnungen.Size = new System.Drawing.Size(164, 25);
            this.btnErstelleBerechnungen.TabIndex = 11;
            this.btnErstelleBerechnungen.TabStop = false;
            this.btnErstelleBerechnungen.Tag = "buttonDefault";
            this.btnErstelleBerechnungen.Text = "erstellte Berechnungen";
            this.btnErstelleBerechnungen.Visible = false;
            this.btnErstelleBerechnungen.Click += new System.EventHandler(this.btnOpenFolder_Click);
            // 
            // chkProtokoll
            // 
            this.chkProtokoll.Location = new System.Drawing.Point(18, 125);
            this.chkProtokoll.Name = "chkProtokoll";
            this.chkProtokoll.Size = new System.Drawing.Size(354, 22);
            this.chkProtokoll.TabIndex = 10;
            this.chkProtokoll.Text = "Protokoll erstellen";
            // 
            // btnVorschlag
            // 
            this.btnVorschlag.BackColor = System.Drawing.SystemColors.Window;
            appearance2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnVorschlag.Appearance = appearance2;
            this.btnVorschlag.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            this.btnVorschlag.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnVorschlag.Location = new System.Drawing.Point(18, 154);
            this.btnVorschlag.Name = "btnVorschlag";
            this.btnVorschlag.Size = new System.Drawing.Size(164, 25);
            this.btnVorschlag.TabIndex = 7;
            this.btnVorschlag.TabStop = false;
            this.btnVorschlag.Tag = "buttonDefault";
            this.btnVorschlag.Text = "Berechnungen erstellen";
            this.btnVorschlag.Click += new System.EventHandler(this.btnVorschlag_Click);
            // 
            // chkExcel
            // 
            this.chkExcel.Location = new System.Drawing.Point(18, 97);
            this.chkExcel.Name = "chkExcel";
            this.chkExcel.Size = new System.Drawing.Size(354, 22);
            this.chkExcel.TabIndex = 9;
            this.chkExcel.Text = "Übersicht aller Mitarbeiter in Excel";
            this.chkExcel.CheckedChanged += new System.EventHandler(this.chkExcel_CheckedChanged);
            // 
            // chkVorschlag
            // 
            this.chkVorschlag.Checked = true;
            this.chkVorschlag.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkVorschlag.Location = new System.Drawing.Point(18, 19);
            this.chkVorschlag.Name = "chkVorschlag";
            this.chkVorschlag.Size = new System.Drawing.Size(354, 22);
            this.chkVorschlag.TabIndex = 2;
            this.chkVorschlag.Text = "Vorschlagsberechnung für Mitarbeiter";
            this.chkVorschlag.CheckedChanged += new System.EventHandler(this.chkVorschlag_CheckedChanged);
            // 
            // rdbGesamtPDF
            // 
            this.rdbGesamtPDF.Checked = true;
            this.rdbGesamtPDF.Location = new System.Drawing.Point(35, 71);
            this.rdbGesamtPDF.Name = "rdbGesamtPDF";
            this.rdbGesamtPDF.Size = new System.Drawing.Size(257, 22);
            this.rdbGesamtPDF.TabIndex = 8;
            this.rdbGesamtPDF.TabStop = true;
            this.rdbGesamtPDF.Text = "ein Gesamt-PDF für alle Mitarbeiter";
            // 
            // rdbSinglePDF
            // 
            this.rdbSinglePDF.Location = new System.Drawing.Point(35, 45);
            this.rdbSinglePDF.Name = "rdbSinglePDF";
            this.rdbSinglePDF.Size = new System.Drawing.Size(257, 22);
            this.rdbSinglePDF.TabIndex = 7;
            this.rdbSinglePDF.Text = "einzelne PDFs für jeden Mitarbeiter";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.btnAuswahl);
            this.groupBox1.Controls.Add(this.rdbAuswahlMitarbeiter);
            this.groupBox1.Controls.Add(this.rdbAlleMitarbeiter);
            this.groupBox1.Controls.Add(this.lblBAVWeg);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.cbMitarbeitergruppe);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Location = new System.Drawing.Point(13, 61);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(382, 187);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Mitarbeiter - Auswahl";
            // 
            // btnAuswahl
            // 
            this.btnAuswahl.BackColor = System.Drawing.SystemColors.Window;
            appearance3.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAuswahl.Appearance = appearance3;
            this.btnAuswahl.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            this.btnAuswahl.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnAuswahl.Location = new System.Drawing.Point(268, 154);
            this.btnAuswahl.Name = "btnAuswahl";
            this.btnAuswahl.Size = new System.Drawing.Size(106, 25);
            this.btnAuswahl.TabIndex = 5;
            this.btnAuswahl.TabStop = false;
            this.btnAuswahl.Tag = "buttonDefault";
            this.btnAuswahl.Text = "Auswahl";
            this.btnAuswahl.Click += new System.EventHandler(this.btnAuswahl_Click);
            // 
            // rdbAuswahlMitarbeiter
            // 
            this.rdbAuswahlMitarbeiter.Location = new System.Drawing.Point(13, 154);
            this.rdbAuswahlMitarbeiter.Name = "rdbAuswahlMitarbeiter";
            this.rdbAuswahlMitarbeiter.Size = new System.Drawing.Size(249, 25);
            this.rdbAuswahlMitarbeiter.TabIndex = 6;
            this.rdbAuswahlMitarbeiter.Text = "Berechnung für ausgewählte Mitarbeiter";
            // 
            // rdbAlleMitarbeiter
            // 
            this.rdbAlleMitarbeiter.Checked = true;
            this.rdbAlleMitarbeiter.Location = new System.Drawing.Point(13, 125);
            this.rdbAlleMitarbeiter.Name = "rdbAlleMitarbeiter";
            this.rdbAlleMitarbeiter.Size = new System.Drawing.Size(354, 22);
            this.rdbAlleMitarbeiter.TabIndex = 4;
            this.rdbAlleMitarbeiter.TabStop = true;
            this.rdbAlleMitarbeiter.Text = "Berechnung für alle Mitarbeiter";
            this.rdbAlleMitarbeiter.CheckedChanged += new System.EventHandler(this.rdbAlleMitarbeiter_CheckedChanged);
            // 
            // lblBAVWeg
            // 
            this.lblBAVWeg.Location = new System.Drawing.Point(178, 97);
            this.lblBAVWeg.Name = "lblBAVWeg";
            this.lblBAVWeg.Size = new System.Drawing.Size(196, 22);
            this.lblBAVWeg.TabIndex = 5;
            this.lblBAVWeg.Text = "kein Durchführungsweg gewählt.";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(10, 97);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(160, 22);
            this.label3.TabIndex = 4;
            this.label3.Text = "Durchführungsweg";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(10, 72);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(160, 22);
            this.label2.TabIndex = 1;
            this.label2.Text = "Auswahl Mitarbeitergruppe";
            // 
            // cbMitarbeitergruppe
            // 
            this.cbMitarbeitergruppe.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbMitarbeitergruppe.Location = new System.Drawing.Point(178, 72);
            this.cbMitarbeitergruppe.Name = "cbMitarbeitergruppe";
            this.cbMitarbeitergruppe.Size = new System.Drawing.Size(196, 21);
            this.cbMitarbeitergruppe.TabIndex = 3;
            this.cbMitarbeitergruppe.ValueChanged += new System.EventHandler(this.cbMitarbeitergruppe_SelectedValueChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(10, 24);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(357, 44);
            this.label1.TabIndex = 0;
            this.label1.Text = "Hier können Sie festlegen, für welche Mitarbeitergruppe die Vorschlagsberechnunge" +
    "n durchgeführt werden sollen.";
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.label4);
            this.groupBox3.Location = new System.Drawing.Point(13, 3);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(769, 52);
            this.groupBox3.TabIndex = 8;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Kampagne";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(10, 16);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(744, 22);
            this.label4.TabIndex = 1;
            this.label4.Text = "Zur Durchführung einer bAV-Kampagne können Sie hier Vorschlagsberechnungen für al" +
    "le Mitarbeiter erstellen lassen.";
            // 
            // Kampagne
            // 
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.grpVorschlag);
            this.Controls.Add(this.groupBox1);
            this.Name = "Kampagne";
            this.Size = new System.Drawing.Size(815, 611);
            this.grpVorschlag.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox3.ResumeLayout(false);
            this.ResumeLayout(false);

        }
    }
}
