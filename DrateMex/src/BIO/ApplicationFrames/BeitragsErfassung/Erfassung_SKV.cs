/*
 * Lets the user enter serious-illness cover options (start date, yearly increase, target term,
 * lifelong cover) on the customer's scenario, and shows the stored occupation read-only. On load,
 * fillGUI reads the scenario's SKV values into the controls, or shows only a notice group when the
 * age at the start date is below 1 or above 69. The start date is written to the scenario as soon
 * as it validates; that step then rechecks the term and refreshes the form. Increase, term and
 * lifelong flag are written only when OK calls setValue. Cancel puts back the start date read in
 * the constructor.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using EvraRia.Util;
using Infragistics.Win.UltraWinEditors;
using EvnoTo.BIO.Model.SzenarioDaten;
using Common_Base.Application;
using Common_UI.ApplicationFrames;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;

namespace DrateMex.BIO.ApplicationFrames.BeitragsErfassung
{
    /// <summary>
    /// ErfassungSKV
    /// </summary>
    public class Erfassung_SKV : UIDetailmasken
    {
        #region EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario Variables

        /// <summary>
        /// Cast from the customer's scenario once and shared by every handler, so all reads and
        /// writes go to the same object.
        /// </summary>
        private readonly BIOSzenario szenario;
        private readonly DateTimeJN oldVersicherungsbeginn;

        #endregion

        #region Controls

        private System.ComponentModel.IContainer components;
        private UltraGroupBox grpBeitragsErfassung;
        private UltraCheckEditor chkLebenslang;
        public UltraLabel label1;
        private UltraComboEditor cbErhoehung;
        public UltraLabel label2;
        private UltraGroupBox grpHinweis;
        public UltraLabel label5;
        private IntegerInput neLaufzeit;
        public UltraLabel label6;
        public UltraLabel lblVersBeginn;
        /// <summary>
        /// Its Validated handler is the only place where the start date reaches the scenario while
        /// the dialog is open.
        /// </summary>
        protected UltraDateTimeEditor neVersBeginn;
        public UltraLabel label3;
        protected InfoButton infoSKVTarifoption;
        private UltraTextEditor txtBeruf;
        public UltraLabel lblMaximalbeitrag;
        protected InfoButton infoBeruf;

        #endregion

        #region Default Constructor

        /// <summary>
        /// The controls are created before styling and key registration. Filling the controls waits
        /// until OnLoad.
        /// </summary>
        public Erfassung_SKV()
        {
            InitializeComponent();
            setVisualStyle();

            registerKeyEventHandler(this); // Den Event-Handler fuer globale Tastatur-Kommandos registrieren
            // The cast assumes the customer's scenario is a BIOSzenario; any other type throws
            // InvalidCastException here.
            szenario = (BIOSzenario)Kunde.getSzenario();
            // Captured before any editing so the cancel button can undo start-date changes made by
            // neVersBeginn_Validated.
            oldVersicherungsbeginn = szenario.getSKV().getVersicherungsbeginn();
        }

        #endregion

        #region Private Methods

        /// <summary>
        /// Raises the <see cref="E:System.Windows.Forms.Form.Load"></see> event.
        /// </summary>
        /// <param name="e">An <see cref="T:System.EventArgs"></see> that contains the event data.</param>
        protected override void OnLoad
            (EventArgs e)
        {
            base.OnLoad(e);
            // Gives the read-only occupation box the system control colour.
            txtBeruf.BackColor = SystemColors.Control;
            // Filling runs after the base load so the visibility and enabled states set here are
            // not overridden by base-class loading.
            fillGUI();
        }

        /// <summary>
        /// Füllt die GUI-Elemente.
        /// </summary>
        public void fillGUI()
        {
            // The age is taken at the start date, not today; outside 1 to 69 only the notice group
            // is shown and no inputs are filled.
            if ((Kunde.getInteressent().getAlterExakt(szenario.getSKV().getVersicherungsbeginn()) < 1) ||
                (Kunde.getInteressent().getAlterExakt(szenario.getSKV().getVersicherungsbeginn()) > 69))
            {
                // Hinweis einblenden und Akualisieren        
                grpHinweis.Visible = true;
                grpBeitragsErfassung.Visible = false;
            }
            else
            {
                grpHinweis.Visible = false;
                grpBeitragsErfassung.Visible = true;

                // The occupation is only displayed here; no handler in this class writes it back.
                txtBeruf.Text = szenario.getBerufGFVSKV();

                // Erhöhung
                if (szenario.getSKV().getErhoehung() == 3)
                {
                    // Only a stored increase of exactly 3 selects "3 %"; any other stored value,
                    // such as 0 or 5, shows "keine".
                    cbErhoehung.SelectedIndex = 1;
                }
                else
                {
                    cbErhoehung.SelectedIndex = 0;
                }

                // Dynamik ab 65 Jahren nicht bearbeitbar
                if ((Kunde.getInteressent().getAlterExakt(szenario.getSKV().getVersicherungsbeginn()) >= 65))
                {
                    // Age 65 to 69 at the start date keeps the stored choice visible but locked;
                    // for example, age 66 disables the combo.
                    cbErhoehung.Enabled = false;
                }
                else
                {
                    cbErhoehung.Enabled = true;
                }

                // Zielaufzeit
                neLaufzeit.Value = szenario.getSKV().getZiellaufzeit();

                // The term is set before the lifelong box. If setting Checked changes its state,
                // chkLebenslang_CheckedChanged runs and replaces the term with 0 or the default
                // term, so the order of these steps affects what is shown.
                if (szenario.getSKV().isLebenslang())
                {
                    neLaufzeit.Enabled = false;
                }
                else
                {
                    neLaufzeit.Enabled = true;
                }

                // Lebenslang
                chkLebenslang.Checked = szenario.getSKV().isLebenslang();

                // Versicherungsbeginn
                neVersBeginn.Value = szenario.getSKV().getVersicherungsbeginn().getDateTime();
            }
        }

        /// <summary>
        /// Sperrt die Ziellaufzeit bei lebenslangem Schutz bzw. setzt die Standardlaufzeit
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void chkLebenslang_CheckedChanged(object sender, EventArgs e)
        {
            if (chkLebenslang.Checked)
            {                                
                // Lifelong cover stores a term of 0; neLaufzeit_Validated skips its range check
                // while the box is checked, so 0 is not rejected.
                neLaufzeit.Value = 0; 
                // Disabled so the 0 cannot be edited while lifelong cover is selected.
                neLaufzeit.Enabled = false;
            }
            else
            {
                neLaufzeit.Enabled = true;
                // Unchecking restores the scenario's default term rather than the term shown
                // before checking.
                neLaufzeit.Value = szenario.getSKV().getDefaultLaufzeit();
            }
        }

        /// <summary>
        /// Abbrechen der "Erfassung Schwere Krankheiten Vorsorge"
        /// </summary>
        /// <param name="sender">Objekt des Senders</param>
        /// <param name="e">Übergebene Eventparameter</param>
        private void btnAbbrechen_Click
            (object sender, EventArgs e)
        {
            // The start date is written to the scenario as soon as it validates, so cancelling
            // must restore the value captured when the dialog was built.
            szenario.getSKV().setVersicherungsbeginn(oldVersicherungsbeginn);

            // No DialogResult is set and setValue is not called, so changes to increase, term and
            // lifelong are discarded.
            base.Close();
        }

        /// <summary>
        /// OK Button; Erkennung, ob OK gedrückt wurde; Fenster wird geschlossen
        /// </summary>
        /// <param name="sender">Objekt des Senders</param>
        /// <param name="e">Übergebene Eventparameter</param>
        private void btnOk_Click
            (object sender, EventArgs e)
        {
            // Set before Close so the caller can tell a confirmed dialog from a cancelled one.
            DialogResult = DialogResult.OK;            
            // The selected index is passed as is; index 0 is "keine" and index 1 is "3 %". Only
            // the start date is saved elsewhere, in the validation handler.
            szenario.getSKV().setValue(cbErhoehung.SelectedIndex, (int)neLaufzeit.Value, chkLebenslang.Checked);

            base.Close();
        }

        /// <summary>
        /// Checks the entered start date, stores it if in range, rechecks the term against the new
        /// age, then refreshes the form and keeps the user's unsaved entries.
        /// </summary>
        private void neVersBeginn_Validated(object sender, EventArgs e)
        {
            // Any value that is not a DateTime, null included, reverts the editor to the stored
            // date and returns at once, skipping the term check and the refresh.
            if (!(neVersBeginn.Value is DateTime))
            {
                neVersBeginn.Value = szenario.getSKV().getVersicherungsbeginn().getDateTime();
                return;
            }
            DateTimeJN db = new DateTimeJN();
            // Wraps the entry in the model's date type so it can be compared with the calculation
            // date and stored.
            db.setDateTime((DateTime)neVersBeginn.Value);

            // Accepted range is the calculation date minus 3 months to plus 3 months, both ends
            // inclusive; compareDate returning 1 means later and -1 means earlier than the bound.
            if ((db.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(3)) == 1) ||
                (db.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(-3)) == -1))
            {
                // For example, an entry four months after the calculation date fails the first
                // test and is rejected.
                CustomMessageBox cmb = new CustomMessageBox("Ungültiger Versicherungsbeginn");
                cmb.ShowDialog();
                // On a rejected date the editor is reset to the start date still stored in the
                // scenario, so the model never holds an out-of-range value.
                neVersBeginn.Value = szenario.getSKV().getVersicherungsbeginn().getDateTime();
            }
            else
            {
                // This write is final for the dialog session; only the cancel button undoes it.
                szenario.getSKV().setVersicherungsbeginn(db);
            }

            // The maximum term depends on the age at the start date, so a changed start date can
            // invalidate a term that was valid before; it is rechecked here with null arguments.
            neLaufzeit_Validated(null, null);

            // Rerun last because the age at the new start date can cross 1, 65 or 69 and so change
            // whether the notice is shown and whether the increase is editable.
            bool warSichtbar = grpBeitragsErfassung.Visible;
            int erhoehung = cbErhoehung.SelectedIndex;
            object laufzeit = neLaufzeit.Value;
            bool lebenslang = chkLebenslang.Checked;
            fillGUI();

            // Unsaved entries are kept; fillGUI only reloads the stored scenario values.
            if (warSichtbar && grpBeitragsErfassung.Visible)
            {
                // The box is restored before the term because a state change here runs
                // chkLebenslang_CheckedChanged, which overwrites the term; the next line then puts
                // the user's term back.
                chkLebenslang.Checked = lebenslang;
                neLaufzeit.Value = laufzeit;
                neLaufzeit.Enabled = !lebenslang;
                // The earlier selection is restored even if fillGUI has just disabled the combo
                // because the new age is 65 or more.
                cbErhoehung.SelectedIndex = erhoehung;
            }

        }

        /// <summary>
        /// Runs on the term editor's own Validated event and directly from neVersBeginn_Validated;
        /// the sender and event arguments are not used, so null is fine.
        /// </summary>
        private void neLaufzeit_Validated(object sender, EventArgs e)
        {
            if (!chkLebenslang.Checked)
            {
                // Assumes the editor holds an int; with lifelong cover checked the block is
                // skipped, so the stored 0 is never tested.
                int lz = (int)neLaufzeit.Value;
                DateTimeJN db = new DateTimeJN();
                // Uses the editor's date, not the scenario's, so after a rejected start date it
                // works with the date already reset by the caller.
                db.setDateTime((DateTime)neVersBeginn.Value);
                // The term may run at most to age 99; for example, age 40 at the start date gives
                // a maximum of 59 years.
                int laufz = 99 - Kunde.getInteressent().getAlterExakt(db);
                // For age 40 the maximum is 59, so 11 and 60 are rejected while 12 and 59 pass;
                // the minimum of 12 applies at every age.
                if ((lz < 12) || (lz > laufz))
                {
                    CustomMessageBox cmb = new CustomMessageBox(string.Format("Die Mindestlaufzeit von 12 bzw. die Höchstlaufzeit von {0} Jahren wurde unter- bzw. überschritten.", laufz), "Hinweis");
                    cmb.ShowDialog();

                    // Falls back to 20 years, capped at the maximum; at age 69 the maximum is 30,
                    // so 20 stays.
                    int defaultLaufzeit = 20;
                    if (defaultLaufzeit > laufz)
                        defaultLaufzeit = laufz;

                    // The fallback is only shown; like any term, it reaches the scenario only
                    // through OK.
                    neLaufzeit.Value = defaultLaufzeit;
                }
            }
        }

        #region Infos

        private void infoSKVTarifoption_Click(object sender, EventArgs e)
        {
            // Passes a text key and two captions to openInfoBox.
            openInfoBox("InfoSKVTarifoption", "Tarifoptionen", "Tarifoptionen");
        }

        private void infoBeruf_Click(object sender, EventArgs e)
        {
            // Same pattern as the tariff-option info, with the occupation text key.
            openInfoBox("InfoRBBBeitragserfassungBeruf", "Beruf", "Beruf");
        }

        #endregion
        #endregion

        #region Windows Form Designer generated code

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            // Disposes the designer container only when called from Dispose(), not during
            // finalization.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Places both group boxes at the same position, so the visibility set in fillGUI decides
        /// which one the user sees. Also wires the Validated, CheckedChanged and Click handlers
        /// used above.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            this.grpBeitragsErfassung = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoBeruf = new Common_UI.ButtonControls.InfoButton();
            this.txtBeruf = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblMaximalbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.infoSKVTarifoption = new Common_UI.ButtonControls.InfoButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.neVersBeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.lblVersBeginn = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.neLaufzeit = new Common_UI.Components.Input.IntegerInput();
            this.chkLebenslang = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.cbErhoehung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.grpHinweis = new Infragistics.Win.Misc.UltraGroupBox();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitragsErfassung)).BeginInit();
            this.grpBeitragsErfassung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtBeruf)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVersBeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neLaufzeit)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkLebenslang)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbErhoehung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpHinweis)).BeginInit();
            this.grpHinweis.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(428, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(215, 14);
            this.lblTitel.Text = "Erfassung Schwere Krankheiten Vorsorge";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(230, 241);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(104, 241);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // grpBeitragsErfassung
            // 
            this.grpBeitragsErfassung.Controls.Add(this.infoBeruf);
            this.grpBeitragsErfassung.Controls.Add(this.txtBeruf);
            this.grpBeitragsErfassung.Controls.Add(this.lblMaximalbeitrag);
            this.grpBeitragsErfassung.Controls.Add(this.infoSKVTarifoption);
            this.grpBeitragsErfassung.Controls.Add(this.label3);
            this.grpBeitragsErfassung.Controls.Add(this.neVersBeginn);
            this.grpBeitragsErfassung.Controls.Add(this.lblVersBeginn);
            this.grpBeitragsErfassung.Controls.Add(this.label6);
            this.grpBeitragsErfassung.Controls.Add(this.neLaufzeit);
            this.grpBeitragsErfassung.Controls.Add(this.chkLebenslang);
            this.grpBeitragsErfassung.Controls.Add(this.label1);
            this.grpBeitragsErfassung.Controls.Add(this.cbErhoehung);
            this.grpBeitragsErfassung.Controls.Add(this.label2);
            this.grpBeitragsErfassung.Location = new System.Drawing.Point(19, 47);
            this.grpBeitragsErfassung.Name = "grpBeitragsErfassung";
            this.grpBeitragsErfassung.Size = new System.Drawing.Size(397, 184);
            this.grpBeitragsErfassung.TabIndex = 0;
            this.grpBeitragsErfassung.Text = "Beitragserfassung";
            // 
            // infoBeruf
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoBeruf.Appearance = appearance1;
            this.infoBeruf.BackColorInternal = System.Drawing.Color.Red;
            this.infoBeruf.ForeColor = System.Drawing.Color.Red;
            this.infoBeruf.Location = new System.Drawing.Point(194, 17);
            this.infoBeruf.Margin = new System.Windows.Forms.Padding(0);
            this.infoBeruf.Name = "infoBeruf";
            this.infoBeruf.Size = new System.Drawing.Size(22, 22);
            this.infoBeruf.TabIndex = 51;
            this.infoBeruf.TabStop = false;
            this.infoBeruf.Tag = "infoButton";
            this.infoBeruf.Click += new System.EventHandler(this.infoBeruf_Click);
            // 
            // txtBeruf
            // 
            this.txtBeruf.Location = new System.Drawing.Point(223, 19);
            this.txtBeruf.Name = "txtBeruf";
            this.txtBeruf.ReadOnly = true;
            this.txtBeruf.Size = new System.Drawing.Size(168, 21);
            this.txtBeruf.TabIndex = 50;
            this.txtBeruf.TabStop = false;
            // 
            // lblMaximalbeitrag
            // 
            this.lblMaximalbeitrag.Location = new System.Drawing.Point(5, 19);
            this.lblMaximalbeitrag.Name = "lblMaximalbeitrag";
            this.lblMaximalbeitrag.Size = new System.Drawing.Size(178, 22);
            this.lblMaximalbeitrag.TabIndex = 49;
            this.lblMaximalbeitrag.Text = "Beruf";
            // 
            // infoSKVTarifoption
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.infoSKVTarifoption.Appearance = appearance2;
            this.infoSKVTarifoption.BackColorInternal = System.Drawing.Color.Red;
            this.infoSKVTarifoption.ForeColor = System.Drawing.Color.Red;
            this.infoSKVTarifoption.Location = new System.Drawing.Point(223, 148);
            this.infoSKVTarifoption.Margin = new System.Windows.Forms.Padding(0);
            this.infoSKVTarifoption.Name = "infoSKVTarifoption";
            this.infoSKVTarifoption.Size = new System.Drawing.Size(22, 22);
            this.infoSKVTarifoption.TabIndex = 48;
            this.infoSKVTarifoption.TabStop = false;
            this.infoSKVTarifoption.Tag = "infoButton";
            this.infoSKVTarifoption.Click += new System.EventHandler(this.infoSKVTarifoption_Click);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(5, 148);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(211, 22);
            this.label3.TabIndex = 45;
            this.label3.Text = "Tarifoption: Schwere Krankheit (SKV)";
            // 
            // neVersBeginn
            // 
            this.neVersBeginn.Location = new System.Drawing.Point(223, 47);
            this.neVersBeginn.Name = "neVersBeginn";
            this.neVersBeginn.Size = new System.Drawing.Size(96, 21);
            this.neVersBeginn.TabIndex = 2;
            this.neVersBeginn.Validated += new System.EventHandler(this.neVersBeginn_Validated);
            // 
            // lblVersBeginn
            // 
            this.lblVersBeginn.Location = new System.Drawing.Point(5, 45);
            this.lblVersBeginn.Name = "lblVersBeginn";
            this.lblVersBeginn.Size = new System.Drawing.Size(159, 22);
            this.lblVersBeginn.TabIndex = 44;
            this.lblVersBeginn.Text = "Versicherungsbeginn";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(268, 97);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(70, 22);
            this.label6.TabIndex = 43;
            this.label6.Text = "Jahre";
            // 
            // neLaufzeit
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neLaufzeit.Appearance = appearance3;
            this.neLaufzeit.AutoSize = false;
            this.neLaufzeit.Location = new System.Drawing.Point(223, 99);
            this.neLaufzeit.Name = "neLaufzeit";
            this.neLaufzeit.PromptChar = ' ';
            this.neLaufzeit.Size = new System.Drawing.Size(39, 22);
            this.neLaufzeit.TabIndex = 4;
            this.neLaufzeit.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neLaufzeit.Validated += new System.EventHandler(this.neLaufzeit_Validated);
            // 
            // chkLebenslang
            // 
            this.chkLebenslang.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkLebenslang.Location = new System.Drawing.Point(4, 123);
            this.chkLebenslang.Name = "chkLebenslang";
            this.chkLebenslang.Size = new System.Drawing.Size(233, 22);
            this.chkLebenslang.TabIndex = 5;
            this.chkLebenslang.Text = "lebenslanger Versicherungsschutz ";
            this.chkLebenslang.CheckedChanged += new System.EventHandler(this.chkLebenslang_CheckedChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(5, 71);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(159, 22);
            this.label1.TabIndex = 35;
            this.label1.Text = "Dynamik";
            // 
            // cbErhoehung
            // 
            this.cbErhoehung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem1.DataValue = "keine";
            valueListItem1.DisplayText = "keine";
            valueListItem2.DataValue = "3 %";
            valueListItem2.DisplayText = "3 %";
            this.cbErhoehung.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2});
            this.cbErhoehung.Location = new System.Drawing.Point(223, 73);
            this.cbErhoehung.Name = "cbErhoehung";
            this.cbErhoehung.Size = new System.Drawing.Size(78, 21);
            this.cbErhoehung.TabIndex = 3;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(5, 97);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(159, 22);
            this.label2.TabIndex = 37;
            this.label2.Text = "Ziellaufzeit";
            // 
            // grpHinweis
            // 
            this.grpHinweis.Controls.Add(this.label5);
            this.grpHinweis.Location = new System.Drawing.Point(19, 47);
            this.grpHinweis.Name = "grpHinweis";
            this.grpHinweis.Size = new System.Drawing.Size(369, 149);
            this.grpHinweis.TabIndex = 47;
            this.grpHinweis.Text = "Hinweis";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(8, 19);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(355, 116);
            this.label5.TabIndex = 42;
            this.label5.Text = "Eine Berechnung ist nicht möglich, da Sie die derzeitige Altersgrenze von 1 Jahr bzw. 69 Jahren über- bzw. unterschreiten.";
            // 
            // Erfassung_SKV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(428, 270);
            this.Controls.Add(this.grpBeitragsErfassung);
            this.Controls.Add(this.grpHinweis);
            this.Name = "Erfassung_SKV";
            this.Text = "Erfassung Schwere Krankheiten Vorsorge";
            this.Titel = "Erfassung Schwere Krankheiten Vorsorge";
            this.Controls.SetChildIndex(this.grpHinweis, 0);
            this.Controls.SetChildIndex(this.grpBeitragsErfassung, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitragsErfassung)).EndInit();
            this.grpBeitragsErfassung.ResumeLayout(false);
            this.grpBeitragsErfassung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtBeruf)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVersBeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neLaufzeit)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkLebenslang)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbErhoehung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpHinweis)).EndInit();
            this.grpHinweis.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

    }

}
