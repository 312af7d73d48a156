/*
 * Shows and edits the basic-abilities cover of the customer's current scenario: tariff, start
 * date, waiting period, the two increase options, end age and the lifelong flag. fillGUI reads the
 * cover from the model and rebuilds the controls. It runs on load, after every start-date entry
 * that is checked and after every tariff change, so a new age or tariff re-derives the visible
 * group, the end-age list and the enabled states. The start date and the tariff flag go into the
 * model as soon as they change. The other fields reach the model only through the single setValue
 * call on OK, and Cancel writes back the start date saved in the constructor. fillGUI and two
 * change handlers keep the lifelong checkbox and the 1 % increase after benefit apart.
 */
using System;
using System.Windows.Forms;
using EvnoTo.BIO.Model;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using EvnoTo.BIO.Types.Enum;
using Common_Base.Application;
using EvraRia.Util;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;

namespace DrateMex.BIO.ApplicationFrames.BeitragsErfassung
{
    /// <summary>
    /// Entry dialog for the basic-abilities cover (GFV) of the current scenario. The start date is
    /// written to the model as soon as it validates; all other fields are written only by OK.
    /// </summary>
    public class Erfassung_GFV : UIDetailmasken
    {
        /// <summary>
        /// Fetched once in the constructor; every read and write in the dialog goes through
        /// szenario.getGFV().
        /// </summary>
        private readonly BIOSzenario szenario;
        private readonly DateTimeJN oldVersicherungsbeginn;

        public Infragistics.Win.Misc.UltraLabel lblMaximalbeitrag;

        /// <summary>
        /// Its items are the strings "keine", "6" and "12", but the code uses only SelectedIndex,
        /// so the index is what the model receives.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbKarenzzeit;

        public Infragistics.Win.Misc.UltraLabel label1;

        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbErhNachLstg;

        public Infragistics.Win.Misc.UltraLabel label2;

        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbErhVorLstg;

        public Infragistics.Win.Misc.UltraLabel label3;

        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbEndalter;

        public Infragistics.Win.Misc.UltraLabel label4;

        private Infragistics.Win.Misc.UltraGroupBox grpBeitragsErfassung;
        private Infragistics.Win.Misc.UltraGroupBox grpHinweis;
        public Infragistics.Win.Misc.UltraLabel label5;

        public Infragistics.Win.Misc.UltraLabel label6;
        /// <summary>
        /// Its Validated handler writes the date into the model when the control loses focus, not
        /// when Value is assigned in code.
        /// </summary>
        protected Infragistics.Win.UltraWinEditors.UltraDateTimeEditor neVersBeginn;
        public Infragistics.Win.Misc.UltraLabel lblVersBeginn;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtBeruf;
        protected Common_UI.ButtonControls.InfoButton infoBeruf;
        protected Common_UI.ButtonControls.InfoButton infoTarif;
        public Infragistics.Win.Misc.UltraLabel ultraLabel1;
        /// <summary>
        /// Its items carry data values 1 and 2, but the code reads and sets SelectedIndex, so the
        /// item order decides premium (0) or basic (1).
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbTarif;
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// fillGUI rewrites its label for each tariff, and its CheckedChanged handler enables or
        /// disables cbErhNachLstg.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkLebenslang;

        public Erfassung_GFV()
        {
            // The controls and the event wiring to this class's handlers must exist before the
            // model is read and fillGUI touches them.
            InitializeComponent();
            setVisualStyle();

            this.registerKeyEventHandler(this);

            // Keep the start date as it was when the dialog opened, because neVersBeginn_Validated
            // writes changes straight into the model and Cancel has to undo them.
            szenario = (BIOSzenario)Kunde.getSzenario();
            oldVersicherungsbeginn = szenario.getGFV().getVersicherungsbeginn();
        }

        /// <summary>
        /// onLoad-override
        /// </summary>
        /// <param name="e"></param>
        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            // The profession is read-only and comes from the scenario, so it is shown with the
            // control background colour.
            txtBeruf.BackColor = System.Drawing.SystemColors.Control;
            // fillGUI runs after base.OnLoad, so whatever the base load sets up is in place before
            // the controls are filled.
            fillGUI();
        }

