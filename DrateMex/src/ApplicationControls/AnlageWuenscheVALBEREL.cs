/*
 * Keeps seven investment-preference questions in step with the Anlagewuensche object of the
 * scenario that Kunde returns. DataUpdated pulls the model into the radio buttons through fillGUI.
 * Each question's CheckedChanged handler pushes its buttons' state back into the model as a STATUS
 * value, with NICHT_GESETZT meaning unanswered. Two flags are shared by these paths: updating
 * mutes the handlers while a fill sets Checked, and resetMode mutes them while Reset_Click clears
 * the model. The handlers and Reset_Click write through the anlagewuensche field, which only
 * fillGUI assigns, so a fill has to run before any user input reaches them.
 */
namespace DrateMex.ApplicationControls {
    using System;
    using System.Drawing;
    using System.ComponentModel;
    using System.Windows.Forms;
    using Infragistics.Win.Misc;
    using Infragistics.Win.UltraWinEditors;

    using Common_UI.ApplicationImplementation.Base;
    using Common_Base_Calc.Types.Enums;
    using Common_Core.Model;
    using Common_Core.Model.SzenarioDaten;

    /// <summary>
    /// Kunde, checkValidation, openInfoBox, registerKeyEventHandler and setVisualStyle come from
    /// UIBasis. Each question sits in its own panel, and that is what makes its buttons one radio
    /// group: WinForms radio buttons with auto-check clear the other buttons in the same container.
    /// </summary>
    public class AnlageWuenscheVALBEREL : UIBasis {
        /// <summary>
        /// Null until the first fillGUI, then the model object read by the last fill. Every handler
        /// and Reset_Click dereferences it without a check.
        /// </summary>
        private Anlagewuensche anlagewuensche;
        /// <summary>
        /// True only while fillGUI runs; the handlers and a nested fillGUI return at once while it
        /// is set.
        /// </summary>
        private bool updating;
        /// <summary>
        /// True only inside Reset_Click, up to the refill. While it is set, the handlers skip their
        /// writes and the two-button setters show every question as unanswered.
        /// </summary>
        private bool resetMode;

        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public Common_UI.ButtonControls.InfoButton btnArbeitgeberInfo;
        /// <summary>
        /// Label numbers run two ahead of the questions: Label3 sits in panel1 with question 1, and
        /// Label9 sits in panel7 with question 7.
        /// </summary>
        protected UltraLabel Label9;
        protected RadioButton rdbFrage7_1;
        protected RadioButton rdbFrage7_2;
        public Common_UI.ButtonControls.InfoButton btnHartzVIInfo;
        protected UltraLabel Label7;
        protected RadioButton rdbFrage5_1;
        protected RadioButton rdbFrage5_2;
        public Common_UI.ButtonControls.InfoButton btnVererbbarkeitInfo;
        protected UltraLabel Label5;
        protected RadioButton rdbFrage3_1;
        protected RadioButton rdbFrage3_2;
        public Common_UI.ButtonControls.InfoButton btnTodesfallInfo;
        protected UltraLabel Label4;
        protected RadioButton rdbFrage2_1;
        protected RadioButton rdbFrage2_2;
        public Common_UI.ButtonControls.InfoButton btnLeistungenRuhestandInfo;
        protected UltraLabel Label3;
        protected RadioButton rdbFrage1_1;
        protected RadioButton rdbFrage1_3;
        public Common_UI.ButtonControls.InfoButton btnVerfuegbarkeitInfo;
        protected RadioButton rdbFrage4_1;
        protected RadioButton rdbFrage4_2;
        protected UltraLabel Label6;
        public Common_UI.ButtonControls.InfoButton btnFoerderungenInfo;
        protected UltraLabel Label8;
        protected RadioButton rdbFrage6_1;
        protected RadioButton rdbFrage6_2;
        protected UltraButton Reset;
        protected UltraLabel lblHinweis;
        /// <summary>
        /// Holds panel1 to panel7 in question order, each 32 pixels high and spaced 38 apart from y
        /// 23 to y 251, so panel N carries question N.
        /// </summary>
        private UltraGroupBox groupBox1;
        private UltraPanel panel1;
        private UltraPanel panel7;
        private UltraPanel panel6;
        private UltraPanel panel5;
        private UltraPanel panel3;
        private UltraPanel panel4;
        private UltraPanel panel2;
        /// <summary>
        /// Declared last, but placed at x 475, between rdbFrage1_1 at x 374 and rdbFrage1_3 at x
        /// 613 in panel1.
        /// </summary>
        private RadioButton rdbFrage1_2;

        /// <summary>
        /// InitializeComponent builds the controls and wires every CheckedChanged and Click
        /// handler. No model data is read here, so all buttons start unchecked and Reset disabled
        /// until DataUpdated runs.
        /// </summary>
        public AnlageWuenscheVALBEREL() {
            this.InitializeComponent();
            this.registerKeyEventHandler(this);
            this.setVisualStyle();
        }

        /// <summary>
        /// The GUI is filled first so that checkValidation runs against the controls as they now
        /// stand.
        /// </summary>
        public override void DataUpdated() {
            this.fillGUI();
            this.checkValidation();
        }

