/*
 * A dialog that computes a mini-job's annual pay from its monthly pay and the number of monthly
 * payments, capping the annual pay at twelve times the monthly limit that KernparameterSV returns
 * for the calculation year. The month count and the annual result live in fields. Edits to the
 * monthly field or the count field flow through their event handlers into fillGUI, which
 * recomputes the annual figure and writes it to the read-only annual field. The updating flag
 * stops fillGUI from re-entering itself when it sets the count field, because that raises the
 * field's own ValueChanged handler. A caller sets the properties, shows the dialog and reads
 * MinijobGehaltProJahr after OK.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using ZaldeNor.Sozialversicherung.Input.Base;

namespace Common_UI.ApplicationFrames
{
    public class MinijobGehaltRechner : UIDetailmasken
    {
        #region Attributes
        /// <summary>
        /// Used as the divisor in the MinijobGehaltProJahr setter and in the cap branch of fillGUI.
        /// </summary>
        private decimal anzahlMonatsGehaelter = 12;
        private decimal mMinijobGehaltProJahr;
        /// <summary>
        /// Set only while fillGUI runs, so a nested call that comes from a control event returns at
        /// once.
        /// </summary>
        private bool updating = false;
        #endregion

        #region Constructors, Destructors
        public MinijobGehaltRechner() : base()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
            
            this.Text = "Erfassung Einkommen";

            setVisualStyle();
            registerKeyEventHandler(this);
        }
        /// <summary>
        /// The setter splits the annual value into a monthly value rounded with
        /// MathUtilsJN.round(…, 2), for example 5400 / 12 = 450. It does not call fillGUI, so the
        /// annual value stays exactly as given and is not capped.
        /// </summary>
        public decimal MinijobGehaltProJahr
        {
            get { return mMinijobGehaltProJahr; }
            set
            {
                this.mMinijobGehaltProJahr = value;
                this.neMinijobGehaltGehaltProMonat.Value = MathUtilsJN.round(mMinijobGehaltProJahr / anzahlMonatsGehaelter, 2);
                this.neMinijobgehaltProJahr.Value = mMinijobGehaltProJahr;
            }
        }
        /// <summary>
        /// Setting this recomputes the annual value from the current monthly field. After
        /// MinijobGehaltProJahr = 5400, setting the count to 13 changes the annual value to 13 ×
        /// 450 = 5850, before the cap is applied.
        /// </summary>
        public decimal AnzahlMonatsGehaelter
        {
            get { return anzahlMonatsGehaelter; }
            set
            {
                anzahlMonatsGehaelter = value;
                this.fillGUI();
            }
        }
        #endregion

        #region fillGUI
        /// <summary>
        /// Recomputes annual = count × monthly. If that exceeds the yearly cap of 12 × limit L, the
        /// monthly value becomes 12L / count, so with a count of 13 the annual value is 13 × 12L /
        /// 13 = 12L.
        /// </summary>
        private void fillGUI()
        {
            if (updating)
            {
                return;
            }
            updating = true;
            // Writing this field raises neAnzahlGehaelter_TextChanged, which calls back into
            // fillGUI and is stopped by the updating flag.
            this.neAnzahlGehaelter.Value = anzahlMonatsGehaelter;
            mMinijobGehaltProJahr = anzahlMonatsGehaelter * neMinijobGehaltGehaltProMonat.Value;
            // Wenn das Ergebnis Groesser ist als Anzahl Monate * Minijobgrenze
            // dann muss die Minijobgrenze als Ergebnis gesetzt werden
            decimal minijobGrenzeProMonat = KernparameterSV.getKernparameter(
                AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())
                .getMinijobgrenze();
            // The cap is a yearly total, so with more than 12 payments the capped monthly value
            // falls below the monthly limit.
            decimal minijobGrenzeProJahr = minijobGrenzeProMonat * 12;
            if (mMinijobGehaltProJahr > minijobGrenzeProJahr)
            {
                neMinijobGehaltGehaltProMonat.Value = minijobGrenzeProJahr / anzahlMonatsGehaelter;
                mMinijobGehaltProJahr = anzahlMonatsGehaelter * neMinijobGehaltGehaltProMonat.Value;
            }
            this.neMinijobgehaltProJahr.Value = mMinijobGehaltProJahr;
            updating = false;
        }
        #endregion

        #region Events
        /// <summary>
        /// Clamps the monthly entry to the monthly limit, for example 2L becomes L, before fillGUI
        /// applies the yearly cap.
        /// </summary>
        private void neMinijobGehaltGehaltProMonat_Validated(object sender, System.EventArgs e)
        {
            // Irgendwo muss die Minijobgrenze noch in Schach gehalten werden
            decimal minijobGehalt = neMinijobGehaltGehaltProMonat.Value;
            decimal minijobGrenzeProMonat = KernparameterSV.getKernparameter(
                AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())
                .getMinijobgrenze();
            if (minijobGehalt > minijobGrenzeProMonat)
            {
                minijobGehalt = minijobGrenzeProMonat;
            }
            neMinijobGehaltGehaltProMonat.Value = minijobGehalt;
            this.fillGUI();
        }

        private void neAnzahlGehaelter_TextChanged(object sender, System.EventArgs e)
        {
            // This handler is wired to both ValueChanged and Validated. Any exception from reading
            // the field or from fillGUI is swallowed, so the editor never sees an error from here.
            try
            {
                anzahlMonatsGehaelter = (decimal)neAnzahlGehaelter.Value;
                this.fillGUI();
            }
            catch
            {
            }
        }
        /// <summary>
        /// The caller reads MinijobGehaltProJahr once this result is OK.
        /// </summary>
        private void btnOk_Click_1(object sender, System.EventArgs e)
        {
            DialogResult = System.Windows.Forms.DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click_1(object sender, System.EventArgs e)
        {
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            Close();
        }
        #endregion

        #region Dispose
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if (components != null) 
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }
        #endregion

        #region Vom Windows Form-Designer generierter Code
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraPanel pnlCenter;
        private Infragistics.Win.Misc.UltraGroupBox brpBerechneBruttogehaltProJahr;
        /// <summary>
        /// A read-only field that only fillGUI and the MinijobGehaltProJahr setter write.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput neMinijobgehaltProJahr;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        /// <summary>
        /// The designer limits this field to a maximum of 15 with mask nn.n and a spin step of 0.5,
        /// so fractional counts reach fillGUI.
        /// </summary>
        private Common_UI.Components.Input.DecimalInput neAnzahlGehaelter;
        private Common_UI.Components.Input.CurrencyInput neMinijobGehaltGehaltProMonat;
        private Infragistics.Win.Misc.UltraLabel label1;

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            this.pnlCenter = new Infragistics.Win.Misc.UltraPanel();
            this.brpBerechneBruttogehaltProJahr = new Infragistics.Win.Misc.UltraGroupBox();
            this.neMinijobgehaltProJahr = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.neAnzahlGehaelter = new Common_UI.Components.Input.DecimalInput();
            this.neMinijobGehaltGehaltProMonat = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.pnlCenter.SuspendLayout();
            this.brpBerechneBruttogehaltProJahr.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neMinijobgehaltProJahr)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAnzahlGehaelter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neMinijobGehaltGehaltProMonat)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(336, 32);
            this.pnlHeader.TabIndex = 1;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(69, 13);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Minijobgehalt";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(185, 163);
            this.btnAbbrechen.TabIndex = 3;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click_1);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(53, 163);
            this.btnOk.TabIndex = 2;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click_1);
            // 
            // pnlCenter
            // 
            this.pnlCenter.ClientArea.Controls.Add(this.brpBerechneBruttogehaltProJahr);
            this.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlCenter.Location = new System.Drawing.Point(0, 0);
            this.pnlCenter.Name = "pnlCenter";
            this.pnlCenter.Padding = new System.Windows.Forms.Padding(5);
            this.pnlCenter.Size = new System.Drawing.Size(336, 195);
            this.pnlCenter.TabIndex = 0;
            // 
            // brpBerechneBruttogehaltProJahr
            // 
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.neMinijobgehaltProJahr);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.label3);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.label2);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.neAnzahlGehaelter);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.neMinijobGehaltGehaltProMonat);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.label1);
            this.brpBerechneBruttogehaltProJahr.Location = new System.Drawing.Point(12, 44);
            this.brpBerechneBruttogehaltProJahr.Name = "brpBerechneBruttogehaltProJahr";
            this.brpBerechneBruttogehaltProJahr.Size = new System.Drawing.Size(312, 102);
            this.brpBerechneBruttogehaltProJahr.TabIndex = 0;
            this.brpBerechneBruttogehaltProJahr.TabStop = false;
            this.brpBerechneBruttogehaltProJahr.Text = "Berechnung Minijobgehalt pro Jahr";
            // 
            // neMinijobgehaltProJahr
            // 
            this.neMinijobgehaltProJahr.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neMinijobgehaltProJahr.Appearance = appearance9;
            this.neMinijobgehaltProJahr.AutoSize = false;
            this.neMinijobgehaltProJahr.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neMinijobgehaltProJahr.Location = new System.Drawing.Point(188, 70);
            this.neMinijobgehaltProJahr.Name = "neMinijobgehaltProJahr";
            this.neMinijobgehaltProJahr.PromptChar = ' ';
            this.neMinijobgehaltProJahr.ReadOnly = true;
            this.neMinijobgehaltProJahr.Size = new System.Drawing.Size(112, 22);
            this.neMinijobgehaltProJahr.TabIndex = 2;
            this.neMinijobgehaltProJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neMinijobgehaltProJahr.TabStop = false;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(7, 70);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(175, 22);
            this.label3.TabIndex = 4;
            this.label3.Text = "Minijobgehalt pro Jahr";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(7, 44);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(171, 22);
            this.label2.TabIndex = 2;
            this.label2.Text = "Anzahl Monatsgehälter ";
            // 
            // neAnzahlGehaelter
            // 
            this.neAnzahlGehaelter.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neAnzahlGehaelter.Appearance = appearance10;
            this.neAnzahlGehaelter.AutoSize = false;
            this.neAnzahlGehaelter.Location = new System.Drawing.Point(235, 44);
            this.neAnzahlGehaelter.MaskInput = "nn.n";
            this.neAnzahlGehaelter.MaxValue = new decimal(new int[] {
            15,
            0,
            0,
            0});
            this.neAnzahlGehaelter.Name = "neAnzahlGehaelter";
            this.neAnzahlGehaelter.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAnzahlGehaelter.PromptChar = ' ';
            this.neAnzahlGehaelter.Size = new System.Drawing.Size(65, 22);
            this.neAnzahlGehaelter.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neAnzahlGehaelter.SpinIncrement = new decimal(new int[] {
            5,
            0,
            0,
            65536});
            this.neAnzahlGehaelter.TabIndex = 1;
            this.neAnzahlGehaelter.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAnzahlGehaelter.ValueChanged += new System.EventHandler(this.neAnzahlGehaelter_TextChanged);
            this.neAnzahlGehaelter.Validated += new System.EventHandler(this.neAnzahlGehaelter_TextChanged);
            // 
            // neMinijobGehaltGehaltProMonat
            // 
            this.neMinijobGehaltGehaltProMonat.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neMinijobGehaltGehaltProMonat.Appearance = appearance11;
            this.neMinijobGehaltGehaltProMonat.AutoSize = false;
            this.neMinijobGehaltGehaltProMonat.Location = new System.Drawing.Point(188, 18);
            this.neMinijobGehaltGehaltProMonat.Name = "neMinijobGehaltGehaltProMonat";
            this.neMinijobGehaltGehaltProMonat.PromptChar = ' ';
            this.neMinijobGehaltGehaltProMonat.Size = new System.Drawing.Size(112, 22);
            this.neMinijobGehaltGehaltProMonat.TabIndex = 0;
            this.neMinijobGehaltGehaltProMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neMinijobGehaltGehaltProMonat.Validated += new System.EventHandler(this.neMinijobGehaltGehaltProMonat_Validated);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(7, 18);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(173, 22);
            this.label1.TabIndex = 0;
            this.label1.Text = "Minijobgehalt pro Monat";
            // 
            // MinijobGehaltRechner
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(336, 195);
            this.Controls.Add(this.pnlCenter);
            this.Name = "MinijobGehaltRechner";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Erfassung Einkommen";
            this.Titel = "Minijobgehalt";
            this.Controls.SetChildIndex(this.pnlCenter, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.pnlCenter.ResumeLayout(false);
            this.brpBerechneBruttogehaltProJahr.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neMinijobgehaltProJahr)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAnzahlGehaelter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neMinijobGehaltGehaltProMonat)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
