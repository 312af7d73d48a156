/*
 * Shows one input row per income source of the scenario and the health and care contributions
 * worked out from them, in one column for compulsory and one for voluntary insurance. DataUpdated
 * is the single refresh path: it runs when an income row raises DoTheUpdate, when the Berechnen
 * button is clicked, and after the rate field is validated. Each pass recalculates the scenario
 * and writes six currency labels and the rate field, and only the first pass builds the rows. Two
 * fields are shared across these paths: updating blocks nested passes and firstStart gates the
 * one-time row creation.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using Tool_Core.ALVOVIA.Model.SzenarioDaten;


namespace Tool_UI.ALVOVIA.ApplicationControls
{
    /// <summary>
    /// Screen listing the client's income sources in old age and the resulting health and care
    /// contributions, compulsory (PV) and voluntary (FV) side by side.
    /// </summary>
    public class Beitraege : UIBasis
    {
        /// <summary>
        /// Reentrancy guard: while true, every caller of DataUpdated gets an immediate return,
        /// whether it is the button, the rate field or an income row.
        /// </summary>
        private bool updating = false;
        /// <summary>
        /// Stays true until a DataUpdated pass finishes, so the rows in groupBox1 are built exactly
        /// once.
        /// </summary>
        private bool firstStart = true;
        private System.ComponentModel.IContainer components;
        private GroupBox groupBox1;
        private GroupBox groupBox2;
        private GroupBox groupBox3;
        private Label label4;
        private Label label3;
        private Label label2;
        private Label label1;
        private GroupBox groupBox4;
        /// <summary>
        /// Holds the supplementary rate in both directions: its Validated handler stores the typed
        /// value in the scenario, and DataUpdated writes the stored value back.
        /// </summary>
        private PercentageInput naZusatzbeitrag;
        private Button button1;
        /// <summary>
        /// The PV labels show compulsory figures and the FV labels voluntary ones; each shows
        /// designer placeholder text until the first DataUpdated pass.
        /// </summary>
        private Label lblEigenanteilPV;
        private Label lblAnteilPV;
        private Label lblGesamtbeitragPV;
        private Label lblEigenanteilFV;
        private Label lblAnteilFV;
        private Label lblGesamtbeitragFV;

        public Beitraege()
        {
            // Creates every child control before the two calls below run on this screen.
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
        }

        /// <param name="ei">Einnahme</param>
        private void AddControl(Tool_UI.ALVOVIA.CustomControls.EinnahmeInput ei)
        {
            // Every row goes into groupBox1 and is wired to DataUpdated, so a change in any row
            // recalculates the whole screen.
            this.groupBox1.Controls.Add(ei);
            // Each call adds one handler that is never removed, so a row added twice would trigger
            // DataUpdated twice per event.
            ei.DoTheUpdate += new EventHandler(ei_DoTheUpdate);
        }

        private void ei_DoTheUpdate(Object sender, EventArgs e)
        {
            // Passes through the same updating guard, so an event raised during a running pass
            // causes no nested recalculation.
            this.DataUpdated();
        }

        /// <summary>
        /// Recomputes the scenario and refreshes all outputs; the input rows are built only on the
        /// first pass.
        /// </summary>
        public override void DataUpdated()
        {
            // Vermeiden der gegenseitigen Abhaengikeiten
            if (isUpdating()) { return; }

            // The flag stays set while the labels and naZusatzbeitrag.Value are written, so events
            // raised by those writes re-enter here and return at once.
            this.setUpdating(true);

            // The cast throws InvalidCastException if Kunde holds a scenario of another type.
            Tool_Core.ALVOVIA.Model.SzenarioDaten.ALVOVIASzenario alvoviaSzenario =
                (Tool_Core.ALVOVIA.Model.SzenarioDaten.ALVOVIASzenario)Kunde.getSzenario();
            // Must run before the outputs are read, otherwise the labels show figures from before
            // the last edit.
            alvoviaSzenario.berechneAlles();

            // Rows are added only once, because groupBox1 is never cleared and a second pass would
            // duplicate every income control and its event subscription.
            if (this.isFirstStart())
            {
                // The four loops fix the row order in groupBox1: getEinnahmenSonstige, then
                // getEinnahmenVBEZ_OhneBAV, getEinnahmenVBEZ_NurBAV and
                // getEinnahmenArbeitseinkommen; an empty list adds no row.
                foreach (Tool_Core.ALVOVIA.Model.SzenarioDaten.EinnahmeImAlter Einnahme in alvoviaSzenario.getEinnahmenSonstige())
                {
                   AddControl(new Tool_UI.ALVOVIA.CustomControls.EinnahmeInput(Einnahme));
                }

                foreach (Tool_Core.ALVOVIA.Model.SzenarioDaten.EinnahmeImAlter Einnahme in alvoviaSzenario.getEinnahmenVBEZ_OhneBAV())
                {
                   AddControl(new Tool_UI.ALVOVIA.CustomControls.EinnahmeInput(Einnahme));
                }

                foreach (Tool_Core.ALVOVIA.Model.SzenarioDaten.EinnahmeImAlter Einnahme in alvoviaSzenario.getEinnahmenVBEZ_NurBAV())
                {
                   AddControl(new Tool_UI.ALVOVIA.CustomControls.EinnahmeInput(Einnahme));
                }

                foreach (Tool_Core.ALVOVIA.Model.SzenarioDaten.EinnahmeImAlter Einnahme in alvoviaSzenario.getEinnahmenArbeitseinkommen())
                {
                    AddControl(new Tool_UI.ALVOVIA.CustomControls.EinnahmeInput(Einnahme));
                }

                // These four single income sources always follow the list-based sources, so they
                // end up last in groupBox1.Controls.
                AddControl(new Tool_UI.ALVOVIA.CustomControls.EinnahmeInput(alvoviaSzenario.getEinnahmeEinmalBav()));
                AddControl(new Tool_UI.ALVOVIA.CustomControls.EinnahmeInput(alvoviaSzenario.getEinnahmeArbeitsentgelt()));

                AddControl(new Tool_UI.ALVOVIA.CustomControls.EinnahmeInput(alvoviaSzenario.getEinnahmeLAK()));
                AddControl(new Tool_UI.ALVOVIA.CustomControls.EinnahmeInput(alvoviaSzenario.getEinnahmeGesetzlRente()));
            }

            // Both outputs are read after berechneAlles, so the two columns come from the same
            // calculation.
            CalcOutput outputKVPV = alvoviaSzenario.getOutputGKVPVPflichtversichert();
            CalcOutput outputKVPVfreiwillig = alvoviaSzenario.getOutputGKVPVFreiwilligVersichert();

            // "C2" formats with the current culture's currency symbol and two decimals, e.g.
            // 123.456 shows as 123,46 € under a German culture.
            lblGesamtbeitragPV.Text = outputKVPV.getGesamtbeitrag().ToString("C2");
            // The three values line up with the rows label2, label3 and label4: the total, minus
            // the pension insurer's share, leaves the client's own part.
            lblAnteilPV.Text = outputKVPV.getAnteilRVTraeger().ToString("C2");
            lblEigenanteilPV.Text = outputKVPV.getEigenanteil().ToString("C2");

            lblGesamtbeitragFV.Text = outputKVPVfreiwillig.getGesamtbeitrag().ToString("C2");
            lblAnteilFV.Text = outputKVPVfreiwillig.getAnteilRVTraeger().ToString("C2");
            lblEigenanteilFV.Text = outputKVPVfreiwillig.getEigenanteil().ToString("C2");

            // Writes the stored rate back so the editor shows the value the calculation actually
            // used.
            naZusatzbeitrag.Value = alvoviaSzenario.getZusatzBeitrag();

            // Runs while updating is still true, so any update it triggers does not start a second
            // pass.
            checkValidation();

            // Cleared only after the first full pass, so an early return above leaves the rows to
            // be built on the next call.
            this.setFirstStart(false);
            // Reset last; an exception before this line leaves the flag set and every later call
            // returns without updating.
            this.setUpdating(false);
        }

        /// <summary>
        /// This screen has no rule of its own and always reports valid.
        /// </summary>
        public override ValidationErgebnis validateControl()
        {
            ValidationErgebnis valSumm = new ValidationErgebnis();
            // The result is marked valid explicitly, so this screen never blocks validation.
            valSumm.setIsValid(true);

            return valSumm;
        }

        #region getter / setter

        /// <summary>
        /// Public: outside code that sets updating to true suppresses every refresh until it is
        /// reset.
        /// </summary>
        public void setUpdating(bool value)
        {
            this.updating = value;
        }

        public bool isUpdating()
        {
            return this.updating;
        }

        /// <summary>
        /// Setting this back to true would make the next pass add a second full set of rows and
        /// subscriptions.
        /// </summary>
        public void setFirstStart(bool value)
        {
            this.firstStart = value;
        }

        public bool isFirstStart()
        {
            return this.firstStart;
        }

        private void button1_Click(object sender, EventArgs e)
        {
            // Only recalculates from the scenario as it stands; nothing is read from the screen
            // here.
            this.DataUpdated();
        }

        /// <summary>
        /// Runs when focus leaves the rate field: stores the edited rate in the scenario, then
        /// recalculates with it.
        /// </summary>
        private void naZusatzbeitrag_Validated(object sender, EventArgs e)
        {
             // The same cast as in DataUpdated, with the same exception for another scenario type.
             Tool_Core.ALVOVIA.Model.SzenarioDaten.ALVOVIASzenario alvovia =
                (Tool_Core.ALVOVIA.Model.SzenarioDaten.ALVOVIASzenario)Kunde.getSzenario();

            // The mask allows up to three integer and two decimal digits, e.g. 1.30 for a 1.30 %
            // supplementary rate.
            alvovia.setZusatzBeitrag((decimal)naZusatzbeitrag.Value);
            // If a pass is already running this call returns at once, but the rate has already
            // been stored and the next pass uses it.
            DataUpdated();
        }

        #endregion // getter / setter

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Die verwendeten Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            // components is disposed only when it is set; the child controls are released by
            // base.Dispose.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.naZusatzbeitrag = new Common_UI.Components.Input.PercentageInput();
            this.label4 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.lblEigenanteilPV = new System.Windows.Forms.Label();
            this.lblAnteilPV = new System.Windows.Forms.Label();
            this.lblGesamtbeitragPV = new System.Windows.Forms.Label();
            this.groupBox4 = new System.Windows.Forms.GroupBox();
            this.lblEigenanteilFV = new System.Windows.Forms.Label();
            this.lblAnteilFV = new System.Windows.Forms.Label();
            this.lblGesamtbeitragFV = new System.Windows.Forms.Label();
            this.button1 = new System.Windows.Forms.Button();
            this.groupBox2.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.groupBox4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naZusatzbeitrag)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Location = new System.Drawing.Point(16, 3);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(669, 422);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Einnahmen";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.naZusatzbeitrag);
            this.groupBox2.Controls.Add(this.label4);
            this.groupBox2.Controls.Add(this.label3);
            this.groupBox2.Controls.Add(this.label2);
            this.groupBox2.Controls.Add(this.label1);
            this.groupBox2.Location = new System.Drawing.Point(16, 460);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(411, 176);
            this.groupBox2.TabIndex = 1;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Beiträge im Alter";
            // 
            // naZusatzbeitrag
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naZusatzbeitrag.Appearance = appearance1;
            this.naZusatzbeitrag.AutoSize = false;
            this.naZusatzbeitrag.DataFilter = percentageDataFilter1;
            this.naZusatzbeitrag.Location = new System.Drawing.Point(218, 28);
            this.naZusatzbeitrag.MaskInput = "nnn.nn\\%";
            this.naZusatzbeitrag.Name = "naZusatzbeitrag";
            this.naZusatzbeitrag.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.naZusatzbeitrag.PromptChar = ' ';
            this.naZusatzbeitrag.Size = new System.Drawing.Size(100, 22);
            this.naZusatzbeitrag.TabIndex = 4;
            this.naZusatzbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naZusatzbeitrag.Validated += new EventHandler(this.naZusatzbeitrag_Validated);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(6, 138);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(273, 13);
            this.label4.TabIndex = 3;
            this.label4.Text = "= zu leistender Kranken- und Pflegeversicherungsbeitrag";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(6, 103);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(269, 13);
            this.label3.TabIndex = 2;
            this.label3.Text = "abzgl. Anteil bzw. Zuschuss Rentenversicherungsträger";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(6, 68);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(236, 13);
            this.label2.TabIndex = 1;
            this.label2.Text = "Gesamtbeitrag Kranken- und Pflegeversicherung";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(6, 33);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(175, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "Zusatzbeitrag Krankenversicherung";
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.lblEigenanteilPV);
            this.groupBox3.Controls.Add(this.lblAnteilPV);
            this.groupBox3.Controls.Add(this.lblGesamtbeitragPV);
            this.groupBox3.Location = new System.Drawing.Point(433, 460);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(122, 179);
            this.groupBox3.TabIndex = 2;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "pflichtversichert";
            // 
            // lblEigenanteilPV
            // 
            this.lblEigenanteilPV.Location = new System.Drawing.Point(13, 135);
            this.lblEigenanteilPV.Name = "lblEigenanteilPV";
            this.lblEigenanteilPV.Size = new System.Drawing.Size(100, 20);
            this.lblEigenanteilPV.TabIndex = 3;
            this.lblEigenanteilPV.Text = "label8";
            this.lblEigenanteilPV.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblAnteilPV
            // 
            this.lblAnteilPV.Location = new System.Drawing.Point(13, 100);
            this.lblAnteilPV.Name = "lblAnteilPV";
            this.lblAnteilPV.Size = new System.Drawing.Size(100, 20);
            this.lblAnteilPV.TabIndex = 2;
            this.lblAnteilPV.Text = "label7";
            this.lblAnteilPV.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblGesamtbeitragPV
            // 
            this.lblGesamtbeitragPV.Location = new System.Drawing.Point(13, 65);
            this.lblGesamtbeitragPV.Name = "lblGesamtbeitragPV";
            this.lblGesamtbeitragPV.Size = new System.Drawing.Size(100, 20);
            this.lblGesamtbeitragPV.TabIndex = 1;
            this.lblGesamtbeitragPV.Text = "label6";
            this.lblGesamtbeitragPV.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // groupBox4
            // 
            this.groupBox4.Controls.Add(this.lblEigenanteilFV);
            this.groupBox4.Controls.Add(this.lblAnteilFV);
            this.groupBox4.Controls.Add(this.lblGesamtbeitragFV);
            this.groupBox4.Location = new System.Drawing.Point(561, 460);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(124, 179);
            this.groupBox4.TabIndex = 3;
            this.groupBox4.TabStop = false;
            this.groupBox4.Text = "freiwillig versichert";
            // 
            // lblEigenanteilFV
            // 
            this.lblEigenanteilFV.Location = new System.Drawing.Point(11, 135);
            this.lblEigenanteilFV.Name = "lblEigenanteilFV";
            this.lblEigenanteilFV.Size = new System.Drawing.Size(100, 20);
            this.lblEigenanteilFV.TabIndex = 7;
            this.lblEigenanteilFV.Text = "label12";
            this.lblEigenanteilFV.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblAnteilFV
            // 
            this.lblAnteilFV.Location = new System.Drawing.Point(11, 100);
            this.lblAnteilFV.Name = "lblAnteilFV";
            this.lblAnteilFV.Size = new System.Drawing.Size(100, 20);
            this.lblAnteilFV.TabIndex = 6;
            this.lblAnteilFV.Text = "label11";
            this.lblAnteilFV.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblGesamtbeitragFV
            // 
            this.lblGesamtbeitragFV.Location = new System.Drawing.Point(11, 65);
            this.lblGesamtbeitragFV.Name = "lblGesamtbeitragFV";
            this.lblGesamtbeitragFV.Size = new System.Drawing.Size(100, 20);
            this.lblGesamtbeitragFV.TabIndex = 5;
            this.lblGesamtbeitragFV.Text = "label10";
            this.lblGesamtbeitragFV.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // button1
            // 
            this.button1.Location = new System.Drawing.Point(16, 431);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(75, 23);
            this.button1.TabIndex = 4;
            this.button1.Text = "Berechnen";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // Beitraege
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.button1);
            this.Controls.Add(this.groupBox4);
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Name = "Beitraege";
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.groupBox3.ResumeLayout(false);
            this.groupBox4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naZusatzbeitrag)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

    }
}
