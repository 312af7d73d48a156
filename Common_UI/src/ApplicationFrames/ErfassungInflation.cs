/*
 * Lets the user view and change the annual inflation rate stored in the customer's scenario under
 * Rentenbedarf, limited to 0 to 7 percent. The constructor builds the controls and loads the
 * stored rate into the percentage input. When the input loses focus, out-of-range values are
 * clamped and a hint is shown. OK writes the input back to the scenario, while Cancel closes
 * without writing. An info button opens a separate explanatory dialog.
 */
using System;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using System.Windows.Forms;
using System.Drawing;
using Common_UI.ApplicationImplementation.Base;

using Common_UI.ApplicationFrames.Zusatzinformationen;


namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Maske zur Eingabe der Inflation
    /// </summary>
  public class ErfassungInflation : UIDetailmasken
    {
        
        #region Member-Variables

        #region Componenten Designer

        private System.ComponentModel.IContainer components;

        #endregion
        
        #region controls

        private Infragistics.Win.Misc.UltraPanel pnlCenter;
        private Common_UI.ButtonControls.InfoButton btnDetailInfoInflation;
        internal Common_UI.Components.Input.PercentageInput neInflationsrate;
        private Infragistics.Win.Misc.UltraLabel lblInflation;
        private Infragistics.Win.Misc.UltraLabel label1;

        #endregion
        #endregion
        
        #region konstruktoren/destruktoren/Initalizierung

        /// <summary>
        /// initialisieren der Komponente
        /// </summary>
        public ErfassungInflation()
        {
            // Must run before fillGUI, because it creates neInflationsrate, which fillGUI writes
            // to.
            this.InitializeComponent();
            // Replaces the window text "Inflation" set in InitializeComponent.
            this.Text = "Steuersatz bei Kapital";
            
            this.registerKeyEventHandler(this);
            this.setVisualStyle();
            this.fillGUI();
        
        }

        /// <summary>
        /// Anzeigen der aktuellen Inflationsrate
        /// </summary>
        private void fillGUI()
        {
            // Shows the stored rate unchanged; the bounds in setInflationProJahr only apply once
            // the input loses focus and validates.
            this.neInflationsrate.Value = this.Kunde.getSzenario().getRentenbedarf().getInflation();
        }

        #endregion
        #region events

        private void btnOk_Click(object sender, System.EventArgs e)
        {
            // This is the only path that stores the value; closing via Cancel leaves the scenario
            // untouched.
            this.Kunde.getSzenario().getRentenbedarf().setInflation(
                (decimal)this.neInflationsrate.Value
                );
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void btnAbbrechen_Click(object sender, System.EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// Runs after the input passes validation, so the clamp below acts on what the user just
        /// typed.
        /// </summary>
        private void neInflationsrate_Validated(object sender, EventArgs e)
        {
            this.setInflationProJahr((decimal)this.neInflationsrate.Value);
        }

        /// <summary>
        /// Values are fractions, so 0.07 is the 7 percent in the hint. For example, 0.09 shows the
        /// hint and is reset to 0.07, -0.01 is reset to 0, and 0.05 is left as it is.
        /// </summary>
        private void setInflationProJahr(decimal value)
        {
            if (value < 0)
            {
                new CustomMessageBox("Bitte geben Sie eine Inflationsrate von 0% bis 7% vor.", "Hinweis").ShowDialog();
                this.neInflationsrate.Value = 0M;
            }
            else if(value > 0.07M)
            {
                new CustomMessageBox("Bitte geben Sie eine Inflationsrate von 0% bis 7% vor.","Hinweis").ShowDialog();
                this.neInflationsrate.Value = 0.07M;
            }

        }

        private void btnDetailInfoInflation_Click(object sender, EventArgs e)
        {
            DetailInfoInflation dlg1 = new DetailInfoInflation();
            dlg1.ShowDialog();
        }

        #endregion        

        #region Component Designer generated code
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if(disposing) {
                if(components != null) {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            this.pnlCenter = new Infragistics.Win.Misc.UltraPanel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.btnDetailInfoInflation = new Common_UI.ButtonControls.InfoButton();
            this.neInflationsrate = new Common_UI.Components.Input.PercentageInput();
            this.lblInflation = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.pnlCenter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neInflationsrate)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(333, 32);
            this.pnlHeader.TabIndex = 1;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(44, 13);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Inflation";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(183, 183);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(51, 183);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // pnlCenter
            // 
            // 
            // pnlCenter.ClientArea
            // 
            this.pnlCenter.ClientArea.Controls.Add(this.label1);
            this.pnlCenter.ClientArea.Controls.Add(this.btnDetailInfoInflation);
            this.pnlCenter.ClientArea.Controls.Add(this.neInflationsrate);
            this.pnlCenter.ClientArea.Controls.Add(this.lblInflation);
            this.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlCenter.Location = new System.Drawing.Point(0, 0);
            this.pnlCenter.Name = "pnlCenter";
            this.pnlCenter.Padding = new System.Windows.Forms.Padding(5);
            this.pnlCenter.Size = new System.Drawing.Size(333, 215);
            this.pnlCenter.TabIndex = 0;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(12, 97);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(296, 83);
            this.label1.TabIndex = 311;
            this.label1.Text = "Mit Hilfe der eingegebenen Inflationsrate werden die Barwerte der Nettobeiträge un" +
                "d der Nettorenten ermittelt. Das Verhältnis aus beiden Werten ergibt den Wirkung" +
                "sgrad.";
            // 
            // btnDetailInfoInflation
            // 
            this.btnDetailInfoInflation.BackColor = System.Drawing.Color.Orange;
            this.btnDetailInfoInflation.ForeColor = System.Drawing.Color.Orange;
            this.btnDetailInfoInflation.Location = new System.Drawing.Point(156, 59);
            this.btnDetailInfoInflation.Name = "btnDetailInfoInflation";
            this.btnDetailInfoInflation.Size = new System.Drawing.Size(22, 22);
            this.btnDetailInfoInflation.TabIndex = 310;
            this.btnDetailInfoInflation.TabStop = false;
            this.btnDetailInfoInflation.Tag = "infoButton";
            this.btnDetailInfoInflation.Click += new System.EventHandler(this.btnDetailInfoInflation_Click);
            // 
            // neInflationsrate
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neInflationsrate.Appearance = appearance1;
            this.neInflationsrate.AutoSize = false;
            this.neInflationsrate.DataFilter = percentageDataFilter1;
            this.neInflationsrate.Location = new System.Drawing.Point(180, 59);
            this.neInflationsrate.Margin = new System.Windows.Forms.Padding(0);
            this.neInflationsrate.MaskInput = "nnn.nn\\%";
            this.neInflationsrate.MaxValue = 100;
            this.neInflationsrate.Name = "neInflationsrate";
            this.neInflationsrate.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neInflationsrate.PromptChar = ' ';
            this.neInflationsrate.Size = new System.Drawing.Size(86, 22);
            this.neInflationsrate.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neInflationsrate.SpinIncrement = 0.1M;
            this.neInflationsrate.TabIndex = 308;
            this.neInflationsrate.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neInflationsrate.Validated += new System.EventHandler(this.neInflationsrate_Validated);
            // 
            // lblInflation
            // 
            this.lblInflation.Location = new System.Drawing.Point(12, 59);
            this.lblInflation.Name = "lblInflation";
            this.lblInflation.Size = new System.Drawing.Size(119, 22);
            this.lblInflation.TabIndex = 309;
            this.lblInflation.Text = "Inflation";
            // 
            // ErfassungInflation
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(333, 215);
            this.Controls.Add(this.pnlCenter);
            this.Name = "ErfassungInflation";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Inflation";
            this.Titel = "Inflation";
            this.Controls.SetChildIndex(this.pnlCenter, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.pnlCenter.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neInflationsrate)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }
    
}