        /// <summary>
        /// Copies the current scenario's answers into the radio buttons and shows the hint while
        /// any question is open. Setting Checked raises CheckedChanged, so the updating flag is
        /// held for the whole fill. Without it, the handlers would write half-updated button states
        /// back into the model.
        /// </summary>
        public void fillGUI() {
            // Guards against re-entry if a handler or DataUpdated triggers another fill while one
            // is running.
            if (updating) {
                return;
            }

            updating = true;

            // The reference is re-read on every fill, so the handlers always write into the
            // scenario currently returned by Kunde, not an earlier one.
            anlagewuensche = Kunde.getSzenario().getAnlagewuensche();

            this.setRadioButtonStatusRenteKapitalRenteUndKapital(anlagewuensche.getFrage1(), rdbFrage1_1, rdbFrage1_2, rdbFrage1_3);
            this.setRadioButtonStatusSehrWichtigWenigerWichtig(anlagewuensche.getFrage2(), rdbFrage2_1, rdbFrage2_2);
            this.setRadioButtonStatusSehrWichtigWenigerWichtig(anlagewuensche.getFrage3(), rdbFrage3_1, rdbFrage3_2);
            this.setRadioButtonStatusSehrWichtigWenigerWichtig(anlagewuensche.getFrage4(), rdbFrage4_1, rdbFrage4_2);
            this.setRadioButtonStatusSehrWichtigWenigerWichtig(anlagewuensche.getFrage5(), rdbFrage5_1, rdbFrage5_2);
            // Question 6 is the only one stored as JA or NEIN. Questions 2 to 5 and 7 share the
            // importance mapping, and question 1 has its own three-way mapping.
            this.setRadioButtonStatusJaNein(anlagewuensche.getFrage6(), rdbFrage6_1, rdbFrage6_2);
            this.setRadioButtonStatusSehrWichtigWenigerWichtig(anlagewuensche.getFrage7(), rdbFrage7_1, rdbFrage7_2);
            // The hint stays visible until the model reports that all seven questions are
            // answered.
            if (anlagewuensche.isAlleFragenBeantwortet()) {
                lblHinweis.Visible = false;
            } else {
                lblHinweis.Visible = true;
            }

            // Cleared only on this path. An exception from any step above leaves it true, and from
            // then on fillGUI and every handler return at their first check.
            updating = false;
        }

        /// <summary>
        /// Question 1 has three choices. The middle button, rdbFrage1_2, is "Rente und Kapital", so
        /// the mapping does not follow the name order: 1_1 is Rente, 1_2 is Rente und Kapital and
        /// 1_3 is Kapital. Any status other than these three leaves all buttons unchecked.
        /// </summary>
        private void setRadioButtonStatusRenteKapitalRenteUndKapital(Anlagewuensche.STATUS frage, RadioButton rdbFrage1, RadioButton rdbFrage2, RadioButton rdbFrage3) {

            // Each button is assigned, including the false ones. Example: RENTEUNDKAPITAL gives
            // 1_1 false, 1_2 true and 1_3 false. Unlike the two-button setters, this one ignores
            // resetMode and never touches Reset.Enabled, so a stored question 1 answer alone does
            // not enable Reset during a fill.
            rdbFrage1.Checked = frage == Anlagewuensche.STATUS.RENTE;
            rdbFrage2.Checked = frage == Anlagewuensche.STATUS.RENTEUNDKAPITAL;
            rdbFrage3.Checked = frage == Anlagewuensche.STATUS.KAPITAL;
        }

        /// <summary>
        /// Checks the button that matches the status. Any other status, or resetMode, leaves both
        /// unchecked. Reset is only ever enabled here, never disabled, so once an answered question
        /// is shown the button stays enabled.
        /// </summary>
        private void setRadioButtonStatusSehrWichtigWenigerWichtig(Anlagewuensche.STATUS status, RadioButton rdb1, RadioButton rdb2) {
            // Example: WENIGER_WICHTIG with resetMode false unchecks the first button, checks the
            // second and enables Reset. The same status with resetMode true falls through to the
            // final branch.
            if (status == Anlagewuensche.STATUS.SEHR_WICHTIG && !resetMode) {
                rdb1.Checked = true;
                rdb2.Checked = false;
                this.Reset.Enabled = true;
            } else if (status == Anlagewuensche.STATUS.WENIGER_WICHTIG && !resetMode) {
                rdb1.Checked = false;
                rdb2.Checked = true;
                this.Reset.Enabled = true;
            }
            else {
                // Reached for NICHT_GESETZT, for any status outside this pair such as JA or RENTE,
                // and for every status while resetMode is set.
                rdb1.Checked = false;
                rdb2.Checked = false;
            }
        }

        /// <summary>
        /// Same rule as above for the yes/no question 6: JA checks the first button, NEIN the
        /// second, and anything else clears both.
        /// </summary>
        private void setRadioButtonStatusJaNein(Anlagewuensche.STATUS status, RadioButton rdb1, RadioButton rdb2) {
            if (status == Anlagewuensche.STATUS.JA && !resetMode) {
                rdb1.Checked = true;
                rdb2.Checked = false;
                this.Reset.Enabled = true;
            } else if (status == Anlagewuensche.STATUS.NEIN && !resetMode) {
                rdb1.Checked = false;
                rdb2.Checked = true;
                this.Reset.Enabled = true;
            }
            else {
                // Reached for NICHT_GESETZT, for the importance values, and for every status while
                // resetMode is set.
                rdb1.Checked = false;
                rdb2.Checked = false;
            }
        }

        /// <summary>
        /// No checks are made on this screen, so an empty result is always returned.
        /// </summary>
        public override ValidationErgebnis validateControl() {
            // A new, empty result is built on every call, so no two validations share an instance.
            ValidationErgebnis check = new ValidationErgebnis();

            return check;
        }

