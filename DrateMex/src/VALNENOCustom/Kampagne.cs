/*
 * Adds offer printing, online-form buttons and a proposal print with Excel export to the base
 * campaign screen. The employee-group combo drives everything: getMitarbeiterGruppeVALBEREL turns
 * its selected GUID into a scenario group, and setButtonStates uses that group to enable the print
 * buttons. Both print handlers ask for a folder, store it on the scenario and refresh button
 * visibility, then open the modal DruckenMitProgress dialog. The stored offer folder later feeds
 * the "erstellte Angebote" button. OnLoad must run before the handlers, because it assigns the
 * szenario field that they read.
 */
using System;
using System.Windows.Forms;

using EvnoTo.VALNENO.Model.Szenariodaten;

using Infragistics.Win.FormattedLinkLabel;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;
using Common_Base.Config.Entities;
using Common_Base.Config.Entities.Types;
using Common_Base.Config;
using Infragistics.Win;
using Common_Base.Application;
using Tool_Core.VALNENO.Model.Szenariodaten;
using System.IO;

using Infragistics.Excel;
using Infragistics.Win.UltraWinEditors;
using System.Drawing;
using Tool_Core.VALNENO.Model.Interfaces;
using Common_Core.Util;
using DrateMex.VALNENOCustom.Print;
using DrateMex.VALNENOCustom.Util;

namespace DrateMex.VALNENOCustom
{
    /// <summary>
    /// Campaign screen that adds offer printing and online-form buttons to the base campaign
    /// control; the base supplies the group combo, proposal options and folder handling.
    /// </summary>
    public class Kampagne : Tool_UI.VALNENO.ApplicationControls.Kampagne
    {
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Holds the offer printing, online-form and created-offers controls; it is added to this
        /// control at child index 0.
        /// </summary>
        private UltraGroupBox grpAusdruck;
        private UltraLabel label8;
        private UltraLabel label9;
        private UltraButton btnAntrag;
        private UltraButton btnAnnahmerichtlinien;
        private UltraButton cmdAngebotErstellen;
        /// <summary>
        /// Starts checked and is read only by the offer print, which passes it on to
        /// DruckenMitProgress.
        /// </summary>
        private UltraCheckEditor chkVermittlerangaben;
        private UltraPanel panel2;
        /// <summary>
        /// Starts hidden while rdbGNB starts checked, so the user cannot switch away from rdbGNB;
        /// the form buttons pass rdbGNB.Checked.
        /// </summary>
        private RadioButton rdbGRP;
        private RadioButton rdbGNB;
        private UltraPanel panel1;
        private RadioButton rdbKurzausdruck;
        /// <summary>
        /// Only this button is read; it starts checked, and the short print is simply its unchecked
        /// state.
        /// </summary>
        private RadioButton rdbGesamtausdruck;
        /// <summary>
        /// Starts hidden; manageButtonVisibility shows it once an offer folder is stored.
        /// </summary>
        protected Infragistics.Win.Misc.UltraButton btnErstellteAngebote;

        public Kampagne() : base()
        {
            InitializeComponent();
            setVisualStyle();

            // Without an application context (for example when the designer hosts the control) the
            // resource images are not loaded.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            // The chained assignment loads the PDF image once and gives that same value to all
            // three document buttons.
            btnAnnahmerichtlinien.Appearance.Image = btnAntrag.Appearance.Image = cmdAngebotErstellen.Appearance.Image = ResourceHelper.getResourceImage("PDF.png");
            btnErstellteAngebote.Appearance.Image = ResourceHelper.getResourceImage("folder.png");
        }