        /// <summary>
        /// Initialisieren des Fensters
        /// </summary>
        public void fillGUI()
        {
            GFV gfv = szenario.getGFV();

            // When the tariff index actually changes, setting it raises cbTarif_ValueChanged. That
            // handler writes the same flag back and runs fillGUI once more before this call goes
            // on.
            if (gfv.isPremium())
            {
                cbTarif.SelectedIndex = 0;
                chkLebenslang.Text = "lebenslange Leistungsdauer ";

            }
            else
            {
                cbTarif.SelectedIndex = 1;
                chkLebenslang.Text = "lebenslanger Versicherungsschutz ";
            }

            // Age is taken at the policy start date, so changing the start date can move the
            // applicant across the 5 and 61 limits. Outside them, only the hint group is shown and
            // nothing can be entered.
            if (Kunde.getInteressent().getAlterExakt(gfv.getVersicherungsbeginn()) < 5 ||
                Kunde.getInteressent().getAlterExakt(gfv.getVersicherungsbeginn()) > 61)
            {
                grpHinweis.Visible = true;
                grpBeitragsErfassung.Visible = false;

            }
            else
            {
                grpHinweis.Visible = false;
                grpBeitragsErfassung.Visible = true;

                txtBeruf.Text = szenario.getBerufGFVSKV();


                // These indexes follow the designer item order: waiting period 0 = none, 1 = 6, 2
                // = 12 months. The increase before benefit maps index 0 to false and 1 (3 %) to
                // true.
                cbKarenzzeit.SelectedIndex = gfv.getKarenzzeit();
                // Setting this index raises cbErhNachLstg_SelectedIndexChanged, which may clear
                // and lock the lifelong checkbox before the branch below reads it.
                cbErhNachLstg.SelectedIndex = gfv.getErhoehungNachLeistung();
                cbErhVorLstg.SelectedIndex = Convert.ToInt32(gfv.getErhoehungVorLeistung());



                // Only the premium tariff offers the lifelong option. For the other tariff the
                // checkbox is hidden, so the increase after benefit stays enabled.
                if (szenario.getGFV().isPremium() == false)
                {
                    chkLebenslang.Visible = false;
                    cbErhNachLstg.Enabled = true;
                }
                else
                {
                    chkLebenslang.Visible = true;
                    chkLebenslang.Checked = szenario.getGFV().isLebenslang();

                    // A 1 % increase after benefit (index 1) and lifelong cover exclude each
                    // other. This check comes before line 138, so a stored lifelong flag is
                    // cleared when the increase is set.
                    if (cbErhNachLstg.SelectedIndex == 1)
                    {
                        chkLebenslang.Checked = false;
                        chkLebenslang.Enabled = false;

                    }
                    else
                    {
                        chkLebenslang.Enabled = true;
                    }
                    // This is set again once the checkbox state is final, because
                    // chkLebenslang_CheckedChanged may have run with an earlier state.
                    cbErhNachLstg.Enabled = !chkLebenslang.Checked;
                }

                // The end-age list is rebuilt on every call because it depends on the age at the
                // start date. For example, age 52 gets 60, 62, 65 and 67, and age 60 only gets 67.
                cbEndalter.Items.Clear();
                // This is the same age as in the limit check above. Within 5 to 61, exactly one
                // branch below matches, so the list is never empty; for example, age 8 gets 55 and
                // 60 and later the default 60.
                int alter = Kunde.getInteressent().getAlterExakt(gfv.getVersicherungsbeginn());
                if (alter >= 5 && alter <= 7)
                { cbEndalter.Items.Add(55);  }
                else if (alter > 7 && alter <= 9)
                {cbEndalter.Items.Add(55); cbEndalter.Items.Add(60); }
                else if (alter > 9 && alter <= 12)
                {cbEndalter.Items.Add(55); cbEndalter.Items.Add(60); cbEndalter.Items.Add(62);  }
                else if (alter > 12 && alter <= 14)
                {cbEndalter.Items.Add(55); cbEndalter.Items.Add(60); cbEndalter.Items.Add(62); cbEndalter.Items.Add(65); }
                else if (alter > 14 && alter < 50)
                {cbEndalter.Items.Add(55); cbEndalter.Items.Add(60);  cbEndalter.Items.Add(62); cbEndalter.Items.Add(65); cbEndalter.Items.Add(67); }
                else if (alter >= 50 && alter < 55)
                { cbEndalter.Items.Add(60);  cbEndalter.Items.Add(62); cbEndalter.Items.Add(65); cbEndalter.Items.Add(67); }
                else if (alter >= 55 && alter < 57)
                { cbEndalter.Items.Add(62); cbEndalter.Items.Add(65); cbEndalter.Items.Add(67); }
                else if (alter >= 57 && alter < 60)
                { cbEndalter.Items.Add(65); cbEndalter.Items.Add(67); }
                else if (alter >= 60 && alter <= 61)
                { cbEndalter.Items.Add(67); }

                // Each default value lies inside the list built above for the same age. For
                // example, ages 10 to 56 get 62 and ages 57 to 59 get 65.
                if (gfv.isDefaultEndalter())
                {
                    if (alter >= 5 && alter <= 7)
                    { cbEndalter.Value = 55; }
                    else if (alter > 7 && alter <= 9)
                        { cbEndalter.Value = 60; }
                    else if (alter > 9 && alter <= 56)
                    { cbEndalter.Value = 62; }
                    else if (alter > 56 && alter <= 59)
                    { cbEndalter.Value = 65; }
                    else if (alter > 59 && alter <= 61)
                    { cbEndalter.Value = 67; }
                }
                else
                {
                    // The stored end age is cast to int so it matches the int items in the list.
                    cbEndalter.Value = (int)gfv.getEndAlter();
                }

                // This is written last. Assigning Value does not raise Validated, so it does not
                // loop back into neVersBeginn_Validated.
                neVersBeginn.Value = gfv.getVersicherungsbeginn().getDateTime();

            }
        }