        /// <summary>
        /// Both buttons of a panel share this handler and form one radio group. Checking one
        /// unchecks the other, so the handler can fire twice per click. It reads the state of all
        /// buttons rather than the sender, so each call writes the same final answer.
        /// </summary>
        private void Frage1_CheckedChanged(object sender, EventArgs e) {
            if (updating || resetMode) {
                return;
            }

            // Tested in the order 1_1, 1_2, 1_3, and the first checked button decides. The answer
            // is cleared to NICHT_GESETZT only when none of the three is checked.
            if (rdbFrage1_1.Checked) {
                anlagewuensche.setFrage1(Anlagewuensche.STATUS.RENTE);
            }
            else if (rdbFrage1_2.Checked) {
                anlagewuensche.setFrage1(Anlagewuensche.STATUS.RENTEUNDKAPITAL);
            }
            else if (rdbFrage1_3.Checked) {
                anlagewuensche.setFrage1(Anlagewuensche.STATUS.KAPITAL);
            }
            else {
                anlagewuensche.setFrage1(Anlagewuensche.STATUS.NICHT_GESETZT);
            }

            // Set even when the result is NICHT_GESETZT, so any change to question 1 outside a
            // fill or reset makes Reset clickable.
            Reset.Enabled = true;
        }

        private void Frage2_CheckedChanged(object sender, EventArgs e) {
            if (updating || resetMode) {
                return;
            }

            // Both buttons are tested so that the brief state where both or neither are checked
            // maps to unanswered, not to a stale answer.
            if ((rdbFrage2_1.Checked == true) && (rdbFrage2_2.Checked == false)) {
                anlagewuensche.setFrage2(Anlagewuensche.STATUS.SEHR_WICHTIG);
            }
            else if ((rdbFrage2_2.Checked == true) && (rdbFrage2_1.Checked == false)) {
                anlagewuensche.setFrage2(Anlagewuensche.STATUS.WENIGER_WICHTIG);
            }
            else {
                anlagewuensche.setFrage2(Anlagewuensche.STATUS.NICHT_GESETZT);
            }

            // Any change made by the user makes Reset available.
            Reset.Enabled = true;
        }

        private void Frage3_CheckedChanged(object sender, EventArgs e) {
            if (updating || resetMode) {
                return;
            }

            // Question 3 follows the same rule as question 2, using the two buttons in panel3.
            if ((rdbFrage3_1.Checked == true) && (rdbFrage3_2.Checked == false)) {
                anlagewuensche.setFrage3(Anlagewuensche.STATUS.SEHR_WICHTIG);
            }
            else if ((rdbFrage3_2.Checked == true) && (rdbFrage3_1.Checked == false)) {
                anlagewuensche.setFrage3(Anlagewuensche.STATUS.WENIGER_WICHTIG);
            }
            else {
                anlagewuensche.setFrage3(Anlagewuensche.STATUS.NICHT_GESETZT);
            }

            Reset.Enabled = true;
        }

        private void Frage4_CheckedChanged(object sender, EventArgs e) {
            if (updating || resetMode) {
                return;
            }

            // Question 4 follows the same rule, using the buttons in panel4.
            if ((rdbFrage4_1.Checked == true) && (rdbFrage4_2.Checked == false)) {
                anlagewuensche.setFrage4(Anlagewuensche.STATUS.SEHR_WICHTIG);
            }
            else if ((rdbFrage4_2.Checked == true) && (rdbFrage4_1.Checked == false)) {
                anlagewuensche.setFrage4(Anlagewuensche.STATUS.WENIGER_WICHTIG);
            }
            else {
                anlagewuensche.setFrage4(Anlagewuensche.STATUS.NICHT_GESETZT);
            }

            Reset.Enabled = true;
        }

        private void Frage5_CheckedChanged(object sender, EventArgs e) {
            if (updating || resetMode) {
                return;
            }

            // Question 5 follows the same rule, using the buttons in panel5.
            if ((rdbFrage5_1.Checked == true) && (rdbFrage5_2.Checked == false)) {
                anlagewuensche.setFrage5(Anlagewuensche.STATUS.SEHR_WICHTIG);
            }
            else if ((rdbFrage5_2.Checked == true) && (rdbFrage5_1.Checked == false)) {
                anlagewuensche.setFrage5(Anlagewuensche.STATUS.WENIGER_WICHTIG);
            }
            else {
                anlagewuensche.setFrage5(Anlagewuensche.STATUS.NICHT_GESETZT);
            }

            Reset.Enabled = true;
        }

        private void Frage6_CheckedChanged(object sender, EventArgs e) {
            if (updating || resetMode) {
                return;
            }

            // The first button, labelled ja, is stored as JA, and the second, labelled nein, as
            // NEIN. Both or neither checked give NICHT_GESETZT.
            if ((rdbFrage6_1.Checked == true) && (rdbFrage6_2.Checked == false)) {
                anlagewuensche.setFrage6(Anlagewuensche.STATUS.JA);
            }
            else if ((rdbFrage6_2.Checked == true) && (rdbFrage6_1.Checked == false)) {
                anlagewuensche.setFrage6(Anlagewuensche.STATUS.NEIN);
            }
            else {
                anlagewuensche.setFrage6(Anlagewuensche.STATUS.NICHT_GESETZT);
            }

            Reset.Enabled = true;
        }

        private void Frage7_CheckedChanged(object sender, EventArgs e) {
            if (updating || resetMode) {
                return;
            }

            // The first button is labelled Unabhängigkeit but is stored as SEHR_WICHTIG, and the
            // second, Förderung, as WENIGER_WICHTIG. fillGUI reads the same two values back, so
            // labels and stored values have to be changed together.
            if ((rdbFrage7_1.Checked == true) && (rdbFrage7_2.Checked == false)) {
                anlagewuensche.setFrage7(Anlagewuensche.STATUS.SEHR_WICHTIG);
            }
            else if ((rdbFrage7_2.Checked == true) && (rdbFrage7_1.Checked == false)) {
                anlagewuensche.setFrage7(Anlagewuensche.STATUS.WENIGER_WICHTIG);
            }
            else {
                anlagewuensche.setFrage7(Anlagewuensche.STATUS.NICHT_GESETZT);
            }

            Reset.Enabled = true;
        }