        protected override void OnLoad(EventArgs e)
        {
            // Skips the group lookup when no application context exists, so the control can still
            // be created without a scenario.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            foreach (MitarbeitergruppeVALBEREL item in ((VALNENOSzenarioVALBEREL)Kunde.getSzenario()).getMitarbeitergruppen())
            {       
                // An empty display text is replaced by a single space so the combo still shows a
                // selectable entry.
                if (String.IsNullOrEmpty(item.getBezeichnung())) {
                    cbMitarbeitergruppe.Items.Add(item, " ");
                }
                else {
                    cbMitarbeitergruppe.Items.Add(item, item.getBezeichnung());
                }
                // Setting the index inside the loop keeps the first group selected; with no groups
                // it is never set and the combo stays empty.
                cbMitarbeitergruppe.SelectedIndex = 0;
            }

            // Runs after the combo is filled, so the enabled states reflect the first group, or no
            // group when the scenario has none.
            this.setButtonStates();

            // The scenario is assigned only after the button states are computed;
            // manageButtonVisibility below casts it and needs it set.
            szenario = (VALNENOSzenarioVALBEREL)Kunde.getSzenario();
            manageButtonVisibility();
        }

        /// <summary>
        /// Each getMitarbeiterGruppeVALBEREL call repeats the scenario lookup, and &amp;&amp; stops
        /// before getMitarbeiter runs on a null group.
        /// </summary>
        protected override void setButtonStates()
        {
            // Selection needs a resolved group; offers and proposals also need at least one
            // employee in it.
            this.btnAuswahl.Enabled = this.rdbAuswahlMitarbeiter.Checked && this.getMitarbeiterGruppeVALBEREL() != null;
            // A proposal run needs at least one output, PDF proposal or Excel export.
            this.btnVorschlag.Enabled = (this.chkVorschlag.Checked || this.chkExcel.Checked) && this.getMitarbeiterGruppeVALBEREL() != null && this.getMitarbeiterGruppeVALBEREL().getMitarbeiter().size() > 0;
            // The protocol option is usable only when a proposal run is possible.
            this.chkProtokoll.Enabled = this.btnVorschlag.Enabled;
            // Offers need neither a selection mode nor an output checkbox, only a group with at
            // least one employee.
            this.cmdAngebotErstellen.Enabled = this.getMitarbeiterGruppeVALBEREL() != null && this.getMitarbeiterGruppeVALBEREL().getMitarbeiter().size() > 0;
        }

        private void cmdAngebotErstellen_Click(object sender, EventArgs e)
        {
            MitarbeitergruppeVALBEREL gruppe = this.getMitarbeiterGruppeVALBEREL();

            // The chosen folder is stored before the empty check, so cancelling the dialog clears
            // the stored offer folder and hides the "erstellte Angebote" button.
            string folderPath = getFolderDialog();
            ((VALNENOSzenarioVALBEREL)szenario).setCurrentFolderKampagneAngebot(folderPath);
            // Called before the cancel check, so the button visibility matches the folder just
            // stored, even when it is empty.
            manageButtonVisibility();            

            if (String.IsNullOrEmpty(folderPath)) {
                return;
            }

            DruckenMitProgress frmDruckMitProgress;

            // With no resolved group the folder is still stored, but nothing is printed.
            if (gruppe != null) {
                // Offers take the short or full print choice in the position where proposals take
                // the single or multi PDF choice, and they pass no workbook.
                frmDruckMitProgress = new DruckenMitProgress(gruppe, true, this.rdbAuswahlMitarbeiter.Checked, this.rdbGesamtausdruck.Checked, folderPath, true, this.chkVermittlerangaben.Checked, null, false, false, true);
                // Blocks until the print dialog closes.
                frmDruckMitProgress.ShowDialog();
            }
        }

        private void btnAntrag_Click(object sender, EventArgs e)
        {
            // The last argument picks the application forms (true) or the acceptance guidelines
            // (false).
            VALBERELOnLine.openAntragRichtlinien(rdbGNB.Checked, this.lblBAVWeg.Text,true);
        }

        private void btnAnnahmerichtlinien_Click(object sender, EventArgs e)
        {
            // Same call as btnAntrag_Click, with false for the guidelines.
            VALBERELOnLine.openAntragRichtlinien(rdbGNB.Checked, this.lblBAVWeg.Text, false);
        }

