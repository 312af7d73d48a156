/*
 * Adds a "Dokumente Angebote" group to the inherited implementation screen, for creating offers
 * for an employee group and opening online application forms. OnLoad fills the group combo from
 * the scenario, and each later action finds the chosen group again in the scenario by its GUID
 * through getMitarbeiterGruppeVALBEREL. Creating offers and printing reports both ask for a
 * folder, store it on the scenario and refresh button visibility before stopping on an empty
 * folder; only then do they run DruckenMitProgress modally. The "erstellte Angebote" button is
 * visible only while the scenario holds an offer folder.
 */
using System;
using System.Drawing;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Common_Base.Application;
using Infragistics.Win.UltraWinEditors;
using EvnoTo.VALNENO.Model.Szenariodaten;
using Infragistics.Win;
using Infragistics.Win.Misc;
using DrateMex.VALNENOCustom.Util;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using Infragistics.Excel;
using DrateMex.VALNENOCustom.Print;
using Tool_Core.VALNENO.Model.Interfaces;
using System.IO;
using Common_Core.Util;
using EvraRia.Util;

namespace DrateMex.VALNENOCustom
{
    public class Umsetzung : Tool_UI.VALNENO.ApplicationControls.Umsetzung
    {


        #region Member
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpAusdruck;
        private UltraPanel panel2;
        private System.Windows.Forms.RadioButton rdbGRP;
        private System.Windows.Forms.RadioButton rdbGNB;
        private UltraPanel panel1;
        private System.Windows.Forms.RadioButton rdbKurzausdruck;
        private System.Windows.Forms.RadioButton rdbGesamtausdruck;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraButton btnAntrag;
        private Infragistics.Win.Misc.UltraButton btnAnnahmerichtlinien;
        private Infragistics.Win.Misc.UltraButton cmdAngebotErstellen;
        private UltraCheckEditor chkVermittlerangaben;
        /// <summary>
        /// Starts hidden and is shown or hidden only by manageButtonVisibility, depending on the
        /// scenario's stored offer folder.
        /// </summary>
        protected Infragistics.Win.Misc.UltraButton btnErstellteAngebote;
        #endregion

        #region Constructor

        public Umsetzung()
        {
            InitializeComponent();
            setVisualStyle();
            // Without an application context, for example in the designer, the button images are
            // not loaded, but InitializeComponent and setVisualStyle have already run.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // The chained assignment gives all three document buttons the same PDF image.
            btnAnnahmerichtlinien.Appearance.Image = btnAntrag.Appearance.Image = cmdAngebotErstellen.Appearance.Image = ResourceHelper.getResourceImage("PDF.png");
            btnErstellteAngebote.Appearance.Image = ResourceHelper.getResourceImage("folder.png");
        }

        #endregion

        #region public Methods

        /// <summary>
        /// Each rule looks the group up again. "Angebote erstellen" needs only a group with at
        /// least one employee, whatever the checkboxes say. The analysis button also needs the
        /// analysis or Excel option, and the protocol checkbox follows it.
        /// </summary>
        protected override void setButtonStates()
        {
            btnAuswahl.Enabled = rdbAuswahlMitarbeiter.Checked && getMitarbeiterGruppeVALBEREL() != null;
            btnAnalyseAngebot.Enabled = (chkAnalyseAngebot.Checked || chkExcelAngebot.Checked) && getMitarbeiterGruppeVALBEREL() != null && getMitarbeiterGruppeVALBEREL().getMitarbeiter().size() > 0;
            chkProtokollAngebot.Enabled = btnAnalyseAngebot.Enabled;
            cmdAngebotErstellen.Enabled = getMitarbeiterGruppeVALBEREL() != null && getMitarbeiterGruppeVALBEREL().getMitarbeiter().size() > 0;
        }

        protected override void OnLoad(System.EventArgs e)
        {
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            //Mitarbeitergruppen holen
            foreach (MitarbeitergruppeVALBEREL mitarbeitergruppe in (IEnumerable<MitarbeitergruppeVALBEREL>)((VALNENOSzenarioVALBEREL)base.Kunde.getSzenario()).getMitarbeitergruppen())
            {
                // A group with an empty name is listed as a single space.
                if (string.IsNullOrEmpty(mitarbeitergruppe.getBezeichnung()))
                {
                    cbMitarbeitergruppe.Items.Add(mitarbeitergruppe, " ");
                }
                else
                {
                    cbMitarbeitergruppe.Items.Add(mitarbeitergruppe, mitarbeitergruppe.getBezeichnung());
                }
                // This runs again on every pass, so the first entry ends up selected; with no
                // groups, no index is set.
                cbMitarbeitergruppe.SelectedIndex = 0;
            }

            // Must be assigned before manageButtonVisibility, which casts szenario and reads its
            // offer folder.
            szenario = (VALNENOSzenarioVALBEREL)base.Kunde.getSzenario();

            this.setButtonStates();
            manageButtonVisibility();
        }

