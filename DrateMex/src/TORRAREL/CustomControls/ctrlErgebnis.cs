/*
 * Shows the results of one pension scenario for one person in read-only fields. setData looks up
 * the person data for the given VIPA in the customer's scenario, stores it with the VIPA and calls
 * fillGUI. fillGUI copies the entry age, birth date, sex, dates, single premium, fund and monthly
 * guaranteed annuity into the controls, and shows or hides a red error label. InitializeComponent
 * builds the group box of labelled fields and the error label below it.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Common_Base.Application;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using EvnoTo.TORRAREL.Model.SzenarioDaten;


namespace DrateMex.TORRAREL.CustomControls
{
    /// <summary>
    /// Read-only results panel for a single-premium pension quote; every editor has ReadOnly set
    /// and TabStop turned off.
    /// </summary>
    public class ctrlErgebnis : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {
        /// <summary>
        /// Person data of the current VIPA; fillGUI reads the pension path and the error text from
        /// it.
        /// </summary>
        private PersonenDatenTORRAREL personenDatenTORRAREL;
        /// <summary>
        /// Key passed to Kunde.getPerson to get the person behind the age, birth date and sex
        /// fields.
        /// </summary>
        private VIPA vipa;

        public ctrlErgebnis()
        {
            InitializeComponent();

            var applicationContext = AppContextProvider.getApplicationContext();
        }



        /// <summary>
        /// Must be called before fillGUI; both fields it sets are null until then.
        /// </summary>
        public void setData(VIPA vipa1)
        {
            // The scenario is cast to TORRARELSzenario, so any other scenario type
            // throws InvalidCastException here. The person data is fetched before fillGUI, which
            // depends on it.
            personenDatenTORRAREL = ((TORRARELSzenario)Kunde.getSzenario()).getPersonendatenTORRAREL(vipa1);
            vipa = vipa1;

            this.fillGUI();
        }



        /// <summary>
        /// Overwrites every shown value on each call, so calling it again after the data changes
        /// refreshes the panel without clearing it first.
        /// </summary>
        public override void fillGUI()
        {
            // Fetched once here and reused for the dates and amounts below.
            VersorgungswegPRIDEREN versorgungswegPRIDEREN = personenDatenTORRAREL.getVersorgungswegPRIDEREN();

            // Entry age is computed exactly at the insurance start, not at today's date.
            txtEintrittsalter.Value = Kunde.getPerson(vipa).getAlterExakt( versorgungswegPRIDEREN.getVersicherungsbeginn() );
            daGeburtsdatum.Value = Kunde.getPerson(vipa).getGeburtsdatum().getDateTime();
            txtGeschlecht.Value = EnumTextPairProvider.getEnumTextPair(Kunde.getPerson(vipa).getGeschlecht()).getText();

            daVersicherungsbeginn.Value = versorgungswegPRIDEREN.getVersicherungsbeginn().getDateTime();

            // For an immediately starting annuity the annuity start is the insurance start and the
            // first payment falls one month later; otherwise both fields show the same payment
            // start date.
            if (personenDatenTORRAREL.getVersorgungswegPRIDEREN().isSofortBeginnendeRente() == true)
            {
                daRentenbeginn.Value = versorgungswegPRIDEREN.getVersicherungsbeginn().getDateTime();
                daRentenzahlungsbeginn.Value = versorgungswegPRIDEREN.getVersicherungsbeginn().addMonths(1).getDateTime();
            }
            else
            {
                daRentenbeginn.Value = versorgungswegPRIDEREN.getRentenzahlungsbeginnDatum().getDateTime();
                daRentenzahlungsbeginn.Value = versorgungswegPRIDEREN.getRentenzahlungsbeginnDatum().getDateTime();
            }

            // Sum of the invested amounts, shown in the single-premium field.
            naEinmalbeitrag.Value = versorgungswegPRIDEREN.getSummeAnlagebetrag();

            // The fund choice is an enum value; the text pair provider turns it into the text
            // shown.
            txtFonds.Value = EnumTextPairProvider.getEnumTextPair(versorgungswegPRIDEREN.getFondauswahl()).getText();

            // getRenteGarantie is divided by 12 to show a monthly figure, so it is taken to be a
            // yearly amount; e.g. 2400 becomes 200 per month.
            naRente.Value = versorgungswegPRIDEREN.getRenteGarantie() / 12;

            // getVorgabenErrorGIR must not return null, since Length is read on it; an empty
            // string hides the red error label.
            if (personenDatenTORRAREL.getVorgabenErrorGIR().Length > 0)
            {
                // lblFehler sits outside groupBox1, below it at y 263, so the message appears
                // under the result rows; the error text is fetched a second time here.
                lblFehler.Text = personenDatenTORRAREL.getVorgabenErrorGIR();
                lblFehler.Visible = true;
            }
            else
                lblFehler.Visible = false;
        }



        /// <summary>
        /// Disposes the designer component container, then lets the base class release the child
        /// controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // InitializeComponent never assigns components, so this null check is what keeps
            // Dispose from throwing.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }



        #region Vom Komponenten-Designer generierter Code

        /// <summary>
        /// Builds two columns inside groupBox1: labels at x 10 and 374 wide, values at x 420 and
        /// 194 wide, in rows 26 pixels apart from y 16 to 224 (e.g. birth date at 42, sex at 68).
        /// BeginInit/EndInit and SuspendLayout/ResumeLayout bracket the setup so the controls apply
        /// their properties in one pass.
        /// </summary>
        private void InitializeComponent()
        {
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.txtEintrittsalter = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtFonds = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtGeschlecht = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.naRente = new Common_UI.Components.Input.CurrencyInput();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.naEinmalbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.daRentenzahlungsbeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.daVersicherungsbeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.daGeburtsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.daRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFehler = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtEintrittsalter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtFonds)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtGeschlecht)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naEinmalbeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.daRentenzahlungsbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.daVersicherungsbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.daGeburtsdatum)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.daRentenbeginn)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.txtEintrittsalter);
            this.groupBox1.Controls.Add(this.txtFonds);
            this.groupBox1.Controls.Add(this.txtGeschlecht);
            this.groupBox1.Controls.Add(this.naRente);
            this.groupBox1.Controls.Add(this.label9);
            this.groupBox1.Controls.Add(this.label8);
            this.groupBox1.Controls.Add(this.naEinmalbeitrag);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.daRentenzahlungsbeginn);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Controls.Add(this.daVersicherungsbeginn);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.daGeburtsdatum);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.daRentenbeginn);
            this.groupBox1.Controls.Add(this.label5);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Location = new System.Drawing.Point(6, 4);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(620, 256);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.Text = "Ergebnis";
            // 
            // txtEintrittsalter
            // 
            this.txtEintrittsalter.Location = new System.Drawing.Point(420, 16);
            this.txtEintrittsalter.Margin = new System.Windows.Forms.Padding(0);
            this.txtEintrittsalter.Name = "txtEintrittsalter";
            this.txtEintrittsalter.ReadOnly = true;
            this.txtEintrittsalter.Size = new System.Drawing.Size(194, 21);
            this.txtEintrittsalter.TabIndex = 35;
            this.txtEintrittsalter.TabStop = false;
            // 
            // txtFonds
            // 
            this.txtFonds.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.txtFonds.Location = new System.Drawing.Point(420, 198);
            this.txtFonds.Margin = new System.Windows.Forms.Padding(0);
            this.txtFonds.Name = "txtFonds";
            this.txtFonds.ReadOnly = true;
            this.txtFonds.Size = new System.Drawing.Size(194, 21);
            this.txtFonds.TabIndex = 34;
            this.txtFonds.TabStop = false;
            this.txtFonds.WordWrap = false;
            // 
            // txtGeschlecht
            // 
            this.txtGeschlecht.Location = new System.Drawing.Point(420, 68);
            this.txtGeschlecht.Margin = new System.Windows.Forms.Padding(0);
            this.txtGeschlecht.Name = "txtGeschlecht";
            this.txtGeschlecht.ReadOnly = true;
            this.txtGeschlecht.Size = new System.Drawing.Size(194, 21);
            this.txtGeschlecht.TabIndex = 33;
            this.txtGeschlecht.TabStop = false;
            // 
            // naRente
            // 
            this.naRente.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naRente.AutoSize = false;
            this.naRente.Location = new System.Drawing.Point(420, 224);
            this.naRente.Name = "naRente";
            this.naRente.PromptChar = ' ';
            this.naRente.ReadOnly = true;
            this.naRente.Size = new System.Drawing.Size(194, 22);
            this.naRente.TabIndex = 32;
            this.naRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naRente.TabStop = false;
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(10, 224);
            this.label9.Margin = new System.Windows.Forms.Padding(0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(374, 22);
            this.label9.TabIndex = 31;
            this.label9.Text = "Garantierte monatliche Mindestrente zum gewählten Rentenbeginn";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(10, 198);
            this.label8.Margin = new System.Windows.Forms.Padding(0);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(374, 22);
            this.label8.TabIndex = 29;
            this.label8.Text = "Gewählter Fonds";
            // 
            // naEinmalbeitrag
            // 
            this.naEinmalbeitrag.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naEinmalbeitrag.AutoSize = false;
            this.naEinmalbeitrag.Location = new System.Drawing.Point(420, 172);
            this.naEinmalbeitrag.Name = "naEinmalbeitrag";
            this.naEinmalbeitrag.PromptChar = ' ';
            this.naEinmalbeitrag.ReadOnly = true;
            this.naEinmalbeitrag.Size = new System.Drawing.Size(194, 22);
            this.naEinmalbeitrag.TabIndex = 28;
            this.naEinmalbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naEinmalbeitrag.TabStop = false;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(10, 172);
            this.label7.Margin = new System.Windows.Forms.Padding(0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(374, 22);
            this.label7.TabIndex = 27;
            this.label7.Text = "Einmalbeitrag";
            // 
            // daRentenzahlungsbeginn
            // 
            this.daRentenzahlungsbeginn.Location = new System.Drawing.Point(420, 146);
            this.daRentenzahlungsbeginn.Name = "daRentenzahlungsbeginn";
            this.daRentenzahlungsbeginn.ReadOnly = true;
            this.daRentenzahlungsbeginn.Size = new System.Drawing.Size(194, 21);
            this.daRentenzahlungsbeginn.TabIndex = 26;
            this.daRentenzahlungsbeginn.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(10, 146);
            this.label6.Margin = new System.Windows.Forms.Padding(0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(374, 22);
            this.label6.TabIndex = 25;
            this.label6.Text = "Rentenzahlungsbeginn";
            // 
            // daVersicherungsbeginn
            // 
            this.daVersicherungsbeginn.Location = new System.Drawing.Point(420, 94);
            this.daVersicherungsbeginn.Name = "daVersicherungsbeginn";
            this.daVersicherungsbeginn.ReadOnly = true;
            this.daVersicherungsbeginn.Size = new System.Drawing.Size(194, 21);
            this.daVersicherungsbeginn.TabIndex = 24;
            this.daVersicherungsbeginn.TabStop = false;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(10, 94);
            this.label3.Margin = new System.Windows.Forms.Padding(0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(374, 22);
            this.label3.TabIndex = 23;
            this.label3.Text = "Versicherungsbeginn";
            // 
            // daGeburtsdatum
            // 
            this.daGeburtsdatum.Location = new System.Drawing.Point(420, 42);
            this.daGeburtsdatum.Name = "daGeburtsdatum";
            this.daGeburtsdatum.ReadOnly = true;
            this.daGeburtsdatum.Size = new System.Drawing.Size(194, 21);
            this.daGeburtsdatum.TabIndex = 22;
            this.daGeburtsdatum.TabStop = false;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(10, 42);
            this.label1.Margin = new System.Windows.Forms.Padding(0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(374, 22);
            this.label1.TabIndex = 21;
            this.label1.Text = "Geburtsdatum";
            // 
            // daRentenbeginn
            // 
            this.daRentenbeginn.Location = new System.Drawing.Point(420, 120);
            this.daRentenbeginn.Name = "daRentenbeginn";
            this.daRentenbeginn.ReadOnly = true;
            this.daRentenbeginn.Size = new System.Drawing.Size(194, 21);
            this.daRentenbeginn.TabIndex = 16;
            this.daRentenbeginn.TabStop = false;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(10, 120);
            this.label5.Margin = new System.Windows.Forms.Padding(0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(374, 22);
            this.label5.TabIndex = 15;
            this.label5.Text = "Rentenbeginn";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(10, 68);
            this.label4.Margin = new System.Windows.Forms.Padding(0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(374, 22);
            this.label4.TabIndex = 13;
            this.label4.Text = "Geschlecht";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(10, 16);
            this.label2.Margin = new System.Windows.Forms.Padding(0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(374, 22);
            this.label2.TabIndex = 3;
            this.label2.Text = "Eintrittsalter in Jahren";
            // 
            // lblFehler
            // 
            this.lblFehler.ForeColor = System.Drawing.Color.Red;
            this.lblFehler.Location = new System.Drawing.Point(6, 263);
            this.lblFehler.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.lblFehler.Name = "lblFehler";
            this.lblFehler.Size = new System.Drawing.Size(610, 30);
            this.lblFehler.TabIndex = 313;
            this.lblFehler.Tag = "labelWarning";
            // 
            // ctrlErgebnis
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblFehler);
            this.Controls.Add(this.groupBox1);
            this.Name = "ctrlErgebnis";
            this.Size = new System.Drawing.Size(633, 308);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtEintrittsalter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtFonds)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtGeschlecht)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naEinmalbeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.daRentenzahlungsbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.daVersicherungsbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.daGeburtsdatum)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.daRentenbeginn)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion


        /// <summary>
        /// Null unless assigned elsewhere; Dispose checks for that.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor daRentenzahlungsbeginn;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor daVersicherungsbeginn;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor daGeburtsdatum;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor daRentenbeginn;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label2;
        /// <summary>
        /// Receives the yearly guarantee divided by 12, which matches the monthly wording of
        /// label9.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput naRente;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Common_UI.Components.Input.CurrencyInput naEinmalbeitrag;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtFonds;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtGeschlecht;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtEintrittsalter;
        private Infragistics.Win.Misc.UltraLabel lblFehler;
    }
}