        /// <summary>
        /// Clears all seven answers and the derived investment strategy in the model. resetMode
        /// keeps the CheckedChanged handlers from writing to the model while the reset runs. It is
        /// cleared before fillGUI, so the fill shows the cleared model as unanswered and brings the
        /// hint back.
        /// </summary>
        private void Reset_Click(object sender, EventArgs e) {
            resetMode = true;

            // The writes go to the object held since the last fillGUI, not to a fresh read from
            // Kunde.
            anlagewuensche.setFrage1(Anlagewuensche.STATUS.NICHT_GESETZT);
            anlagewuensche.setFrage2(Anlagewuensche.STATUS.NICHT_GESETZT);
            anlagewuensche.setFrage3(Anlagewuensche.STATUS.NICHT_GESETZT);
            anlagewuensche.setFrage4(Anlagewuensche.STATUS.NICHT_GESETZT);
            anlagewuensche.setFrage5(Anlagewuensche.STATUS.NICHT_GESETZT);
            anlagewuensche.setFrage6(Anlagewuensche.STATUS.NICHT_GESETZT);
            anlagewuensche.setFrage7(Anlagewuensche.STATUS.NICHT_GESETZT);
            // The strategy is reset together with the answers, so no strategy stays in place that
            // was based on the cleared answers.
            anlagewuensche.setAnlagestrategie(Anlagestrategie.keine);

            // Disabled before the refill. fillGUI only enables Reset when an answer is present, so
            // after a reset it stays disabled until the user answers again.
            Reset.Enabled = false;
            resetMode = false;
            // Reads the scenario from Kunde again. If that is the object just cleared, every
            // button comes out unchecked and no setter re-enables Reset.
            fillGUI();
        }

        private void btnLeistungenRuhestandInfo_Click(object sender, EventArgs e) {
            // The first argument selects the info text, the second is the box title shared by all
            // info buttons on this screen.
            this.openInfoBox("InfoLeistungenRuhestand", "Anlagewünsche", string.Empty);
        }

        private void btnTodesfallInfo_Click(object sender, EventArgs e) {
            this.openInfoBox("InfoTodesfallabsicherung", "Anlagewünsche", string.Empty);
        }

        private void btnVererbbarkeitInfo_Click(object sender, EventArgs e) {
            this.openInfoBox("InfoVererbbarkeit", "Anlagewünsche", string.Empty);
        }

        private void btnVerfuegbarkeitInfo_Click(object sender, EventArgs e) {
            this.openInfoBox("InfoVerfuegbarkeit", "Anlagewünsche", string.Empty);
        }

        /// <summary>
        /// Info keys do not follow the button names: btnHartzVIInfo opens InfoHartzIV_Schutz. Each
        /// info button sits at x 752 in the panel of its question, here panel5 for question 5.
        /// </summary>
        private void btnHartzVIInfo_Click(object sender, EventArgs e) {
            this.openInfoBox("InfoHartzIV_Schutz", "Anlagewünsche", string.Empty);
        }

        private void btnFoerderungenInfo_Click(object sender, EventArgs e) {
            this.openInfoBox("InfoStaatl_Foerderung", "Anlagewünsche", string.Empty);
        }

        /// <summary>
        /// Belongs to question 7 in panel7. Its key, InfoUnabhaengigkeit, matches that question's
        /// first answer label, not the button name.
        /// </summary>
        private void btnArbeitgeberInfo_Click(object sender, EventArgs e) {
            this.openInfoBox("InfoUnabhaengigkeit", "Anlagewünsche", string.Empty);
        }