        /// <summary>
        /// Opens the employee list for the current group, where the employees to print are picked.
        /// </summary>
        protected override void btnAuswahl_Click(object sender, EventArgs e)
        {
            MitarbeitergruppeVALBEREL gruppe = this.getMitarbeiterGruppeVALBEREL();

            if (gruppe != null) {
                MitarbeiterListeVALBEREL liste = new MitarbeiterListeVALBEREL(gruppe, gruppe.getMitarbeiter());

                liste.ShowDialog();
            }
            // Runs even when no group resolved, so button states follow the employee selection
            // made in the list.
            this.DataUpdated();
        }

        /// <summary>
        /// Updates the pension-product label for the newly chosen group, then hands on to
        /// DataUpdated.
        /// </summary>
        protected override void cbMitarbeitergruppe_SelectedValueChanged(object sender, EventArgs e)
        {
            // Read before the group lookup but used only when a group is found; otherwise
            // lblBAVWeg keeps its previous text.
            CustomSettingsVersorgungswege versorgungswege = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege();
            // Assumes the combo holds a value; a null Value throws here, unlike
            // getMitarbeiterGruppeVALBEREL.
            string guid = ((Tool_Core.VALNENO.Model.Interfaces.IMitarbeiterGruppe)this.cbMitarbeitergruppe.Value).getGuid();

            IMitarbeiterGruppe gruppe = ((VALNENOSzenarioVALBEREL)Kunde.getSzenario()).findGroupVALBEREL(guid);

            if (gruppe != null) {
                this.lblBAVWeg.Text = versorgungswege.getProduktDefaultName(gruppe.getRententyp());
            }
            // Runs whether or not the GUID resolved to a group.
            this.DataUpdated();
        }

        /// <summary>
        /// Returns the scenario group that matches the combo's GUID; with no selection it searches
        /// for an empty GUID.
        /// </summary>
        private MitarbeitergruppeVALBEREL getMitarbeiterGruppeVALBEREL() {
            string guid = string.Empty;

            // A null Value is tolerated here and leads to a lookup with an empty GUID.
            if (this.cbMitarbeitergruppe.Value != null) {
                guid = ((Tool_Core.VALNENO.Model.Interfaces.IMitarbeiterGruppe)this.cbMitarbeitergruppe.Value).getGuid();
            }
            MitarbeitergruppeVALBEREL gruppe = ((VALNENOSzenarioVALBEREL)Kunde.getSzenario()).findGroupVALBEREL(guid);

            return gruppe;
        }

        protected override void btnVorschlag_Click(object sender, EventArgs e)
        {
            printReport();
        }