        private void cmdAngebotErstellen_Click(object sender, System.EventArgs e)
        {
            MitarbeitergruppeVALBEREL zielgruppe = getMitarbeiterGruppeVALBEREL();
            // The folder is stored and visibility refreshed before the empty check, so an empty
            // result also clears the stored folder and hides "erstellte Angebote".
            string ordner = getFolderDialog();
            ((VALNENOSzenarioVALBEREL)szenario).setCurrentFolderUmsetzungAngebot(ordner);
            manageButtonVisibility();
            if (string.IsNullOrEmpty(ordner))
            {
                return;
            }
            if (zielgruppe != null)
            {
                new DruckenMitProgress(zielgruppe, true,
                                       rdbAuswahlMitarbeiter.Checked, rdbGesamtausdruck.Checked,
                                       ordner
                                       ,true
                                       , chkVermittlerangaben.Checked,
                                       null, false, false, true).ShowDialog();

            }
        }

        /// <summary>
        /// DataUpdated runs even when no group is found and no dialog was shown.
        /// </summary>
        protected override void btnAuswahl_Click(object sender, System.EventArgs e)
        {
            MitarbeitergruppeVALBEREL zielgruppe = getMitarbeiterGruppeVALBEREL();
            if (zielgruppe != null)
            {
                new MitarbeiterListeVALBEREL(zielgruppe, zielgruppe.getMitarbeiter()).ShowDialog();
            }
            DataUpdated();
        }

        /// <summary>
        /// With no selection nothing changes. If the GUID matches no group, the label keeps its old
        /// text, but DataUpdated still runs.
        /// </summary>
        protected override void cbMitarbeitergruppe_SelectedValueChanged(object sender, EventArgs e)
        {
            CustomSettingsVersorgungswege versorgungswegeConfig = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege();
            if (cbMitarbeitergruppe.Value != null)
            {
                string versorgungswegGuid = ((IMitarbeiterGruppe)cbMitarbeitergruppe.Value).getGuid();
                IMitarbeiterGruppe zielgruppe = ((VALNENOSzenarioVALBEREL)base.Kunde.getSzenario()).findGroupVALBEREL(versorgungswegGuid);
                if (zielgruppe != null)
                {
                    // The label shows the configured default product name for the group's pension
                    // type. The online form buttons read this label.
                    lblBAVWeg.Text = versorgungswegeConfig.getProduktDefaultName(zielgruppe.getRententyp());
                }
                DataUpdated();
            }
        }

        /// <summary>
        /// The lookup always runs, even with no selection, so callers must handle a null result.
        /// </summary>
        private MitarbeitergruppeVALBEREL getMitarbeiterGruppeVALBEREL()
        {
            String bezeichnung = string.Empty;
            if (cbMitarbeitergruppe.Value != null)
            {
                bezeichnung = ((IMitarbeiterGruppe)cbMitarbeitergruppe.Value).getGuid();
            }
            return ((VALNENOSzenarioVALBEREL)base.Kunde.getSzenario()).findGroupVALBEREL(bezeichnung);
        }