        /// <summary> 
        /// Die verwendeten Ressourcen bereinigen.
        /// </summary>
        protected override void Dispose(bool disposing) {
            // Only managed components are released when disposing is true; base.Dispose must still
            // run in both cases.
            if (disposing) {
                if (components != null) {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent() {
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.btnArbeitgeberInfo = new Common_UI.ButtonControls.InfoButton();
            this.Label9 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbFrage7_1 = new System.Windows.Forms.RadioButton();
            this.rdbFrage7_2 = new System.Windows.Forms.RadioButton();
            this.btnHartzVIInfo = new Common_UI.ButtonControls.InfoButton();
            this.Label7 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbFrage5_1 = new System.Windows.Forms.RadioButton();
            this.rdbFrage5_2 = new System.Windows.Forms.RadioButton();
            this.btnVererbbarkeitInfo = new Common_UI.ButtonControls.InfoButton();
            this.Label5 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbFrage3_1 = new System.Windows.Forms.RadioButton();
            this.rdbFrage3_2 = new System.Windows.Forms.RadioButton();
            this.btnTodesfallInfo = new Common_UI.ButtonControls.InfoButton();
            this.Label4 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbFrage2_1 = new System.Windows.Forms.RadioButton();
            this.rdbFrage2_2 = new System.Windows.Forms.RadioButton();
            this.btnLeistungenRuhestandInfo = new Common_UI.ButtonControls.InfoButton();
            this.Label3 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbFrage1_1 = new System.Windows.Forms.RadioButton();
            this.rdbFrage1_3 = new System.Windows.Forms.RadioButton();
            this.btnVerfuegbarkeitInfo = new Common_UI.ButtonControls.InfoButton();
            this.rdbFrage4_1 = new System.Windows.Forms.RadioButton();
            this.rdbFrage4_2 = new System.Windows.Forms.RadioButton();
            this.Label6 = new Infragistics.Win.Misc.UltraLabel();
            this.btnFoerderungenInfo = new Common_UI.ButtonControls.InfoButton();
            this.Label8 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbFrage6_1 = new System.Windows.Forms.RadioButton();
            this.rdbFrage6_2 = new System.Windows.Forms.RadioButton();
            this.Reset = new Infragistics.Win.Misc.UltraButton();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel7 = new Infragistics.Win.Misc.UltraPanel();
            this.panel6 = new Infragistics.Win.Misc.UltraPanel();
            this.panel5 = new Infragistics.Win.Misc.UltraPanel();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbFrage1_2 = new System.Windows.Forms.RadioButton();
            this.groupBox1.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel2.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(463, 330);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(352, 54);
            this.lblHinweis.TabIndex = 175;
            this.lblHinweis.Tag = "labelWarning";
            this.lblHinweis.Text = "Bitte beantworten Sie alle Fragen zu den Anlagewünschen, damit eine Empfehlung au" +
                "sgesprochen werden kann.";
            // 
            // btnArbeitgeberInfo
            // 
            this.btnArbeitgeberInfo.BackColor = System.Drawing.Color.Red;
            this.btnArbeitgeberInfo.ForeColor = System.Drawing.Color.Red;
            this.btnArbeitgeberInfo.Location = new System.Drawing.Point(752, 0);
            this.btnArbeitgeberInfo.Name = "btnArbeitgeberInfo";
            this.btnArbeitgeberInfo.Size = new System.Drawing.Size(22, 22);
            this.btnArbeitgeberInfo.TabIndex = 22;
            this.btnArbeitgeberInfo.TabStop = false;
            this.btnArbeitgeberInfo.Tag = "infoButton";
            this.btnArbeitgeberInfo.Click += new System.EventHandler(this.btnArbeitgeberInfo_Click);
            // 
            // Label9
            // 
            this.Label9.Location = new System.Drawing.Point(7, 1);
            this.Label9.Name = "Label9";
            this.Label9.Size = new System.Drawing.Size(443, 30);
            this.Label9.TabIndex = 14;
            this.Label9.Tag = "aenderbar_102";
            this.Label9.Text = "Ist Ihnen eine vom Arbeitgeber unabhängig gestaltbare oder eine vom Arbeitgeber g" +
                "eförderte Altersvorsorge wichtiger?";
            // 
            // rdbFrage7_1
            // 
            this.rdbFrage7_1.Location = new System.Drawing.Point(475, 1);
            this.rdbFrage7_1.Name = "rdbFrage7_1";
            this.rdbFrage7_1.Size = new System.Drawing.Size(132, 30);
            this.rdbFrage7_1.TabIndex = 20;
            this.rdbFrage7_1.TabStop = true;
            this.rdbFrage7_1.Tag = "aenderbar_352";
            this.rdbFrage7_1.Text = "Unabhängigkeit";
            this.rdbFrage7_1.CheckedChanged += new System.EventHandler(this.Frage7_CheckedChanged);
            // 
            // rdbFrage7_2
            // 
            this.rdbFrage7_2.Location = new System.Drawing.Point(612, 1);
            this.rdbFrage7_2.Name = "rdbFrage7_2";
            this.rdbFrage7_2.Size = new System.Drawing.Size(132, 30);
            this.rdbFrage7_2.TabIndex = 21;
            this.rdbFrage7_2.Tag = "aenderbar_371";
            this.rdbFrage7_2.Text = "Förderung";
            this.rdbFrage7_2.CheckedChanged += new System.EventHandler(this.Frage7_CheckedChanged);
            // 
            // btnHartzVIInfo
            // 
            this.btnHartzVIInfo.BackColor = System.Drawing.Color.Red;
            this.btnHartzVIInfo.ForeColor = System.Drawing.Color.Red;
            this.btnHartzVIInfo.Location = new System.Drawing.Point(752, 0);
            this.btnHartzVIInfo.Name = "btnHartzVIInfo";
            this.btnHartzVIInfo.Size = new System.Drawing.Size(22, 22);
            this.btnHartzVIInfo.TabIndex = 16;
            this.btnHartzVIInfo.TabStop = false;
            this.btnHartzVIInfo.Tag = "infoButton";
            this.btnHartzVIInfo.Click += new System.EventHandler(this.btnHartzVIInfo_Click);
            // 
            // Label7
            // 
            this.Label7.Location = new System.Drawing.Point(7, 1);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(443, 30);
            this.Label7.TabIndex = 14;
            this.Label7.Tag = "aenderbar_62";
            this.Label7.Text = "Wie wichtig ist Ihnen, dass Ihre Altersvorsorge Hartz IV-sicher ist?";
            // 
            // rdbFrage5_1
            // 
            this.rdbFrage5_1.Location = new System.Drawing.Point(475, 1);
            this.rdbFrage5_1.Name = "rdbFrage5_1";
            this.rdbFrage5_1.Size = new System.Drawing.Size(92, 30);
            this.rdbFrage5_1.TabIndex = 14;
            this.rdbFrage5_1.TabStop = true;
            this.rdbFrage5_1.Tag = "aenderbar_282";
            this.rdbFrage5_1.Text = "sehr wichtig";
            this.rdbFrage5_1.CheckedChanged += new System.EventHandler(this.Frage5_CheckedChanged);
            // 
            // rdbFrage5_2
            // 
            this.rdbFrage5_2.Location = new System.Drawing.Point(612, 1);
            this.rdbFrage5_2.Name = "rdbFrage5_2";
            this.rdbFrage5_2.Size = new System.Drawing.Size(132, 30);
            this.rdbFrage5_2.TabIndex = 15;
            this.rdbFrage5_2.Tag = "aenderbar_314";
            this.rdbFrage5_2.Text = "weniger wichtig";
            this.rdbFrage5_2.CheckedChanged += new System.EventHandler(this.Frage5_CheckedChanged);
            // 
            // btnVererbbarkeitInfo
            // 
            this.btnVererbbarkeitInfo.BackColor = System.Drawing.Color.Red;
            this.btnVererbbarkeitInfo.ForeColor = System.Drawing.Color.Red;
            this.btnVererbbarkeitInfo.Location = new System.Drawing.Point(752, 0);
            this.btnVererbbarkeitInfo.Name = "btnVererbbarkeitInfo";
            this.btnVererbbarkeitInfo.Size = new System.Drawing.Size(22, 22);
            this.btnVererbbarkeitInfo.TabIndex = 15;
            this.btnVererbbarkeitInfo.TabStop = false;
            this.btnVererbbarkeitInfo.Tag = "infoButton";
            this.btnVererbbarkeitInfo.Click += new System.EventHandler(this.btnVererbbarkeitInfo_Click);
            // 
            // Label5
            // 
            this.Label5.Location = new System.Drawing.Point(7, 1);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(443, 30);
            this.Label5.TabIndex = 14;
            this.Label5.Tag = "aenderbar_42";
            this.Label5.Text = "Wie wichtig ist Ihnen die Vererbbarkeit von Vermögen an Personen außerhalb des Fa" +
                "milienkreises?";
            // 
            // rdbFrage3_1
            // 
            this.rdbFrage3_1.Location = new System.Drawing.Point(475, 1);
            this.rdbFrage3_1.Name = "rdbFrage3_1";
            this.rdbFrage3_1.Size = new System.Drawing.Size(92, 30);
            this.rdbFrage3_1.TabIndex = 8;
            this.rdbFrage3_1.TabStop = true;
            this.rdbFrage3_1.Tag = "aenderbar_202";
            this.rdbFrage3_1.Text = "sehr wichtig";
            this.rdbFrage3_1.CheckedChanged += new System.EventHandler(this.Frage3_CheckedChanged);
            // 
            // rdbFrage3_2
            // 
            this.rdbFrage3_2.Location = new System.Drawing.Point(612, 1);
            this.rdbFrage3_2.Name = "rdbFrage3_2";
            this.rdbFrage3_2.Size = new System.Drawing.Size(132, 30);
            this.rdbFrage3_2.TabIndex = 9;
            this.rdbFrage3_2.Tag = "aenderbar_235";
            this.rdbFrage3_2.Text = "weniger wichtig";
            this.rdbFrage3_2.CheckedChanged += new System.EventHandler(this.Frage3_CheckedChanged);
            // 
            // btnTodesfallInfo
            // 
            this.btnTodesfallInfo.BackColor = System.Drawing.Color.Red;
            this.btnTodesfallInfo.ForeColor = System.Drawing.Color.Red;
            this.btnTodesfallInfo.Location = new System.Drawing.Point(752, 0);
            this.btnTodesfallInfo.Name = "btnTodesfallInfo";
            this.btnTodesfallInfo.Size = new System.Drawing.Size(22, 22);
            this.btnTodesfallInfo.TabIndex = 13;
            this.btnTodesfallInfo.TabStop = false;
            this.btnTodesfallInfo.Tag = "infoButton";
            this.btnTodesfallInfo.Click += new System.EventHandler(this.btnTodesfallInfo_Click);
            // 
            // Label4
            // 
            this.Label4.Location = new System.Drawing.Point(7, 1);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(443, 30);
            this.Label4.TabIndex = 12;
            this.Label4.Tag = "aenderbar_22";
            this.Label4.Text = "Wie wichtig ist Ihnen im Falle Ihres Todes der Rückfluss des angesparten Kapital" +
                "s?";
            // 
            // rdbFrage2_1
            // 
            this.rdbFrage2_1.Location = new System.Drawing.Point(475, 1);
            this.rdbFrage2_1.Name = "rdbFrage2_1";
            this.rdbFrage2_1.Size = new System.Drawing.Size(92, 30);
            this.rdbFrage2_1.TabIndex = 5;
            this.rdbFrage2_1.TabStop = true;
            this.rdbFrage2_1.Tag = "aenderbar_122";
            this.rdbFrage2_1.Text = "sehr wichtig";
            this.rdbFrage2_1.CheckedChanged += new System.EventHandler(this.Frage2_CheckedChanged);
            // 
            // rdbFrage2_2
            // 
            this.rdbFrage2_2.Location = new System.Drawing.Point(612, 1);
            this.rdbFrage2_2.Name = "rdbFrage2_2";
            this.rdbFrage2_2.Size = new System.Drawing.Size(133, 30);
            this.rdbFrage2_2.TabIndex = 6;
            this.rdbFrage2_2.Tag = "aenderbar_155";
            this.rdbFrage2_2.Text = "weniger wichtig";
            this.rdbFrage2_2.CheckedChanged += new System.EventHandler(this.Frage2_CheckedChanged);
            // 
            // btnLeistungenRuhestandInfo
            // 
            this.btnLeistungenRuhestandInfo.BackColor = System.Drawing.Color.Red;
            this.btnLeistungenRuhestandInfo.ForeColor = System.Drawing.Color.Red;
            this.btnLeistungenRuhestandInfo.Location = new System.Drawing.Point(752, 0);
            this.btnLeistungenRuhestandInfo.Name = "btnLeistungenRuhestandInfo";
            this.btnLeistungenRuhestandInfo.Size = new System.Drawing.Size(22, 22);
            this.btnLeistungenRuhestandInfo.TabIndex = 11;
            this.btnLeistungenRuhestandInfo.TabStop = false;
            this.btnLeistungenRuhestandInfo.Tag = "infoButton";
            this.btnLeistungenRuhestandInfo.Click += new System.EventHandler(this.btnLeistungenRuhestandInfo_Click);
            // 
            // Label3
            // 
            this.Label3.Location = new System.Drawing.Point(7, 1);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(354, 30);
            this.Label3.TabIndex = 10;
            this.Label3.Tag = "aenderbar_2";
            this.Label3.Text = "Welche Art der Leistungen im Ruhestand bevorzugen Sie? ";
            // 
            // rdbFrage1_1
            // 
            this.rdbFrage1_1.Location = new System.Drawing.Point(374, 1);
            this.rdbFrage1_1.Name = "rdbFrage1_1";
            this.rdbFrage1_1.Size = new System.Drawing.Size(92, 30);
            this.rdbFrage1_1.TabIndex = 2;
            this.rdbFrage1_1.TabStop = true;
            this.rdbFrage1_1.Tag = "aenderbar_82";
            this.rdbFrage1_1.Text = "Rente";
            this.rdbFrage1_1.CheckedChanged += new System.EventHandler(this.Frage1_CheckedChanged);
            // 
            // rdbFrage1_3
            // 
            this.rdbFrage1_3.Location = new System.Drawing.Point(613, 1);
            this.rdbFrage1_3.Name = "rdbFrage1_3";
            this.rdbFrage1_3.Size = new System.Drawing.Size(133, 30);
            this.rdbFrage1_3.TabIndex = 3;
            this.rdbFrage1_3.Tag = "aenderbar_111";
            this.rdbFrage1_3.Text = "Kapital";
            this.rdbFrage1_3.CheckedChanged += new System.EventHandler(this.Frage1_CheckedChanged);
            // 
            // btnVerfuegbarkeitInfo
            // 
            this.btnVerfuegbarkeitInfo.BackColor = System.Drawing.Color.Red;
            this.btnVerfuegbarkeitInfo.ForeColor = System.Drawing.Color.Red;
            this.btnVerfuegbarkeitInfo.Location = new System.Drawing.Point(752, 0);
            this.btnVerfuegbarkeitInfo.Name = "btnVerfuegbarkeitInfo";
            this.btnVerfuegbarkeitInfo.Size = new System.Drawing.Size(22, 22);
            this.btnVerfuegbarkeitInfo.TabIndex = 15;
            this.btnVerfuegbarkeitInfo.TabStop = false;
            this.btnVerfuegbarkeitInfo.Tag = "infoButton";
            this.btnVerfuegbarkeitInfo.Click += new System.EventHandler(this.btnVerfuegbarkeitInfo_Click);
            // 
            // rdbFrage4_1
            // 
            this.rdbFrage4_1.Location = new System.Drawing.Point(475, 1);
            this.rdbFrage4_1.Name = "rdbFrage4_1";
            this.rdbFrage4_1.Size = new System.Drawing.Size(92, 30);
            this.rdbFrage4_1.TabIndex = 11;
            this.rdbFrage4_1.TabStop = true;
            this.rdbFrage4_1.Tag = "aenderbar_262";
            this.rdbFrage4_1.Text = "sehr wichtig";
            this.rdbFrage4_1.CheckedChanged += new System.EventHandler(this.Frage4_CheckedChanged);
            // 
            // rdbFrage4_2
            // 
            this.rdbFrage4_2.Location = new System.Drawing.Point(612, 1);
            this.rdbFrage4_2.Name = "rdbFrage4_2";
            this.rdbFrage4_2.Size = new System.Drawing.Size(132, 30);
            this.rdbFrage4_2.TabIndex = 12;
            this.rdbFrage4_2.Tag = "aenderbar_295";
            this.rdbFrage4_2.Text = "weniger wichtig";
            this.rdbFrage4_2.CheckedChanged += new System.EventHandler(this.Frage4_CheckedChanged);
            // 
            // Label6
            // 
            this.Label6.Location = new System.Drawing.Point(7, 1);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(443, 30);
            this.Label6.TabIndex = 14;
            this.Label6.Tag = "aenderbar_52";
            this.Label6.Text = "Wie wichtig ist Ihnen die Verfügbarkeit des Geldes (vorzeitige Veräußerung, Beleh" +
                "ung, Übertragung)?";
            // 
            // btnFoerderungenInfo
            // 
            this.btnFoerderungenInfo.BackColor = System.Drawing.Color.Red;
            this.btnFoerderungenInfo.ForeColor = System.Drawing.Color.Red;
            this.btnFoerderungenInfo.Location = new System.Drawing.Point(752, 0);
            this.btnFoerderungenInfo.Name = "btnFoerderungenInfo";
            this.btnFoerderungenInfo.Size = new System.Drawing.Size(22, 22);
            this.btnFoerderungenInfo.TabIndex = 19;
            this.btnFoerderungenInfo.TabStop = false;
            this.btnFoerderungenInfo.Tag = "infoButton";
            this.btnFoerderungenInfo.Click += new System.EventHandler(this.btnFoerderungenInfo_Click);
            // 
            // Label8
            // 
            this.Label8.Location = new System.Drawing.Point(7, 1);
            this.Label8.Name = "Label8";
            this.Label8.Size = new System.Drawing.Size(443, 30);
            this.Label8.TabIndex = 14;
            this.Label8.Tag = "aenderbar_72";
            this.Label8.Text = "Ist Ihnen das Ausschöpfen staatlicher Förderungen (Steuerersparnis, Zulagen) wich" +
                "tiger als Flexibilität?";
            // 
            // rdbFrage6_1
            // 
            this.rdbFrage6_1.Location = new System.Drawing.Point(475, 1);
            this.rdbFrage6_1.Name = "rdbFrage6_1";
            this.rdbFrage6_1.Size = new System.Drawing.Size(92, 30);
            this.rdbFrage6_1.TabIndex = 17;
            this.rdbFrage6_1.TabStop = true;
            this.rdbFrage6_1.Tag = "aenderbar_340";
            this.rdbFrage6_1.Text = "ja";
            this.rdbFrage6_1.CheckedChanged += new System.EventHandler(this.Frage6_CheckedChanged);
            // 
            // rdbFrage6_2
            // 
            this.rdbFrage6_2.Location = new System.Drawing.Point(613, 1);
            this.rdbFrage6_2.Name = "rdbFrage6_2";
            this.rdbFrage6_2.Size = new System.Drawing.Size(132, 30);
            this.rdbFrage6_2.TabIndex = 18;
            this.rdbFrage6_2.Tag = "aenderbar_330";
            this.rdbFrage6_2.Text = "nein";
            this.rdbFrage6_2.CheckedChanged += new System.EventHandler(this.Frage6_CheckedChanged);
            // 
            // Reset
            // 
            this.Reset.BackColor = System.Drawing.Color.White;
            this.Reset.Enabled = false;
            this.Reset.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.Reset.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.Reset.Location = new System.Drawing.Point(30, 330);
            this.Reset.Name = "Reset";
            this.Reset.Size = new System.Drawing.Size(152, 24);
            this.Reset.TabIndex = 30;
            this.Reset.Tag = "buttonDefault";
            this.Reset.Text = "Angaben zurücksetzen";
            this.Reset.Click += new System.EventHandler(this.Reset_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Controls.Add(this.panel7);
            this.groupBox1.Controls.Add(this.panel6);
            this.groupBox1.Controls.Add(this.panel5);
            this.groupBox1.Controls.Add(this.panel3);
            this.groupBox1.Controls.Add(this.panel4);
            this.groupBox1.Controls.Add(this.panel2);
            this.groupBox1.Location = new System.Drawing.Point(17, 14);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(798, 303);
            this.groupBox1.TabIndex = 176;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Anlagewünsche";
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.rdbFrage1_2);
            this.panel1.ClientArea.Controls.Add(this.Label3);
            this.panel1.ClientArea.Controls.Add(this.rdbFrage1_1);
            this.panel1.ClientArea.Controls.Add(this.rdbFrage1_3);
            this.panel1.ClientArea.Controls.Add(this.btnLeistungenRuhestandInfo);
            this.panel1.Location = new System.Drawing.Point(6, 23);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(792, 32);
            this.panel1.TabIndex = 177;
            // 
            // panel7
            // 
            // 
            // panel7.ClientArea
            // 
            this.panel7.ClientArea.Controls.Add(this.btnArbeitgeberInfo);
            this.panel7.ClientArea.Controls.Add(this.Label9);
            this.panel7.ClientArea.Controls.Add(this.rdbFrage7_1);
            this.panel7.ClientArea.Controls.Add(this.rdbFrage7_2);
            this.panel7.Location = new System.Drawing.Point(6, 251);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(792, 32);
            this.panel7.TabIndex = 179;
            // 
            // panel6
            // 
            // 
            // panel6.ClientArea
            // 
            this.panel6.ClientArea.Controls.Add(this.btnFoerderungenInfo);
            this.panel6.ClientArea.Controls.Add(this.rdbFrage6_2);
            this.panel6.ClientArea.Controls.Add(this.rdbFrage6_1);
            this.panel6.ClientArea.Controls.Add(this.Label8);
            this.panel6.Location = new System.Drawing.Point(6, 213);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(792, 32);
            this.panel6.TabIndex = 179;
            // 
            // panel5
            // 
            // 
            // panel5.ClientArea
            // 
            this.panel5.ClientArea.Controls.Add(this.btnHartzVIInfo);
            this.panel5.ClientArea.Controls.Add(this.Label7);
            this.panel5.ClientArea.Controls.Add(this.rdbFrage5_2);
            this.panel5.ClientArea.Controls.Add(this.rdbFrage5_1);
            this.panel5.Location = new System.Drawing.Point(6, 175);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(792, 32);
            this.panel5.TabIndex = 179;
            // 
            // panel3
            // 
            // 
            // panel3.ClientArea
            // 
            this.panel3.ClientArea.Controls.Add(this.btnVererbbarkeitInfo);
            this.panel3.ClientArea.Controls.Add(this.Label5);
            this.panel3.ClientArea.Controls.Add(this.rdbFrage3_1);
            this.panel3.ClientArea.Controls.Add(this.rdbFrage3_2);
            this.panel3.Location = new System.Drawing.Point(6, 99);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(792, 32);
            this.panel3.TabIndex = 179;
            // 
            // panel4
            // 
            // 
            // panel4.ClientArea
            // 
            this.panel4.ClientArea.Controls.Add(this.btnVerfuegbarkeitInfo);
            this.panel4.ClientArea.Controls.Add(this.rdbFrage4_2);
            this.panel4.ClientArea.Controls.Add(this.Label6);
            this.panel4.ClientArea.Controls.Add(this.rdbFrage4_1);
            this.panel4.Location = new System.Drawing.Point(6, 137);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(792, 32);
            this.panel4.TabIndex = 179;
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.btnTodesfallInfo);
            this.panel2.ClientArea.Controls.Add(this.rdbFrage2_2);
            this.panel2.ClientArea.Controls.Add(this.rdbFrage2_1);
            this.panel2.ClientArea.Controls.Add(this.Label4);
            this.panel2.Location = new System.Drawing.Point(6, 61);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(792, 32);
            this.panel2.TabIndex = 178;
            // 
            // rdbFrage1_2
            // 
            this.rdbFrage1_2.Location = new System.Drawing.Point(475, 1);
            this.rdbFrage1_2.Name = "rdbFrage1_2";
            this.rdbFrage1_2.Size = new System.Drawing.Size(132, 30);
            this.rdbFrage1_2.TabIndex = 13;
            this.rdbFrage1_2.TabStop = true;
            this.rdbFrage1_2.Tag = "aenderbar_102";
            this.rdbFrage1_2.Text = "Rente und Kapital";
            this.rdbFrage1_2.CheckedChanged += new System.EventHandler(this.Frage1_CheckedChanged);
            // 
            // AnlageWuenscheVALBEREL
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.Reset);
            this.Controls.Add(this.lblHinweis);
            this.Name = "AnlageWuenscheVALBEREL";
            this.Size = new System.Drawing.Size(867, 407);
            this.groupBox1.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}