        /// <summary>
        /// Gathers every option before the cancel check, then prints into a shared workbook and
        /// saves it when any sheet was requested.
        /// </summary>
        private void printReport() {
            MitarbeitergruppeVALBEREL gruppe = this.getMitarbeiterGruppeVALBEREL();
            // Starts as multi-PDF and switches to a single PDF only when rdbSinglePDF is checked.
            bool multiPDF = true;
            string folderPath = getFolderDialog();
            // As with offers, the folder is stored before the cancel check.
            szenario.setCurrentFolderKampagneVorschlag(folderPath);
            manageButtonVisibility();
            // The folder is already stored at this point, so choices read below do not affect the
            // stored folder.
            if (this.rdbSinglePDF.Checked) {
                multiPDF = false;
            }
            bool printMitarbeiter = this.rdbAuswahlMitarbeiter.Checked;
            bool protokoll = this.chkProtokoll.Checked;
            bool exportExcel = this.chkExcel.Checked;
            bool vorschlag = this.chkVorschlag.Checked;


            if (String.IsNullOrEmpty(folderPath)) {
                return;
            }

            // As with offers, no group means the stored folder stays but nothing is printed or
            // saved.
            if (gruppe != null) {
                // One workbook collects the protocol and export sheets; the headers are written
                // before the print run fills rows.
                Workbook exportWorkbook = new Workbook();
                // The Excel 97-2003 format matches the .xls extension used when saving.
                exportWorkbook.SetCurrentFormat(WorkbookFormat.Excel97To2003);
                ExcelExportVALBEREL excelExport = new ExcelExportVALBEREL();

                // Each header is written only for the sheet that was requested, so the workbook
                // holds just the chosen parts.
                if (protokoll) {
                    excelExport.generateProtokollHeader(exportWorkbook,false);
                }
                if (exportExcel) {
                    excelExport.generateExcelExportHeader(exportWorkbook,false);
                }

                DruckenMitProgress frmDruckMitProgress;
                // Unlike the offer call, the second and sixth flags are false, intermediary
                // details are off, and the workbook goes along with the export, protocol and
                // proposal switches.
                frmDruckMitProgress = new DruckenMitProgress(gruppe, false, printMitarbeiter, multiPDF, folderPath, false, false, exportWorkbook, exportExcel, protokoll, vorschlag);
                
                frmDruckMitProgress.ShowDialog();
                // With only the PDF proposal chosen, no workbook file is written. For a group
                // named " Nord " the name becomes "Vorschlag_Nord_vom_" plus the calculation date
                // as a short date string plus ".xls".
                if (protokoll || exportExcel)
                {
                    // The file name is built from the trimmed group name and the calculation date,
                    // so a second run on the same day overwrites the file.
                    exportWorkbook.Save(Path.Combine(folderPath, "Vorschlag_" + EvraRia.Util.StringUtilJN.replaceInvalidCharacters((gruppe.getBezeichnung() ?? string.Empty).Trim()) + "_vom_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString() + ".xls"));
                }                
            }
        }

        protected override void manageButtonVisibility() {
            // The base updates its own buttons first; this override then handles the extra offers
            // button.
            base.manageButtonVisibility();
            // The button appears only after an offer folder has been chosen, since it opens that
            // folder.
            btnErstellteAngebote.Visible = !String.IsNullOrEmpty(((VALNENOSzenarioVALBEREL)szenario).getCurrentFolderKampagneAngebot());
        }

        private void btnErstellteAngebote_Click(object sender, EventArgs e) {
            // The button is visible only while this stored path is non-empty.
            this.openFolderPath(((VALNENOSzenarioVALBEREL)szenario).getCurrentFolderKampagneAngebot());
        }

        #region Component Designer generated code

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // Owned components are released only on an explicit dispose, not from a finalizer.
            if( disposing )
            {
                if(components != null)
                {
                    components.Dispose();
                }
            }
            // Always called, so the base control can release its own resources in both cases.
            base.Dispose( disposing );
        }

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
            this.grpAusdruck = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnErstellteAngebote = new Infragistics.Win.Misc.UltraButton();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbGRP = new System.Windows.Forms.RadioButton();
            this.rdbGNB = new System.Windows.Forms.RadioButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbKurzausdruck = new System.Windows.Forms.RadioButton();
            this.rdbGesamtausdruck = new System.Windows.Forms.RadioButton();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.btnAntrag = new Infragistics.Win.Misc.UltraButton();
            this.btnAnnahmerichtlinien = new Infragistics.Win.Misc.UltraButton();
            this.cmdAngebotErstellen = new Infragistics.Win.Misc.UltraButton();
            this.chkVermittlerangaben = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            ((System.ComponentModel.ISupportInitialize)(this.chkVorschlag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMitarbeitergruppe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkExcel)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProtokoll)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAusdruck)).BeginInit();
            this.grpAusdruck.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlerangaben)).BeginInit();
            this.SuspendLayout();
            // 
            // label4
            // 
            this.label4.Text = "Zur Durchführung einer bAV-Kampagne können Sie hier Vorschlagsberechnungen und Ang" +
                "ebote für alle Mitarbeiter erstellen lassen.";
            // 
            // grpAusdruck
            // 
            this.grpAusdruck.Controls.Add(this.btnErstellteAngebote);
            this.grpAusdruck.Controls.Add(this.panel2);
            this.grpAusdruck.Controls.Add(this.panel1);
            this.grpAusdruck.Controls.Add(this.label8);
            this.grpAusdruck.Controls.Add(this.label9);
            this.grpAusdruck.Controls.Add(this.btnAntrag);
            this.grpAusdruck.Controls.Add(this.btnAnnahmerichtlinien);
            this.grpAusdruck.Controls.Add(this.cmdAngebotErstellen);
            this.grpAusdruck.Controls.Add(this.chkVermittlerangaben);
            this.grpAusdruck.Location = new System.Drawing.Point(400, 254);
            this.grpAusdruck.Name = "grpAusdruck";
            this.grpAusdruck.Size = new System.Drawing.Size(382, 247);
            this.grpAusdruck.TabIndex = 84;
            this.grpAusdruck.Text = "Dokumente Angebote";
            // 
            // btnErstellteAngebote
            // 
            appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnErstellteAngebote.Appearance = appearance;
            this.btnErstellteAngebote.BackColorInternal = System.Drawing.SystemColors.Window;
            this.btnErstellteAngebote.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button;
            this.btnErstellteAngebote.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnErstellteAngebote.Location = new System.Drawing.Point(197, 110);
            this.btnErstellteAngebote.Name = "btnErstellteAngebote";
            this.btnErstellteAngebote.Size = new System.Drawing.Size(164, 25);
            this.btnErstellteAngebote.TabIndex = 88;
            this.btnErstellteAngebote.TabStop = false;
            this.btnErstellteAngebote.Tag = "buttonDefault";
            this.btnErstellteAngebote.Text = "erstellte Angebote";
            this.btnErstellteAngebote.Visible = false;
            this.btnErstellteAngebote.Click += new System.EventHandler(this.btnErstellteAngebote_Click);
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.rdbGRP);
            this.panel2.ClientArea.Controls.Add(this.rdbGNB);
            this.panel2.Location = new System.Drawing.Point(18, 180);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(358, 23);
            this.panel2.TabIndex = 87;
            // 
            // rdbGRP
            // 
            this.rdbGRP.Location = new System.Drawing.Point(182, 0);
            this.rdbGRP.Name = "rdbGRP";
            this.rdbGRP.Size = new System.Drawing.Size(175, 22);
            this.rdbGRP.TabIndex = 78;
            this.rdbGRP.Text = "Garantierter Rentenplan";
            this.rdbGRP.Visible = false;
            // 
            // rdbGNB
            // 
            this.rdbGNB.Checked = true;
            this.rdbGNB.Location = new System.Drawing.Point(0, 0);
            this.rdbGNB.Name = "rdbGNB";
            this.rdbGNB.Size = new System.Drawing.Size(162, 22);
            this.rdbGNB.TabIndex = 77;
            this.rdbGNB.TabStop = true;
            this.rdbGNB.Text = "GENERATION business";
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.rdbKurzausdruck);
            this.panel1.ClientArea.Controls.Add(this.rdbGesamtausdruck);
            this.panel1.Location = new System.Drawing.Point(20, 80);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(358, 23);
            this.panel1.TabIndex = 86;
            // 
            // rdbKurzausdruck
            // 
            this.rdbKurzausdruck.Location = new System.Drawing.Point(180, 0);
            this.rdbKurzausdruck.Name = "rdbKurzausdruck";
            this.rdbKurzausdruck.Size = new System.Drawing.Size(150, 22);
            this.rdbKurzausdruck.TabIndex = 78;
            this.rdbKurzausdruck.Text = "Kurzausdruck";
            // 
            // rdbGesamtausdruck
            // 
            this.rdbGesamtausdruck.Checked = true;
            this.rdbGesamtausdruck.Location = new System.Drawing.Point(0, 0);
            this.rdbGesamtausdruck.Name = "rdbGesamtausdruck";
            this.rdbGesamtausdruck.Size = new System.Drawing.Size(162, 22);
            this.rdbGesamtausdruck.TabIndex = 77;
            this.rdbGesamtausdruck.TabStop = true;
            this.rdbGesamtausdruck.Text = "Gesamtausdruck";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(18, 155);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(346, 22);
            this.label8.TabIndex = 85;
            this.label8.Tag = "labelBold";
            this.label8.Text = "Formulare online herunterladen:";
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(18, 20);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(346, 22);
            this.label9.TabIndex = 84;
            this.label9.Tag = "labelBold";
            this.label9.Text = "Angebote erstellen:";
            // 
            // btnAntrag
            // 
            this.btnAntrag.BackColorInternal = System.Drawing.Color.White;
            this.btnAntrag.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button;
            this.btnAntrag.Location = new System.Drawing.Point(18, 212);
            this.btnAntrag.Name = "btnAntrag";
            this.btnAntrag.Size = new System.Drawing.Size(164, 25);
            this.btnAntrag.TabIndex = 83;
            this.btnAntrag.TabStop = false;
            this.btnAntrag.Tag = "buttonDefault";
            this.btnAntrag.Text = "Antragsunterlagen";
            this.btnAntrag.Click += new System.EventHandler(this.btnAntrag_Click);
            // 
            // btnAnnahmerichtlinien
            // 
            this.btnAnnahmerichtlinien.BackColorInternal = System.Drawing.Color.White;
            this.btnAnnahmerichtlinien.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button;
            this.btnAnnahmerichtlinien.Location = new System.Drawing.Point(197, 212);
            this.btnAnnahmerichtlinien.Name = "btnAnnahmerichtlinien";
            this.btnAnnahmerichtlinien.Size = new System.Drawing.Size(164, 25);
            this.btnAnnahmerichtlinien.TabIndex = 81;
            this.btnAnnahmerichtlinien.TabStop = false;
            this.btnAnnahmerichtlinien.Tag = "buttonDefault";
            this.btnAnnahmerichtlinien.Text = "Annahmerichtlinien";
            this.btnAnnahmerichtlinien.Click += new System.EventHandler(this.btnAnnahmerichtlinien_Click);
            // 
            // cmdAngebotErstellen
            // 
            this.cmdAngebotErstellen.BackColorInternal = System.Drawing.Color.White;
            this.cmdAngebotErstellen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button;
            this.cmdAngebotErstellen.Location = new System.Drawing.Point(18, 110);
            this.cmdAngebotErstellen.Name = "cmdAngebotErstellen";
            this.cmdAngebotErstellen.Size = new System.Drawing.Size(164, 25);
            this.cmdAngebotErstellen.TabIndex = 80;
            this.cmdAngebotErstellen.TabStop = false;
            this.cmdAngebotErstellen.Tag = "buttonDefault";
            this.cmdAngebotErstellen.Text = "Angebote erstellen";
            this.cmdAngebotErstellen.Click += new System.EventHandler(this.cmdAngebotErstellen_Click);
            // 
            // chkVermittlerangaben
            // 
            this.chkVermittlerangaben.Checked = true;
            this.chkVermittlerangaben.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkVermittlerangaben.Location = new System.Drawing.Point(21, 50);
            this.chkVermittlerangaben.Name = "chkVermittlerangaben";
            this.chkVermittlerangaben.Size = new System.Drawing.Size(343, 22);
            this.chkVermittlerangaben.TabIndex = 75;
            this.chkVermittlerangaben.Text = "Vermittlerangaben auf Ausdruck";
            // 
            // Kampagne
            // 
            this.Controls.Add(this.grpAusdruck);
            this.Name = "Kampagne";
            this.Controls.SetChildIndex(this.grpAusdruck, 0);
            ((System.ComponentModel.ISupportInitialize)(this.chkVorschlag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMitarbeitergruppe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkExcel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProtokoll)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAusdruck)).EndInit();
            this.grpAusdruck.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlerangaben)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion Designer generated code
    }
}