        protected override void printReport()
        {
            MitarbeitergruppeVALBEREL zielgruppe = getMitarbeiterGruppeVALBEREL();
            bool druckMitarbeiterzusammenfassung = true;
            bool alleAngebote = rdbAuswahlMitarbeiter.Checked;
            bool protokoll = chkProtokollAngebot.Checked;
            bool excel = chkExcelAngebot.Checked;
            bool analyse = chkAnalyseAngebot.Checked;
            // This stores the analysis folder, a separate slot from the offer folder, so it does
            // not change the "erstellte Angebote" button.
            string ordner = getFolderDialog();
            ((VALNENOSzenarioVALBEREL)szenario).setCurrentFolderUmsetzungAnalysen(ordner);
            manageButtonVisibility();
            // When the single-PDF option is chosen, the employee summary flag passed to the dialog
            // becomes false.
            if (rdbSinglePDFAngebot.Checked)
            {
                druckMitarbeiterzusammenfassung = false;
            }
            if (string.IsNullOrEmpty(ordner))
            {
                return;
            }


            if (zielgruppe != null)
            {
                // The workbook is created for every run but saved only when the protocol or Excel
                // option is set. The headers are written before the workbook is handed to the
                // dialog.
                Workbook wb = new Workbook();
                // The 97–2003 format matches the ".xls" extension used when saving.
                wb.SetCurrentFormat(WorkbookFormat.Excel97To2003);
                ExcelExportVALBEREL excelExport = new ExcelExportVALBEREL();
                if (protokoll)
                {
                    excelExport.generateProtokollHeader(wb, true);
                }

                if (excel)
                {
                    excelExport.generateExcelExportHeader(wb, true);
                }
                new DruckenMitProgress(zielgruppe, true,
                                       alleAngebote, druckMitarbeiterzusammenfassung,
                                       ordner
                                       ,false
                                       , false,
                                       wb, excel, protokoll, analyse
                
                    ).ShowDialog();
                if (protokoll || excel)
                {
                    // For example, a group named " Gruppe A " is trimmed to "Gruppe A" and passed
                    // through replaceInvalidCharacters. The file becomes "Analyse_" + that result
                    // + "_vom_" + the short calculation date + ".xls". A null name gives
                    // "Analyse__vom_…".
                    wb.Save(System.IO.Path.Combine(ordner, "Analyse_" + StringUtilJN.replaceInvalidCharacters((zielgruppe.getBezeichnung() ?? string.Empty).Trim()) + "_vom_"
                        + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString() + ".xls"));

                }
            }
        }

        private void btnAntrag_Click(object sender, System.EventArgs e)
        {
            // Differs from the acceptance-guidelines handler only in the last argument; both pass
            // the GNB choice and the product name from lblBAVWeg.
            VALBERELOnLine.openAntragRichtlinien(rdbGNB.Checked, lblBAVWeg.Text, true);
        }

        private void btnAnnahmerichtlinien_Click(object sender, System.EventArgs e)
        {
            VALBERELOnLine.openAntragRichtlinien(rdbGNB.Checked, lblBAVWeg.Text, false);
        }

        private void btnErstellteAngebote_Click(object sender, System.EventArgs e)
        {
            // Opens the folder from the last offer run; the button is shown only while that folder
            // is set.
            openFolderPath(((VALNENOSzenarioVALBEREL)szenario).getCurrentFolderUmsetzungAngebot());
        }

        protected override void manageButtonVisibility()
        {
            base.manageButtonVisibility();
            // Runs after the base logic so that the base cannot override this button's visibility.
            btnErstellteAngebote.Visible = !string.IsNullOrEmpty(((VALNENOSzenarioVALBEREL)szenario).getCurrentFolderUmsetzungAngebot());
        }

        #endregion


        #region Component Designer code

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        // <summary>
        // Required method for Designer support - do not modify
        // the contents of this method with the code editor.
        // </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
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
            ((System.ComponentModel.ISupportInitialize)(this.cbMitarbeitergruppe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProtokollAngebot)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkExcelAngebot)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkAnalyseAngebot)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAusdruck)).BeginInit();
            this.grpAusdruck.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlerangaben)).BeginInit();
            this.SuspendLayout();
            // 
            // btnErstellteAnalysen
            // 
            this.btnErstellteAnalysen.Location = new System.Drawing.Point(197, 154);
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
            this.grpAusdruck.TabIndex = 85;
            this.grpAusdruck.Text = "Dokumente Angebote";
            // 
            // btnErstellteAngebote
            // 
            appearance1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnErstellteAngebote.Appearance = appearance1;
            this.btnErstellteAngebote.BackColorInternal = System.Drawing.SystemColors.Window;
            this.btnErstellteAngebote.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button;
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
            // panel2
            // 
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
            // panel1
            // 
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
            this.btnAntrag.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button;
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
            this.btnAnnahmerichtlinien.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button;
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
            this.cmdAngebotErstellen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button;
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
            // Umsetzung
            // 
            this.Controls.Add(this.grpAusdruck);
            this.Name = "Umsetzung";
            this.Controls.SetChildIndex(this.grpAusdruck, 0);
            ((System.ComponentModel.ISupportInitialize)(this.cbMitarbeitergruppe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkProtokollAngebot)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkExcelAngebot)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkAnalyseAngebot)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAusdruck)).EndInit();
            this.grpAusdruck.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlerangaben)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion


    }
}
