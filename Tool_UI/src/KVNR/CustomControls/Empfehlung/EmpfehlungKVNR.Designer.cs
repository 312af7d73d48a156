using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTabControl;

namespace Tool_UI.KVNR.CustomControls.Empfehlung {
    public partial class EmpfehlungKVNR {

        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent() {
            this.lblGesamtbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.lblAbzglSteuervorteil = new Infragistics.Win.Misc.UltraLabel();
            this.lblEigenanteil = new Infragistics.Win.Misc.UltraLabel();
            this.lblGewuneschterVersicherungsschutz = new Infragistics.Win.Misc.UltraLabel();
            this.chartingContainer1 = new Common_UI.Components.Charting.ChartingContainer();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbSituationMitKinder = new System.Windows.Forms.RadioButton();
            this.rdbSituationOhneKinder = new System.Windows.Forms.RadioButton();
            this.infoMitKinder = new Common_UI.ButtonControls.InfoButton();
            this.infoOhneKinder = new Common_UI.ButtonControls.InfoButton();
            this.pnlAuswahlKinder = new Infragistics.Win.Misc.UltraPanel();
            this.lblArbeitgeberanteil = new Infragistics.Win.Misc.UltraLabel();
            this.rdbAktuell = new System.Windows.Forms.RadioButton();
            this.rdbVorschlag1 = new System.Windows.Forms.RadioButton();
            this.rdbVorschlag2 = new System.Windows.Forms.RadioButton();
            this.vorschlagAktuell = new Tool_UI.KVNR.CustomControls.Empfehlung.VorschlagKV();
            this.vorschlag1 = new Tool_UI.KVNR.CustomControls.Empfehlung.VorschlagKV();
            this.vorschlag2 = new Tool_UI.KVNR.CustomControls.Empfehlung.VorschlagKV();
            this.pnlAuswahlKinder.ClientArea.SuspendLayout();
            this.pnlAuswahlKinder.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblGesamtbeitrag
            // 
            this.lblGesamtbeitrag.Location = new System.Drawing.Point(3, 76);
            this.lblGesamtbeitrag.Name = "lblGesamtbeitrag";
            this.lblGesamtbeitrag.Size = new System.Drawing.Size(233, 22);
            this.lblGesamtbeitrag.TabIndex = 300;
            this.lblGesamtbeitrag.Text = "Gesamtbeitrag pro Monat";
            // 
            // lblAbzglSteuervorteil
            // 
            this.lblAbzglSteuervorteil.Location = new System.Drawing.Point(3, 129);
            this.lblAbzglSteuervorteil.Name = "lblAbzglSteuervorteil";
            this.lblAbzglSteuervorteil.Size = new System.Drawing.Size(233, 22);
            this.lblAbzglSteuervorteil.TabIndex = 301;
            this.lblAbzglSteuervorteil.Text = "abzgl. Steuervorteil pro Monat";
            // 
            // lblEigenanteil
            // 
            this.lblEigenanteil.Location = new System.Drawing.Point(3, 155);
            this.lblEigenanteil.Name = "lblEigenanteil";
            this.lblEigenanteil.Size = new System.Drawing.Size(233, 22);
            this.lblEigenanteil.TabIndex = 302;
            this.lblEigenanteil.Text = "= Eigenanteil pro Monat";
            // 
            // lblGewuneschterVersicherungsschutz
            // 
            this.lblGewuneschterVersicherungsschutz.Location = new System.Drawing.Point(3, 182);
            this.lblGewuneschterVersicherungsschutz.Name = "lblGewuneschterVersicherungsschutz";
            this.lblGewuneschterVersicherungsschutz.Size = new System.Drawing.Size(233, 22);
            this.lblGewuneschterVersicherungsschutz.TabIndex = 303;
            this.lblGewuneschterVersicherungsschutz.Text = "Gewünschter Versicherungsschutz";
            // 
            // chartingContainer1
            // 
            this.chartingContainer1.BackColor = System.Drawing.SystemColors.Highlight;
            this.chartingContainer1.ChartType = Common_Base.Types.Chart.Enums.ChartServiceSelection.KVNR_Balken;
            this.chartingContainer1.Location = new System.Drawing.Point(6, 195);
            this.chartingContainer1.Name = "chartingContainer1";
            this.chartingContainer1.Size = new System.Drawing.Size(732, 306);
            this.chartingContainer1.TabIndex = 304;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 5);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(307, 22);
            this.label1.TabIndex = 306;
            this.label1.Text = "Wer zahlt wie viel für die Kranken-/Pflegeversicherung?";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, 4);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(61, 22);
            this.label2.TabIndex = 307;
            this.label2.Text = "Auswahl:";
            // 
            // rdbSituationMitKinder
            // 
            this.rdbSituationMitKinder.AutoSize = true;
            this.rdbSituationMitKinder.Location = new System.Drawing.Point(73, 7);
            this.rdbSituationMitKinder.Name = "rdbSituationMitKinder";
            this.rdbSituationMitKinder.Size = new System.Drawing.Size(127, 17);
            this.rdbSituationMitKinder.TabIndex = 1;
            this.rdbSituationMitKinder.TabStop = true;
            this.rdbSituationMitKinder.Text = "Situation mit Kind(ern)";
            this.rdbSituationMitKinder.CheckedChanged += new System.EventHandler(this.rdbSituationMitKinder_CheckedChanged);
            // 
            // rdbSituationOhneKinder
            // 
            this.rdbSituationOhneKinder.AutoSize = true;
            this.rdbSituationOhneKinder.Location = new System.Drawing.Point(255, 7);
            this.rdbSituationOhneKinder.Name = "rdbSituationOhneKinder";
            this.rdbSituationOhneKinder.Size = new System.Drawing.Size(132, 17);
            this.rdbSituationOhneKinder.TabIndex = 2;
            this.rdbSituationOhneKinder.TabStop = true;
            this.rdbSituationOhneKinder.Text = "Situation ohne Kind(er)";
            // 
            // infoMitKinder
            // 
            this.infoMitKinder.BackColor = System.Drawing.Color.Red;
            this.infoMitKinder.ForeColor = System.Drawing.Color.Red;
            this.infoMitKinder.Location = new System.Drawing.Point(217, 4);
            this.infoMitKinder.Margin = new System.Windows.Forms.Padding(0);
            this.infoMitKinder.Name = "infoMitKinder";
            this.infoMitKinder.Size = new System.Drawing.Size(22, 22);
            this.infoMitKinder.TabIndex = 309;
            this.infoMitKinder.TabStop = false;
            this.infoMitKinder.Tag = "infoButton";
            this.infoMitKinder.Click += new System.EventHandler(this.infoKinder_Click);
            // 
            // infoOhneKinder
            // 
            this.infoOhneKinder.BackColor = System.Drawing.Color.Red;
            this.infoOhneKinder.ForeColor = System.Drawing.Color.Red;
            this.infoOhneKinder.Location = new System.Drawing.Point(400, 4);
            this.infoOhneKinder.Margin = new System.Windows.Forms.Padding(0);
            this.infoOhneKinder.Name = "infoOhneKinder";
            this.infoOhneKinder.Size = new System.Drawing.Size(22, 22);
            this.infoOhneKinder.TabIndex = 310;
            this.infoOhneKinder.TabStop = false;
            this.infoOhneKinder.Tag = "infoButton";
            this.infoOhneKinder.Click += new System.EventHandler(this.infoKinder_Click);
            // 
            // pnlAuswahlKinder
            // 
            // 
            // pnlAuswahlKinder.ClientArea
            // 
            this.pnlAuswahlKinder.ClientArea.Controls.Add(this.label2);
            this.pnlAuswahlKinder.ClientArea.Controls.Add(this.infoOhneKinder);
            this.pnlAuswahlKinder.ClientArea.Controls.Add(this.rdbSituationMitKinder);
            this.pnlAuswahlKinder.ClientArea.Controls.Add(this.infoMitKinder);
            this.pnlAuswahlKinder.ClientArea.Controls.Add(this.rdbSituationOhneKinder);
            this.pnlAuswahlKinder.Location = new System.Drawing.Point(316, 1);
            this.pnlAuswahlKinder.Name = "pnlAuswahlKinder";
            this.pnlAuswahlKinder.Size = new System.Drawing.Size(423, 27);
            this.pnlAuswahlKinder.TabIndex = 311;
            // 
            // lblArbeitgeberanteil
            // 
            this.lblArbeitgeberanteil.Location = new System.Drawing.Point(3, 103);
            this.lblArbeitgeberanteil.Name = "lblArbeitgeberanteil";
            this.lblArbeitgeberanteil.Size = new System.Drawing.Size(233, 22);
            this.lblArbeitgeberanteil.TabIndex = 312;
            this.lblArbeitgeberanteil.Text = "abzgl. Arbeitgeberanteil pro Monat";
            // 
            // rdbAktuell
            // 
            this.rdbAktuell.AutoSize = true;
            this.rdbAktuell.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.rdbAktuell.Location = new System.Drawing.Point(303, 187);
            this.rdbAktuell.Name = "rdbAktuell";
            this.rdbAktuell.Size = new System.Drawing.Size(14, 13);
            this.rdbAktuell.TabIndex = 3;
            this.rdbAktuell.TabStop = true;
            this.rdbAktuell.CheckedChanged += new System.EventHandler(this.rdbAktuell_CheckedChanged);
            // 
            // rdbVorschlag1
            // 
            this.rdbVorschlag1.AutoSize = true;
            this.rdbVorschlag1.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.rdbVorschlag1.Location = new System.Drawing.Point(427, 187);
            this.rdbVorschlag1.Name = "rdbVorschlag1";
            this.rdbVorschlag1.Size = new System.Drawing.Size(14, 13);
            this.rdbVorschlag1.TabIndex = 4;
            this.rdbVorschlag1.TabStop = true;
            this.rdbVorschlag1.CheckedChanged += new System.EventHandler(this.rdbVorschlag1_CheckedChanged);
            // 
            // rdbVorschlag2
            // 
            this.rdbVorschlag2.AutoSize = true;
            this.rdbVorschlag2.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.rdbVorschlag2.Location = new System.Drawing.Point(553, 187);
            this.rdbVorschlag2.Name = "rdbVorschlag2";
            this.rdbVorschlag2.Size = new System.Drawing.Size(14, 13);
            this.rdbVorschlag2.TabIndex = 5;
            this.rdbVorschlag2.TabStop = true;
            this.rdbVorschlag2.Visible = false;
            this.rdbVorschlag2.CheckedChanged += new System.EventHandler(this.rdbVorschlag2_CheckedChanged);
            // 
            // vorschlagAktuell
            // 
            this.vorschlagAktuell.Location = new System.Drawing.Point(239, 37);
            this.vorschlagAktuell.Margin = new System.Windows.Forms.Padding(0);
            this.vorschlagAktuell.Name = "vorschlagAktuell";
            this.vorschlagAktuell.Size = new System.Drawing.Size(123, 142);
            this.vorschlagAktuell.Style = null;
            this.vorschlagAktuell.TabIndex = 313;
            // 
            // vorschlag1
            // 
            this.vorschlag1.Location = new System.Drawing.Point(362, 36);
            this.vorschlag1.Margin = new System.Windows.Forms.Padding(0);
            this.vorschlag1.Name = "vorschlag1";
            this.vorschlag1.Size = new System.Drawing.Size(123, 142);
            this.vorschlag1.Style = null;
            this.vorschlag1.TabIndex = 314;
            // 
            // vorschlag2
            // 
            this.vorschlag2.Location = new System.Drawing.Point(485, 36);
            this.vorschlag2.Margin = new System.Windows.Forms.Padding(0);
            this.vorschlag2.Name = "vorschlag2";
            this.vorschlag2.Size = new System.Drawing.Size(123, 142);
            this.vorschlag2.Style = null;
            this.vorschlag2.TabIndex = 315;
            this.vorschlag2.Visible = false;
            // 
            // EmpfehlungKVNR
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.rdbVorschlag2);
            this.Controls.Add(this.rdbVorschlag1);
            this.Controls.Add(this.rdbAktuell);
            this.Controls.Add(this.vorschlagAktuell);
            this.Controls.Add(this.vorschlag1);
            this.Controls.Add(this.vorschlag2);
            this.Controls.Add(this.lblArbeitgeberanteil);
            this.Controls.Add(this.pnlAuswahlKinder);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.lblGewuneschterVersicherungsschutz);
            this.Controls.Add(this.lblEigenanteil);
            this.Controls.Add(this.lblAbzglSteuervorteil);
            this.Controls.Add(this.lblGesamtbeitrag);
            this.Controls.Add(this.chartingContainer1);
            this.Name = "EmpfehlungKVNR";
            this.Size = new System.Drawing.Size(742, 515);
            this.pnlAuswahlKinder.ClientArea.ResumeLayout(false);
            this.pnlAuswahlKinder.ClientArea.PerformLayout();
            this.pnlAuswahlKinder.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
        private Infragistics.Win.Misc.UltraLabel lblGesamtbeitrag;
        private Infragistics.Win.Misc.UltraLabel lblAbzglSteuervorteil;
        private Infragistics.Win.Misc.UltraLabel lblEigenanteil;
        private Infragistics.Win.Misc.UltraLabel lblGewuneschterVersicherungsschutz;
        private Common_UI.Components.Charting.ChartingContainer chartingContainer1;
        private UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private RadioButton rdbSituationMitKinder;
        private RadioButton rdbSituationOhneKinder;
        protected Common_UI.ButtonControls.InfoButton infoMitKinder;
        protected Common_UI.ButtonControls.InfoButton infoOhneKinder;
        private UltraPanel pnlAuswahlKinder;
        private UltraLabel lblArbeitgeberanteil;
        private VorschlagKV vorschlagAktuell;
        private VorschlagKV vorschlag1;
        private VorschlagKV vorschlag2;
        private RadioButton rdbAktuell;
        private RadioButton rdbVorschlag1;
        private RadioButton rdbVorschlag2;




    }
}
