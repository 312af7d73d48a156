/*
 * A dialog that edits three levy rates, U1, U2 and U3, of the current scenario. The constructor
 * builds the controls, takes the scenario from Kunde.getSzenario() and loads its three rates into
 * percentage editors through fillGUI. OK writes the edited values into both getBAVArbG() and
 * getBAVArbG2() and then closes. Cancel closes without writing anything.
 */
using System;
using Infragistics.Win.UltraWinEditors;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.BAVArbG.Model.SzenarioDaten;

namespace Tool_UI.BAVArbG.ApplicationFrames
{
    public class ErfassungUmlage : UIDetailmasken
    {
        private readonly BAVArbGSzenario szenario;
        System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraPanel pnlCenter;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Common_UI.Components.Input.PercentageInput neUmlageU2;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.Components.Input.PercentageInput neUmlageU3;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.PercentageInput neUmlageU1;
        
        public ErfassungUmlage()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();

            // This must run before fillGUI, which reads szenario. The cast fails if the current
            // scenario is not a BAVArbGSzenario.
            szenario = (BAVArbGSzenario)Kunde.getSzenario();

            fillGUI();
        }

        public void fillGUI()
        {
            neUmlageU1.Value = szenario.getBAVArbG().getUmlageU1();
            neUmlageU2.Value = szenario.getBAVArbG().getUmlageU2();
            neUmlageU3.Value = szenario.getBAVArbG().getUmlageU3();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // Each cast assumes the editor holds a decimal. If a later cast fails, the earlier
            // setters have already run.
            szenario.getBAVArbG().setUmlageU1((decimal) neUmlageU1.Value);
            szenario.getBAVArbG().setUmlageU2((decimal) neUmlageU2.Value);
            szenario.getBAVArbG().setUmlageU3((decimal)neUmlageU3.Value);

            // The same three values go to the second object, so both stay in step.
            szenario.getBAVArbG2().setUmlageU1((decimal)neUmlageU1.Value);
            szenario.getBAVArbG2().setUmlageU2((decimal)neUmlageU2.Value);
            szenario.getBAVArbG2().setUmlageU3((decimal)neUmlageU3.Value);

            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Owned components are released only on an explicit Dispose, not from the finalizer.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
		private void InitializeComponent()
		{
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3 = new Common_UI.Components.Input.PercentageDataFilter();
            this.pnlCenter = new Infragistics.Win.Misc.UltraPanel();
            this.neUmlageU2 = new Common_UI.Components.Input.PercentageInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.neUmlageU3 = new Common_UI.Components.Input.PercentageInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neUmlageU1 = new Common_UI.Components.Input.PercentageInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.pnlCenter.ClientArea.SuspendLayout();
            this.pnlCenter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neUmlageU2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmlageU3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmlageU1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(333, 32);
            this.pnlHeader.TabIndex = 1;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(70, 14);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Umlagesätze";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(183, 149);
            this.btnAbbrechen.TabIndex = 5;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(51, 149);
            this.btnOk.TabIndex = 4;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // pnlCenter
            // 
            this.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlCenter.Location = new System.Drawing.Point(0, 0);
            this.pnlCenter.Name = "pnlCenter";
            this.pnlCenter.Padding = new System.Windows.Forms.Padding(5);
            this.pnlCenter.Size = new System.Drawing.Size(333, 181);
            this.pnlCenter.TabIndex = 0;
            // 
            // pnlCenter.ClientArea
            // 
            this.pnlCenter.ClientArea.Controls.Add(this.neUmlageU2);
            this.pnlCenter.ClientArea.Controls.Add(this.label2);
            this.pnlCenter.ClientArea.Controls.Add(this.neUmlageU3);
            this.pnlCenter.ClientArea.Controls.Add(this.label1);
            this.pnlCenter.ClientArea.Controls.Add(this.neUmlageU1);
            this.pnlCenter.ClientArea.Controls.Add(this.label3);
            // 
            // neUmlageU2
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neUmlageU2.Appearance = appearance1;
            this.neUmlageU2.AutoSize = false;
            this.neUmlageU2.DataFilter = percentageDataFilter1;
            this.neUmlageU2.Location = new System.Drawing.Point(232, 77);
            this.neUmlageU2.MaskInput = "nnn.nn\\%";
            this.neUmlageU2.Name = "neUmlageU2";
            this.neUmlageU2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neUmlageU2.PromptChar = ' ';
            this.neUmlageU2.Size = new System.Drawing.Size(100, 22);
            this.neUmlageU2.TabIndex = 2;
            this.neUmlageU2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(12, 77);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(192, 22);
            this.label2.TabIndex = 313;
            this.label2.Text = "Umlagesatz U2 (Mutterschutz)";
            // 
            // neUmlageU3
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neUmlageU3.Appearance = appearance2;
            this.neUmlageU3.AutoSize = false;
            this.neUmlageU3.DataFilter = percentageDataFilter2;
            this.neUmlageU3.Location = new System.Drawing.Point(232, 103);
            this.neUmlageU3.MaskInput = "nnn.nn\\%";
            this.neUmlageU3.Name = "neUmlageU3";
            this.neUmlageU3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neUmlageU3.PromptChar = ' ';
            this.neUmlageU3.Size = new System.Drawing.Size(100, 22);
            this.neUmlageU3.TabIndex = 3;
            this.neUmlageU3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(12, 107);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(192, 22);
            this.label1.TabIndex = 311;
            this.label1.Text = "Umlagesatz U3 (Insolvenzgeld) ";
            // 
            // neUmlageU1
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neUmlageU1.Appearance = appearance4;
            this.neUmlageU1.AutoSize = false;
            this.neUmlageU1.DataFilter = percentageDataFilter3;
            this.neUmlageU1.Location = new System.Drawing.Point(232, 47);
            this.neUmlageU1.MaskInput = "nnn.nn\\%";
            this.neUmlageU1.Name = "neUmlageU1";
            this.neUmlageU1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neUmlageU1.PromptChar = ' ';
            this.neUmlageU1.Size = new System.Drawing.Size(100, 22);
            this.neUmlageU1.TabIndex = 1;
            this.neUmlageU1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(12, 47);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(192, 22);
            this.label3.TabIndex = 309;
            this.label3.Text = "Umlagesatz U1 (Krankheit)";
            // 
            // ErfassungUmlage
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(333, 181);
            this.Controls.Add(this.pnlCenter);
            this.Name = "ErfassungUmlage";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Umlagesätze";
            this.Titel = "Umlagesätze";
            this.Controls.SetChildIndex(this.pnlCenter, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.pnlCenter.ClientArea.ResumeLayout(false);
            this.pnlCenter.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neUmlageU2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmlageU3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmlageU1)).EndInit();
            this.ResumeLayout(false);

		}
		#endregion
	}
}
