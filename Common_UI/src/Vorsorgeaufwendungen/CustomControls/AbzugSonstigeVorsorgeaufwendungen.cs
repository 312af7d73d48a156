/*
 * Shows a read-only summary of other provident expenses. setData copies the total contributions
 * from the input adapter and the deductible amount from the 2009 output into two read-only
 * currency boxes, and writes the input's maximum deductible amount into the label text. Nothing is
 * read back from the controls, so setData must be called again whenever the data changes.
 */
using System.Drawing;
using System.Windows.Forms;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using ZaldeNor.Vorsorgeaufwendungen.AD2009;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls {

	public class AbzugSonstigeVorsorgeaufwendungen : UIBasisControl {

		/// <summary>
		/// InitializeComponent never assigns this container, so the null check in Dispose skips it.
		/// </summary>
		private System.ComponentModel.IContainer components;

        private Infragistics.Win.Misc.UltraLabel lblBeitraegeVI;
        private Common_UI.Components.Input.CurrencyInput naSonstigeVorsorgeaufwendungenAltEinkG;
        private Common_UI.Components.Input.CurrencyInput naBeitragSonstigeVorsorgeaufwendungen;
        private Infragistics.Win.Misc.UltraLabel lblAbzug;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;

		public AbzugSonstigeVorsorgeaufwendungen() {
			InitializeComponent();
		}

	    public void setData(IInputVorsorgeaufwendungen2009 input, OutputVorsorgeaufwendungen2009 output) {
	        decimal beitraegeAllerSonstigenVorsorgeaufwendungen = input.getBeitraegeAllerSonstigenVorsorgeaufwendungen();
	        naBeitragSonstigeVorsorgeaufwendungen.Value = beitraegeAllerSonstigenVorsorgeaufwendungen;
	        // {0:C0} formats the maximum as currency with no decimal places in the current
	        // culture, e.g. 1900 becomes "1.900 €" under German culture; each call replaces the
	        // designer's plain label text.
	        lblAbzug.Text = string.Format("davon abzugsfähig {0:C0}", input.getMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2009());
	        // The box beside the label shows the output's computed deductible amount, not the
	        // maximum that appears in the label.
	        naSonstigeVorsorgeaufwendungenAltEinkG.Value =
	            output.getAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2009();
	    }

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing ) {
			if( disposing && components != null ) {
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent(){
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.lblBeitraegeVI = new Infragistics.Win.Misc.UltraLabel();
            this.naSonstigeVorsorgeaufwendungenAltEinkG = new Common_UI.Components.Input.CurrencyInput();
            this.naBeitragSonstigeVorsorgeaufwendungen = new Common_UI.Components.Input.CurrencyInput();
            this.lblAbzug = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeVorsorgeaufwendungenAltEinkG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragSonstigeVorsorgeaufwendungen)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblBeitraegeVI
            // 
            this.lblBeitraegeVI.Location = new System.Drawing.Point(8, 19);
            this.lblBeitraegeVI.Name = "lblBeitraegeVI";
            this.lblBeitraegeVI.Size = new System.Drawing.Size(313, 22);
            this.lblBeitraegeVI.TabIndex = 12;
            this.lblBeitraegeVI.Text = "Beiträge zu allen sonstigen Vorsorgeaufwendungen";
            // 
            // naSonstigeVorsorgeaufwendungenAltEinkG
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naSonstigeVorsorgeaufwendungenAltEinkG.Appearance = appearance1;
            this.naSonstigeVorsorgeaufwendungenAltEinkG.AutoSize = false;
            this.naSonstigeVorsorgeaufwendungenAltEinkG.Location = new System.Drawing.Point(425, 45);
            this.naSonstigeVorsorgeaufwendungenAltEinkG.MaskInput = "{currency:9.0}";
            this.naSonstigeVorsorgeaufwendungenAltEinkG.Name = "naSonstigeVorsorgeaufwendungenAltEinkG";
            this.naSonstigeVorsorgeaufwendungenAltEinkG.PromptChar = ' ';
            this.naSonstigeVorsorgeaufwendungenAltEinkG.ReadOnly = true;
            this.naSonstigeVorsorgeaufwendungenAltEinkG.Size = new System.Drawing.Size(93, 22);
            this.naSonstigeVorsorgeaufwendungenAltEinkG.TabIndex = 11;
            this.naSonstigeVorsorgeaufwendungenAltEinkG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naSonstigeVorsorgeaufwendungenAltEinkG.TabStop = false;
            // 
            // naBeitragSonstigeVorsorgeaufwendungen
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naBeitragSonstigeVorsorgeaufwendungen.Appearance = appearance2;
            this.naBeitragSonstigeVorsorgeaufwendungen.AutoSize = false;
            this.naBeitragSonstigeVorsorgeaufwendungen.Location = new System.Drawing.Point(330, 19);
            this.naBeitragSonstigeVorsorgeaufwendungen.MaskInput = "{currency:9.0}";
            this.naBeitragSonstigeVorsorgeaufwendungen.Name = "naBeitragSonstigeVorsorgeaufwendungen";
            this.naBeitragSonstigeVorsorgeaufwendungen.PromptChar = ' ';
            this.naBeitragSonstigeVorsorgeaufwendungen.ReadOnly = true;
            this.naBeitragSonstigeVorsorgeaufwendungen.Size = new System.Drawing.Size(93, 22);
            this.naBeitragSonstigeVorsorgeaufwendungen.TabIndex = 10;
            this.naBeitragSonstigeVorsorgeaufwendungen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naBeitragSonstigeVorsorgeaufwendungen.TabStop = false;
            // 
            // lblAbzug
            // 
            this.lblAbzug.Location = new System.Drawing.Point(8, 45);
            this.lblAbzug.Name = "lblAbzug";
            this.lblAbzug.Size = new System.Drawing.Size(313, 22);
            this.lblAbzug.TabIndex = 8;
            this.lblAbzug.Text = "davon abzugsfähig";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.lblBeitraegeVI);
            this.groupBox1.Controls.Add(this.naBeitragSonstigeVorsorgeaufwendungen);
            this.groupBox1.Controls.Add(this.naSonstigeVorsorgeaufwendungenAltEinkG);
            this.groupBox1.Controls.Add(this.lblAbzug);
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(524, 73);
            this.groupBox1.TabIndex = 13;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Abzugsfähige sonstige Vorsorgeaufwendungen";
            // 
            // AbzugSonstigeVorsorgeaufwendungen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "AbzugSonstigeVorsorgeaufwendungen";
            this.Size = new System.Drawing.Size(527, 74);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeVorsorgeaufwendungenAltEinkG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragSonstigeVorsorgeaufwendungen)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

		#endregion

	}
}
