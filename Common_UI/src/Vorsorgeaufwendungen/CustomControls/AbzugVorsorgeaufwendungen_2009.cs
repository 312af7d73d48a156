/*
 * Shows provident expense deductions under the 2009 and 2004 rules, plus the resulting deductible
 * total, in three read-only currency boxes. setData fills all three from one
 * OutputVorsorgeaufwendungen: the 2009 figure comes from its nested 2009 output, while the 2004
 * figure and the total come from the outer object. Two info buttons, wired to their click handlers
 * in InitializeComponent, call openInfoBox with a help key and two display strings. Nothing is
 * read back from the controls, so setData must be repeated after the data changes.
 */
using System;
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

	public class AbzugVorsorgeaufwendungen_2009 : UIBasisControl {

		/// <summary>
		/// InitializeComponent never assigns this container, so the null check in Dispose skips it.
		/// </summary>
		private System.ComponentModel.IContainer components;

        private Infragistics.Win.Misc.UltraLabel lblVorsorgeaufwendungenAEG;
        private Common_UI.Components.Input.CurrencyInput naVorsorgeaufwendungenAltesRecht;
        private Common_UI.Components.Input.CurrencyInput naVorsorgeaufwendungenAEG;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.Components.Input.CurrencyInput naAbzugsfaehigeVorsorgeaufwendungen;
        private Infragistics.Win.Misc.UltraLabel lblVorsorgeaufwendungenAltesRecht;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Common_UI.ButtonControls.InfoButton infoButtonAEG;
        private Common_UI.ButtonControls.InfoButton infoButtonAltesRecht;

		public AbzugVorsorgeaufwendungen_2009() {
			InitializeComponent();
		}

	    public void setData(OutputVorsorgeaufwendungen output) {
	        // This reads the nested 2009 output's getIngesamtAbzugsfaehig2009, whereas the total
	        // set below calls the outer object's method of the same name.
	        naVorsorgeaufwendungenAEG.Value = output.getOutputVorsorgeaufwendungen2009().getIngesamtAbzugsfaehig2009();
	        naVorsorgeaufwendungenAltesRecht.Value = output.getIngesamtAbzugsfaehig2004();
            naAbzugsfaehigeVorsorgeaufwendungen.Value = output.getIngesamtAbzugsfaehig2009();
	    }

	    /// <summary>
	    /// Wired to infoButtonAEG.Click in InitializeComponent; the first argument names the help
	    /// text to open, and the other two are display strings for the 2009 rules.
	    /// </summary>
	    private void infoButtonAEG_Click(object sender, EventArgs e) {
	        openInfoBox("InfoSteuerersparnisVorsorgeaufwendungenNachAltEinkG",
	            "Vorsorgeaufwendungen nach Rechtslage 2009", "Info Vorsorgeaufwendungen");
	    }

	    /// <summary>
	    /// Works like infoButtonAEG_Click, but passes the help key and heading for the 2004 rules.
	    /// </summary>
	    private void infoButtonAltesRecht_Click(object sender, EventArgs e) {
	        openInfoBox("InfoSteuerersparnisVorsorgeaufwendungenNachAltemRecht",
	            "Vorsorgeaufwendungen nach Rechtslage 2004", "Info Vorsorgeaufwendungen");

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
		private void InitializeComponent()
		{
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.lblVorsorgeaufwendungenAEG = new Infragistics.Win.Misc.UltraLabel();
            this.naVorsorgeaufwendungenAltesRecht = new Common_UI.Components.Input.CurrencyInput();
            this.naVorsorgeaufwendungenAEG = new Common_UI.Components.Input.CurrencyInput();
            this.lblVorsorgeaufwendungenAltesRecht = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoButtonAltesRecht = new Common_UI.ButtonControls.InfoButton();
            this.infoButtonAEG = new Common_UI.ButtonControls.InfoButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.naAbzugsfaehigeVorsorgeaufwendungen = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenAltesRecht)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenAEG)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigeVorsorgeaufwendungen)).BeginInit();
            this.SuspendLayout();
            // 
            // lblVorsorgeaufwendungenAEG
            // 
            this.lblVorsorgeaufwendungenAEG.Location = new System.Drawing.Point(8, 19);
            this.lblVorsorgeaufwendungenAEG.Name = "lblVorsorgeaufwendungenAEG";
            this.lblVorsorgeaufwendungenAEG.Size = new System.Drawing.Size(313, 22);
            this.lblVorsorgeaufwendungenAEG.TabIndex = 12;
            this.lblVorsorgeaufwendungenAEG.Text = "Vorsorgeaufwendungen nach Rechtslage 2009";
            // 
            // naVorsorgeaufwendungenAltesRecht
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naVorsorgeaufwendungenAltesRecht.Appearance = appearance1;
            this.naVorsorgeaufwendungenAltesRecht.AutoSize = false;
            this.naVorsorgeaufwendungenAltesRecht.Location = new System.Drawing.Point(353, 45);
            this.naVorsorgeaufwendungenAltesRecht.MaskInput = "{currency:9.0}";
            this.naVorsorgeaufwendungenAltesRecht.Name = "naVorsorgeaufwendungenAltesRecht";
            this.naVorsorgeaufwendungenAltesRecht.PromptChar = ' ';
            this.naVorsorgeaufwendungenAltesRecht.ReadOnly = true;
            this.naVorsorgeaufwendungenAltesRecht.Size = new System.Drawing.Size(93, 22);
            this.naVorsorgeaufwendungenAltesRecht.TabIndex = 11;
            this.naVorsorgeaufwendungenAltesRecht.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naVorsorgeaufwendungenAltesRecht.TabStop = false;
            // 
            // naVorsorgeaufwendungenAEG
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naVorsorgeaufwendungenAEG.Appearance = appearance2;
            this.naVorsorgeaufwendungenAEG.AutoSize = false;
            this.naVorsorgeaufwendungenAEG.Location = new System.Drawing.Point(353, 19);
            this.naVorsorgeaufwendungenAEG.MaskInput = "{currency:9.0}";
            this.naVorsorgeaufwendungenAEG.Name = "naVorsorgeaufwendungenAEG";
            this.naVorsorgeaufwendungenAEG.PromptChar = ' ';
            this.naVorsorgeaufwendungenAEG.ReadOnly = true;
            this.naVorsorgeaufwendungenAEG.Size = new System.Drawing.Size(93, 22);
            this.naVorsorgeaufwendungenAEG.TabIndex = 10;
            this.naVorsorgeaufwendungenAEG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naVorsorgeaufwendungenAEG.TabStop = false;
            // 
            // lblVorsorgeaufwendungenAltesRecht
            // 
            this.lblVorsorgeaufwendungenAltesRecht.Location = new System.Drawing.Point(8, 45);
            this.lblVorsorgeaufwendungenAltesRecht.Name = "lblVorsorgeaufwendungenAltesRecht";
            this.lblVorsorgeaufwendungenAltesRecht.Size = new System.Drawing.Size(313, 22);
            this.lblVorsorgeaufwendungenAltesRecht.TabIndex = 8;
            this.lblVorsorgeaufwendungenAltesRecht.Text = "Vorsorgeaufwendungen nach Rechtslage 2004";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.infoButtonAltesRecht);
            this.groupBox1.Controls.Add(this.infoButtonAEG);
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Controls.Add(this.naAbzugsfaehigeVorsorgeaufwendungen);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.lblVorsorgeaufwendungenAEG);
            this.groupBox1.Controls.Add(this.naVorsorgeaufwendungenAEG);
            this.groupBox1.Controls.Add(this.naVorsorgeaufwendungenAltesRecht);
            this.groupBox1.Controls.Add(this.lblVorsorgeaufwendungenAltesRecht);
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(458, 105);
            this.groupBox1.TabIndex = 13;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Abzugsfähige Vorsorgeaufwendungen";
            // 
            // infoButtonAltesRecht
            // 
            this.infoButtonAltesRecht.BackColor = System.Drawing.Color.Red;
            this.infoButtonAltesRecht.ForeColor = System.Drawing.Color.Red;
            this.infoButtonAltesRecht.Location = new System.Drawing.Point(326, 45);
            this.infoButtonAltesRecht.Name = "infoButtonAltesRecht";
            this.infoButtonAltesRecht.Size = new System.Drawing.Size(22, 22);
            this.infoButtonAltesRecht.TabIndex = 19;
            this.infoButtonAltesRecht.TabStop = false;
            this.infoButtonAltesRecht.Tag = "infoButton";
            this.infoButtonAltesRecht.Text = "infoButton2";
            this.infoButtonAltesRecht.Click += new System.EventHandler(this.infoButtonAltesRecht_Click);
            // 
            // infoButtonAEG
            // 
            this.infoButtonAEG.BackColor = System.Drawing.Color.Red;
            this.infoButtonAEG.ForeColor = System.Drawing.Color.Red;
            this.infoButtonAEG.Location = new System.Drawing.Point(326, 19);
            this.infoButtonAEG.Name = "infoButtonAEG";
            this.infoButtonAEG.Size = new System.Drawing.Size(22, 22);
            this.infoButtonAEG.TabIndex = 18;
            this.infoButtonAEG.TabStop = false;
            this.infoButtonAEG.Tag = "infoButton";
            this.infoButtonAEG.Text = "infoButton1";
            this.infoButtonAEG.Click += new System.EventHandler(this.infoButtonAEG_Click);
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched;
            this.panel1.Location = new System.Drawing.Point(8, 71);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(443, 1);
            this.panel1.TabIndex = 17;
            // 
            // naAbzugsfaehigeVorsorgeaufwendungen
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naAbzugsfaehigeVorsorgeaufwendungen.Appearance = appearance3;
            this.naAbzugsfaehigeVorsorgeaufwendungen.AutoSize = false;
            this.naAbzugsfaehigeVorsorgeaufwendungen.Location = new System.Drawing.Point(353, 78);
            this.naAbzugsfaehigeVorsorgeaufwendungen.MaskInput = "{currency:9.0}";
            this.naAbzugsfaehigeVorsorgeaufwendungen.Name = "naAbzugsfaehigeVorsorgeaufwendungen";
            this.naAbzugsfaehigeVorsorgeaufwendungen.PromptChar = ' ';
            this.naAbzugsfaehigeVorsorgeaufwendungen.ReadOnly = true;
            this.naAbzugsfaehigeVorsorgeaufwendungen.Size = new System.Drawing.Size(93, 22);
            this.naAbzugsfaehigeVorsorgeaufwendungen.TabIndex = 16;
            this.naAbzugsfaehigeVorsorgeaufwendungen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naAbzugsfaehigeVorsorgeaufwendungen.TabStop = false;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(8, 78);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(313, 22);
            this.label2.TabIndex = 14;
            this.label2.Text = "abzugsfähige Vorsorgeaufwendungen";
            // 
            // AbzugVorsorgeaufwendungen_2009
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "AbzugVorsorgeaufwendungen_2009";
            this.Size = new System.Drawing.Size(463, 109);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenAltesRecht)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenAEG)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigeVorsorgeaufwendungen)).EndInit();
            this.ResumeLayout(false);

        }

		#endregion
	}
}