        /// <summary>
        /// Handler für den OK-Button
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnOk_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            // OK is the result even when the age hint is shown, but the model is only updated when
            // the entry fields were visible.
            if (grpHinweis.Visible == false)
            {

                // Tariff index 0 is premium. The end age is cast back from the int in the combo to
                // EnumCessationAge.
                szenario.getGFV().setValue(cbKarenzzeit.SelectedIndex, cbErhNachLstg.SelectedIndex, Convert.ToBoolean(cbErhVorLstg.SelectedIndex), (EnumCessationAge)cbEndalter.Value, chkLebenslang.Checked, cbTarif.SelectedIndex == 0);
            }
            // DialogResult is set before Close, so OK is what the form reports when it closes.
            this.Close();
        }

        /// <summary>
        /// Controller für cbErhNachLstg_SelectedIndexChanged
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void cbErhNachLstg_SelectedIndexChanged(object sender, EventArgs e)
        {
            // This handler is wired to ValueChanged, so it also runs when fillGUI sets the index.
            // It keeps the lifelong option unavailable while the 1 % increase is chosen.
            if (cbErhNachLstg.SelectedIndex == 1)
            {
                // If the box was checked, unchecking it raises chkLebenslang_CheckedChanged, which
                // enables cbErhNachLstg again.
                chkLebenslang.Checked = false;
                chkLebenslang.Enabled = false;
            }
            else
            {
                // Enabling the box does not restore a lifelong flag that was cleared above; the
                // user has to check it again.
                chkLebenslang.Enabled = true;
            }
        }

        /// <summary>
        /// Handler für den Abbrechen-Button
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // Undo a start date that neVersBeginn_Validated had already stored.
            szenario.getGFV().setVersicherungsbeginn(oldVersicherungsbeginn);
            this.Close();
        }

        /// <summary>
        /// Validiert das Feld <c>neVersBeginn</c>, damit die Versicherungsdauer nicht grob abwicht.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void neVersBeginn_Validated(object sender, EventArgs e)
        {
            // An empty or non-date entry is replaced by the stored start date and the method
            // returns without calling fillGUI.
            if (!(neVersBeginn.Value is DateTime))
            {
                neVersBeginn.Value = szenario.getGFV().getVersicherungsbeginn().getDateTime();
                return;
            }
            // The entry is wrapped in a DateTimeJN so it can be compared with the calculation date
            // and stored in the model.
            DateTimeJN test = new DateTimeJN();
            test.setDateTime((DateTime)neVersBeginn.Value);

            //Wenn der Versicherungsbeginn aus dem gültigen Bereich (Dreimonatsfrist) liegt, soll das Datum nicht übernommen werden
            if (test.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(3)) == 1 || test.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(-3)) == -1)
            {
                // This is reached when compareDate reports the entry later than three months
                // after, or earlier than three months before, the calculation date. The model
                // keeps its previous start date.
                new CustomMessageBox(string.Format("Ungültiges Beginndatum")).ShowDialog();
                neVersBeginn.Value = szenario.getGFV().getVersicherungsbeginn();
            }
            else
            {
                // Storing the date here lets the following fillGUI take the age at the new date,
                // which may switch to the hint group or change the end-age list.
                szenario.getGFV().setVersicherungsbeginn(test);
            }
            //zur Update im GUI
            fillGUI();
        }

        /// <summary>
        /// Anzeige des InfoBox zum Feld Beruf.
        /// <br />Die für GFV und SKV gültige Berufsbezeichnung wird angezeigt.
        /// <br /><br />
        /// <!-- XHTML -->
        /// </summary>
        /// <!-- /XHTML -->
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void infoBeruf_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoRBBBeitragserfassungBeruf", "Beruf", "Beruf");
        }

        /// <summary>
        /// Opens the tariff info box in the same way infoBeruf_Click opens the one for the
        /// profession.
        /// </summary>
        private void infoTarif_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoBioUmsetzungGFV", "Tarif", "Tarif");
        }

        private void cbTarif_ValueChanged(object sender, EventArgs e)
        {
            // Indexes match the tariff items: 0 is premium, 1 is the basic cover.
            if(cbTarif.SelectedIndex == 0)
            {
                // The tariff is written to the model at once, unlike the entry fields, so that
                // fillGUI can read it. With no selection (index -1), neither branch writes
                // anything.
                szenario.getGFV().setPremium(true);
            } else if (cbTarif.SelectedIndex == 1)
            {
                szenario.getGFV().setPremium(false);
            }
            // Refill so the lifelong checkbox text, its visibility and the end-age defaults match
            // the new tariff.
            this.fillGUI();
        }

        private void chkLebenslang_CheckedChanged(object sender, EventArgs e)
        {
            // Lifelong cover rules out choosing the increase after benefit. This is the reverse of
            // the rule in cbErhNachLstg_SelectedIndexChanged.
            cbErhNachLstg.Enabled = !chkLebenslang.Checked;
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // disposing is false on the finalizer path, where managed objects must not be touched.
            // The null check covers a form with no component container.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            // Base cleanup runs in both cases, so the inherited controls are released as well.
            base.Dispose(disposing);
        }

        #region Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.ValueListItem ultraValueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem ultraValueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem ultraValueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem ultraValueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem ultraValueListItem5 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem ultraValueListItem6 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem ultraValueListItem7 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem ultraValueListItem8 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem ultraValueListItem9 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.lblMaximalbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.cbKarenzzeit = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.cbErhNachLstg = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.cbErhVorLstg = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.cbEndalter = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.grpBeitragsErfassung = new Infragistics.Win.Misc.UltraGroupBox();
            this.chkLebenslang = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.cbTarif = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.infoTarif = new Common_UI.ButtonControls.InfoButton();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.infoBeruf = new Common_UI.ButtonControls.InfoButton();
            this.txtBeruf = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.neVersBeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.lblVersBeginn = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.grpHinweis = new Infragistics.Win.Misc.UltraGroupBox();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbKarenzzeit)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbErhNachLstg)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbErhVorLstg)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbEndalter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitragsErfassung)).BeginInit();
            this.grpBeitragsErfassung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkLebenslang)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTarif)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBeruf)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVersBeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpHinweis)).BeginInit();
            this.grpHinweis.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(487, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(91, 14);
            this.lblTitel.Text = "Grundfähigkeiten";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(259, 285);
            this.btnAbbrechen.TabIndex = 2;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(133, 285);
            this.btnOk.TabIndex = 1;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // lblMaximalbeitrag
            // 
            this.lblMaximalbeitrag.Location = new System.Drawing.Point(8, 71);
            this.lblMaximalbeitrag.Name = "lblMaximalbeitrag";
            this.lblMaximalbeitrag.Size = new System.Drawing.Size(183, 22);
            this.lblMaximalbeitrag.TabIndex = 32;
            this.lblMaximalbeitrag.Text = "Beruf";
            // 
            // cbKarenzzeit
            // 
            this.cbKarenzzeit.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            ultraValueListItem1.DataValue = "keine";
            ultraValueListItem1.DisplayText = "keine";
            ultraValueListItem2.DataValue = "6";
            ultraValueListItem2.DisplayText = "6";
            ultraValueListItem3.DataValue = "12";
            ultraValueListItem3.DisplayText = "12";
            this.cbKarenzzeit.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            ultraValueListItem1,
            ultraValueListItem2,
            ultraValueListItem3});
            this.cbKarenzzeit.Location = new System.Drawing.Point(228, 97);
            this.cbKarenzzeit.Name = "cbKarenzzeit";
            this.cbKarenzzeit.Size = new System.Drawing.Size(78, 21);
            this.cbKarenzzeit.TabIndex = 5;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(8, 97);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(205, 22);
            this.label1.TabIndex = 35;
            this.label1.Text = "Karenzzeit";
            // 
            // cbErhNachLstg
            // 
            this.cbErhNachLstg.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            ultraValueListItem4.DataValue = "keine";
            ultraValueListItem4.DisplayText = "keine";
            ultraValueListItem5.DataValue = "1 %";
            ultraValueListItem5.DisplayText = "1 %";
            this.cbErhNachLstg.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            ultraValueListItem4,
            ultraValueListItem5});
            this.cbErhNachLstg.Location = new System.Drawing.Point(228, 149);
            this.cbErhNachLstg.Name = "cbErhNachLstg";
            this.cbErhNachLstg.Size = new System.Drawing.Size(78, 21);
            this.cbErhNachLstg.TabIndex = 8;
            this.cbErhNachLstg.ValueChanged += new System.EventHandler(this.cbErhNachLstg_SelectedIndexChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(7, 149);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(205, 22);
            this.label2.TabIndex = 37;
            this.label2.Text = "Erhöhung im Leistungsfall";
            // 
            // cbErhVorLstg
            // 
            this.cbErhVorLstg.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            ultraValueListItem6.DataValue = "keine";
            ultraValueListItem6.DisplayText = "keine";
            ultraValueListItem7.DataValue = "3 %";
            ultraValueListItem7.DisplayText = "3 %";
            this.cbErhVorLstg.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            ultraValueListItem6,
            ultraValueListItem7});
            this.cbErhVorLstg.Location = new System.Drawing.Point(228, 123);
            this.cbErhVorLstg.Name = "cbErhVorLstg";
            this.cbErhVorLstg.Size = new System.Drawing.Size(78, 21);
            this.cbErhVorLstg.TabIndex = 7;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(8, 123);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(205, 22);
            this.label3.TabIndex = 39;
            this.label3.Text = "Erhöhung vor Leistungsfall";
            // 
            // cbEndalter
            // 
            this.cbEndalter.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbEndalter.Location = new System.Drawing.Point(228, 175);
            this.cbEndalter.Name = "cbEndalter";
            this.cbEndalter.Size = new System.Drawing.Size(78, 21);
            this.cbEndalter.TabIndex = 9;
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(8, 175);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(205, 22);
            this.label4.TabIndex = 41;
            this.label4.Text = "Endalter";
            // 
            // grpBeitragsErfassung
            // 
            this.grpBeitragsErfassung.Controls.Add(this.chkLebenslang);
            this.grpBeitragsErfassung.Controls.Add(this.cbTarif);
            this.grpBeitragsErfassung.Controls.Add(this.infoTarif);
            this.grpBeitragsErfassung.Controls.Add(this.ultraLabel1);
            this.grpBeitragsErfassung.Controls.Add(this.infoBeruf);
            this.grpBeitragsErfassung.Controls.Add(this.txtBeruf);
            this.grpBeitragsErfassung.Controls.Add(this.neVersBeginn);
            this.grpBeitragsErfassung.Controls.Add(this.lblVersBeginn);
            this.grpBeitragsErfassung.Controls.Add(this.label6);
            this.grpBeitragsErfassung.Controls.Add(this.lblMaximalbeitrag);
            this.grpBeitragsErfassung.Controls.Add(this.cbEndalter);
            this.grpBeitragsErfassung.Controls.Add(this.label4);
            this.grpBeitragsErfassung.Controls.Add(this.label1);
            this.grpBeitragsErfassung.Controls.Add(this.cbErhVorLstg);
            this.grpBeitragsErfassung.Controls.Add(this.cbKarenzzeit);
            this.grpBeitragsErfassung.Controls.Add(this.label3);
            this.grpBeitragsErfassung.Controls.Add(this.label2);
            this.grpBeitragsErfassung.Controls.Add(this.cbErhNachLstg);
            this.grpBeitragsErfassung.Location = new System.Drawing.Point(19, 48);
            this.grpBeitragsErfassung.Name = "grpBeitragsErfassung";
            this.grpBeitragsErfassung.Size = new System.Drawing.Size(446, 230);
            this.grpBeitragsErfassung.TabIndex = 0;
            this.grpBeitragsErfassung.Text = "Beitragserfassung";
            // 
            // chkLebenslang
            // 
            this.chkLebenslang.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkLebenslang.Location = new System.Drawing.Point(8, 199);
            this.chkLebenslang.Name = "chkLebenslang";
            this.chkLebenslang.Size = new System.Drawing.Size(233, 22);
            this.chkLebenslang.TabIndex = 10;
            this.chkLebenslang.Text = "lebenslanger Versicherungsschutz ";
            this.chkLebenslang.CheckedChanged += new System.EventHandler(this.chkLebenslang_CheckedChanged);
            // 
            // cbTarif
            // 
            this.cbTarif.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            ultraValueListItem8.DataValue = ((short)(1));
            ultraValueListItem8.DisplayText = "Premium Grundfähigkeitsschutz";
            ultraValueListItem9.DataValue = ((short)(2));
            ultraValueListItem9.DisplayText = "Grundfähigkeitsversicherung";
            this.cbTarif.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            ultraValueListItem8,
            ultraValueListItem9});
            this.cbTarif.Location = new System.Drawing.Point(228, 20);
            this.cbTarif.Name = "cbTarif";
            this.cbTarif.Size = new System.Drawing.Size(195, 21);
            this.cbTarif.TabIndex = 1;
            this.cbTarif.ValueChanged += new System.EventHandler(this.cbTarif_ValueChanged);
            // 
            // infoTarif
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoTarif.Appearance = appearance1;
            this.infoTarif.BackColorInternal = System.Drawing.Color.Red;
            this.infoTarif.ForeColor = System.Drawing.Color.Red;
            this.infoTarif.Location = new System.Drawing.Point(203, 19);
            this.infoTarif.Margin = new System.Windows.Forms.Padding(0);
            this.infoTarif.Name = "infoTarif";
            this.infoTarif.Size = new System.Drawing.Size(22, 22);
            this.infoTarif.TabIndex = 0;
            this.infoTarif.TabStop = false;
            this.infoTarif.Tag = "infoButton";
            this.infoTarif.Click += new System.EventHandler(this.infoTarif_Click);
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(8, 19);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(205, 22);
            this.ultraLabel1.TabIndex = 54;
            this.ultraLabel1.Text = "Tarif";
            // 
            // infoBeruf
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.infoBeruf.Appearance = appearance2;
            this.infoBeruf.BackColorInternal = System.Drawing.Color.Red;
            this.infoBeruf.ForeColor = System.Drawing.Color.Red;
            this.infoBeruf.Location = new System.Drawing.Point(203, 71);
            this.infoBeruf.Margin = new System.Windows.Forms.Padding(0);
            this.infoBeruf.Name = "infoBeruf";
            this.infoBeruf.Size = new System.Drawing.Size(22, 22);
            this.infoBeruf.TabIndex = 3;
            this.infoBeruf.TabStop = false;
            this.infoBeruf.Tag = "infoButton";
            this.infoBeruf.Click += new System.EventHandler(this.infoBeruf_Click);
            // 
            // txtBeruf
            // 
            this.txtBeruf.Location = new System.Drawing.Point(228, 71);
            this.txtBeruf.Name = "txtBeruf";
            this.txtBeruf.ReadOnly = true;
            this.txtBeruf.Size = new System.Drawing.Size(154, 21);
            this.txtBeruf.TabIndex = 4;
            this.txtBeruf.TabStop = false;
            // 
            // neVersBeginn
            // 
            this.neVersBeginn.Location = new System.Drawing.Point(228, 46);
            this.neVersBeginn.Name = "neVersBeginn";
            this.neVersBeginn.Size = new System.Drawing.Size(96, 21);
            this.neVersBeginn.TabIndex = 2;
            this.neVersBeginn.Validated += new System.EventHandler(this.neVersBeginn_Validated);
            // 
            // lblVersBeginn
            // 
            this.lblVersBeginn.Location = new System.Drawing.Point(8, 44);
            this.lblVersBeginn.Name = "lblVersBeginn";
            this.lblVersBeginn.Size = new System.Drawing.Size(159, 22);
            this.lblVersBeginn.TabIndex = 2;
            this.lblVersBeginn.Text = "Versicherungsbeginn";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(312, 98);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(70, 22);
            this.label6.TabIndex = 6;
            this.label6.Text = "Monate";
            // 
            // grpHinweis
            // 
            this.grpHinweis.Controls.Add(this.label5);
            this.grpHinweis.Location = new System.Drawing.Point(19, 48);
            this.grpHinweis.Name = "grpHinweis";
            this.grpHinweis.Size = new System.Drawing.Size(388, 212);
            this.grpHinweis.TabIndex = 45;
            this.grpHinweis.Text = "Hinweis";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(8, 19);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(374, 193);
            this.label5.TabIndex = 42;
            this.label5.Text = "Eine Berechnung ist nicht möglich, da Sie die derzeitigen Altersgrenze von 5 bzw" +
                ". 61 Jahren über- bzw. unterschreiten.";
            // 
            // Erfassung_GFV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(487, 314);
            this.Controls.Add(this.grpBeitragsErfassung);
            this.Controls.Add(this.grpHinweis);
            this.Name = "Erfassung_GFV";
            this.Text = "Grundfähigkeiten";
            this.Titel = "Grundfähigkeiten";
            this.Controls.SetChildIndex(this.grpHinweis, 0);
            this.Controls.SetChildIndex(this.grpBeitragsErfassung, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbKarenzzeit)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbErhNachLstg)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbErhVorLstg)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbEndalter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitragsErfassung)).EndInit();
            this.grpBeitragsErfassung.ResumeLayout(false);
            this.grpBeitragsErfassung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkLebenslang)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTarif)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBeruf)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVersBeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpHinweis)).EndInit();
            this.grpHinweis.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
