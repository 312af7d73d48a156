/*
 * Shows a customer's retirement need in a dialog as monthly amounts, while the model reached
 * through Kunde stores yearly ones. Net income and the two sums of today's burdens are read-only
 * here. Those sums are changed through two sub-dialogs opened from the calc buttons, each of which
 * works on a clone. The two retirement fields write to the model in their Validated handlers, and
 * every change ends with fillGUI refilling all five fields. The constructor takes its snapshot
 * before the first fillGUI, which is the only order under which Cancel restores the opening
 * values.
 */
#region Using Directives

using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Common_Base;
using Common_UI;
using Common_Core.Module;

using Common_UI.ApplicationImplementation.Base;

using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

#endregion Using Directives

namespace Tool_UI.BRINONO.ApplicationFrames {
	/// <summary>
	/// Summary description for RentenbedarfDetail.
	/// </summary>
	public class RentenbedarfDetail : UIDetailmasken
	{

		/// <summary>
		/// Yearly values as they stood when the dialog opened. Cancel writes them back because the
		/// two input fields change the model as soon as they are validated.
		/// </summary>
		private readonly decimal belastungImRuhestandFreizeit, belastungImRuhestandKrankheit;
		
		#region Windows Designer Code

        /// <summary>
        /// Required designer variable.
        /// </summary>
		private System.ComponentModel.IContainer components;
		private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private UltraLabel Label8;
        private UltraLabel lblAufwendungimAlterFreizeit;
		private UltraLabel lblSonstigerAufwandimAlter;
        private UltraLabel Label17;
		/// <summary>
		/// Of the five currency fields only neSonstigesRuhstand and neMehraufwandRuhestand are
		/// editable; the other three are ReadOnly and are set only by fillGUI.
		/// </summary>
		private Common_UI.Components.Input.CurrencyInput neSonstigesRuhstand;
		private Common_UI.ButtonControls.CalcButton btnEigenheimBeruf;
		private UltraLabel Label3;
		private Common_UI.Components.Input.CurrencyInput neSummeBelastungenVersicherungenHeute;
		private Common_UI.ButtonControls.CalcButton btnVersicherung;
		private Common_UI.Components.Input.CurrencyInput neSummeAllgemeineBelastungenHeute;
		private Common_UI.Components.Input.CurrencyInput neMehraufwandRuhestand;
		private UltraLabel Label5;
		private UltraLabel Label2;
		private Common_UI.Components.Input.CurrencyInput neNettoeinkommenMonat;

		public RentenbedarfDetail()
		{

			//
			// Required for Windows Form Designer support
			//
			
			InitializeComponent();

			registerKeyEventHandler(this);

			// Read before fillGUI runs, so the snapshot holds the model's values and not anything
			// from the fields.
			this.belastungImRuhestandKrankheit = Kunde.getSzenario().getRentenbedarf().getBelastungImRuhestandKrankheit();
			this.belastungImRuhestandFreizeit = Kunde.getSzenario().getRentenbedarf().getBelastungImRuhestandFreizeit();

			fillGUI();
		}

		/// <summary>
		/// Rebuilds every field from the model by dividing yearly amounts by 12. It is called after
		/// each change so the fields stay in step with the model.
		/// </summary>
		public void fillGUI() {
			// The model keeps yearly amounts and this dialog shows monthly ones. For example, a
			// yearly net income of 36000 shows as 3000.
			this.neNettoeinkommenMonat.Value = Common_Core.Module.ModulEinkommen.getNettoEinkommen(Kunde) / 12;
			// Each sum comes from its sub-object's own total, so this field changes only when a
			// sub-dialog's result replaces that object.
			this.neSummeAllgemeineBelastungenHeute.Value = Kunde.getSzenario().getRentenbedarf().getHeutigeBelastungenEigenheimUndBeruf().getSummeHeutigeBelastungenEigenheimUndBeruf() / 12;
			this.neSummeBelastungenVersicherungenHeute.Value = Kunde.getSzenario().getRentenbedarf().getHeutigeBelastungenVersicherungUndErsparnis().getSummePraemienVersicherungenSparratenErsparnisbildung() / 12;
			this.neMehraufwandRuhestand.Value = Kunde.getSzenario().getRentenbedarf().getBelastungImRuhestandFreizeit() / 12;
			this.neSonstigesRuhstand.Value = Kunde.getSzenario().getRentenbedarf().getBelastungImRuhestandKrankheit() / 12;
		}
		/// <summary>
		/// Validated has already written the inputs into the model, so OK only closes the dialog.
		/// </summary>
		private void btnOk_Click(object sender, System.EventArgs e) {
			DialogResult = DialogResult.OK;
			Close();
		}

		/// <summary>
		/// The snapshot holds yearly values as read in the constructor, so they go back to the
		/// setters as they are, without multiplying by 12.
		/// </summary>
		private void btnAbbrechen_Click(object sender, System.EventArgs e) {
			// Only these two amounts are rolled back. Changes from the sub-dialogs that were
			// confirmed with OK stay in the model after Cancel.
			Kunde.getSzenario().getRentenbedarf().setBelastungImRuhestandKrankheit(belastungImRuhestandKrankheit);
			Kunde.getSzenario().getRentenbedarf().setBelastungImRuhestandFreizeit(belastungImRuhestandFreizeit);
			// The caller's ShowDialog returns the result set here.
			DialogResult = DialogResult.Cancel;
			Close();
		}
		/// <summary>
		/// Stores the Krankheit amount, which fillGUI shows in neSonstigesRuhstand. Writing on
		/// Validated rather than on OK is what makes the Cancel rollback necessary.
		/// </summary>
		private void neSonstigesRuhstand_Validated(object sender, System.EventArgs e) {
			// The monthly input is stored as a yearly amount, so 250 per month becomes 3000. The
			// field is refilled from the model afterwards.
			Kunde.getSzenario().getRentenbedarf().setBelastungImRuhestandKrankheit(this.neSonstigesRuhstand.Value * 12);

			fillGUI();
		}

		/// <summary>
		/// Stores the Freizeit amount, which fillGUI shows in neMehraufwandRuhestand.
		/// </summary>
		private void neMehraufwandRuhestand_Validated(object sender, System.EventArgs e) {
			// The monthly input is stored as a yearly amount, so 400 per month becomes 4800.
			Kunde.getSzenario().getRentenbedarf().setBelastungImRuhestandFreizeit(this.neMehraufwandRuhestand.Value * 12);

			fillGUI();
		}

		/// <summary>
		/// Opens the Eigenheim-und-Beruf sub-dialog modally, with this form as owner, and on OK
		/// stores its edited object in the model.
		/// </summary>
		private void btnEigenheimBeruf_Click(object sender, System.EventArgs e) {
			HeutigeBelastungenAllgemein heutigeBelastungenAllgemein;

			heutigeBelastungenAllgemein = new HeutigeBelastungenAllgemein();
			// The sub-dialog edits a clone, so the model changes only when the result is set back
			// after OK.
			heutigeBelastungenAllgemein.HeutigeBelastungenEigenheimUndBeruf = Kunde.getSzenario().getRentenbedarf().getHeutigeBelastungenEigenheimUndBeruf().clone();
			// ShowDialog blocks until the sub-dialog closes, so the check below sees its final
			// result.
			DialogResult eingabeOK = heutigeBelastungenAllgemein.ShowDialog(this);

			if(eingabeOK == DialogResult.OK){
				// The edited clone replaces the stored object instead of being copied into it.
				Kunde.getSzenario().getRentenbedarf().setHeutigeBelastungenEigenheimUndBeruf(heutigeBelastungenAllgemein.HeutigeBelastungenEigenheimUndBeruf);
			}

			// Refreshes in every case so the read-only sum shows whatever the model now holds.
			fillGUI();
		}

		/// <summary>
		/// Follows the same flow as btnEigenheimBeruf_Click for the insurance and savings totals
		/// shown in neSummeBelastungenVersicherungenHeute.
		/// </summary>
		private void btnVersicherung_Click(object sender, System.EventArgs e) {
			HeutigeBelastungVersicherungErsparnis heutigeBelastungenVersicherungErsparnis;

			heutigeBelastungenVersicherungErsparnis = new HeutigeBelastungVersicherungErsparnis();
			// The clone leaves the stored object untouched when the sub-dialog is cancelled.
			heutigeBelastungenVersicherungErsparnis.HeutigeBelastungenVersicherungUndErsparnis = Kunde.getSzenario().getRentenbedarf().getHeutigeBelastungenVersicherungUndErsparnis().clone();
			DialogResult eingabeOK = heutigeBelastungenVersicherungErsparnis.ShowDialog(this);

			if(eingabeOK == DialogResult.OK){
				// The edited clone replaces the stored object instead of being copied into it.
				Kunde.getSzenario().getRentenbedarf().setHeutigeBelastungenVersicherungUndErsparnis(heutigeBelastungenVersicherungErsparnis.HeutigeBelastungenVersicherungUndErsparnis);
			}

			// After a Cancel in the sub-dialog the model still holds the old object, so this
			// refresh shows the same sum again.
			fillGUI();
		}
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Child components are disposed only when disposing is true, meaning Dispose was
			// called explicitly rather than from a finalizer. The base class then releases the
			// form in both cases.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Designer generated Code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
			this.Label8 = new Infragistics.Win.Misc.UltraLabel();
			this.lblAufwendungimAlterFreizeit = new Infragistics.Win.Misc.UltraLabel();
			this.lblSonstigerAufwandimAlter = new Infragistics.Win.Misc.UltraLabel();
			this.Label17 = new Infragistics.Win.Misc.UltraLabel();
			this.neSonstigesRuhstand = new Common_UI.Components.Input.CurrencyInput();
			this.btnEigenheimBeruf = new Common_UI.ButtonControls.CalcButton();
			this.Label3 = new Infragistics.Win.Misc.UltraLabel();
			this.neSummeBelastungenVersicherungenHeute = new Common_UI.Components.Input.CurrencyInput();
			this.btnVersicherung = new Common_UI.ButtonControls.CalcButton();
			this.neSummeAllgemeineBelastungenHeute = new Common_UI.Components.Input.CurrencyInput();
			this.neMehraufwandRuhestand = new Common_UI.Components.Input.CurrencyInput();
			this.Label5 = new Infragistics.Win.Misc.UltraLabel();
			this.Label2 = new Infragistics.Win.Misc.UltraLabel();
			this.neNettoeinkommenMonat = new Common_UI.Components.Input.CurrencyInput();
			this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.pnlHeader.ClientArea.SuspendLayout();
			this.pnlHeader.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neSonstigesRuhstand)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neSummeBelastungenVersicherungenHeute)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neSummeAllgemeineBelastungenHeute)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neMehraufwandRuhestand)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoeinkommenMonat)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
			this.groupBox1.SuspendLayout();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(642, 32);
			this.pnlHeader.TabIndex = 20;
			// 
			// lblTitel
			// 
			this.lblTitel.Size = new System.Drawing.Size(178, 14);
			this.lblTitel.Text = "Rentenbedarf detailliert berechnen";
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Location = new System.Drawing.Point(337, 295);
			this.btnAbbrechen.TabIndex = 10;
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			// 
			// btnOk
			// 
			this.btnOk.Location = new System.Drawing.Point(211, 295);
			this.btnOk.TabIndex = 9;
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			// 
			// Label8
			// 
			this.Label8.Location = new System.Drawing.Point(94, 114);
			this.Label8.Name = "Label8";
			this.Label8.Size = new System.Drawing.Size(349, 22);
			this.Label8.TabIndex = 372;
			this.Label8.Text = "Versicherungen und Ersparnisbildung p.M.";
			// 
			// lblAufwendungimAlterFreizeit
			// 
			this.lblAufwendungimAlterFreizeit.Location = new System.Drawing.Point(94, 174);
			this.lblAufwendungimAlterFreizeit.Name = "lblAufwendungimAlterFreizeit";
			this.lblAufwendungimAlterFreizeit.Size = new System.Drawing.Size(349, 22);
			this.lblAufwendungimAlterFreizeit.TabIndex = 376;
			this.lblAufwendungimAlterFreizeit.Text = "Mehraufwendungen für Freizeit (z.B. Hobbys, Urlaub) p.M.";
			// 
			// lblSonstigerAufwandimAlter
			// 
			this.lblSonstigerAufwandimAlter.Location = new System.Drawing.Point(94, 204);
			this.lblSonstigerAufwandimAlter.Name = "lblSonstigerAufwandimAlter";
			this.lblSonstigerAufwandimAlter.Size = new System.Drawing.Size(349, 22);
			this.lblSonstigerAufwandimAlter.TabIndex = 377;
			this.lblSonstigerAufwandimAlter.Text = "Mehraufwendungen für Krankheit und Pflege p.M.";
			// 
			// Label17
			// 
			this.Label17.Location = new System.Drawing.Point(94, 84);
			this.Label17.Name = "Label17";
			this.Label17.Size = new System.Drawing.Size(349, 22);
			this.Label17.TabIndex = 378;
			this.Label17.Text = "Eigenheim und Beruf p.M.";
            // 
            // neSonstigesRuhstand
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neSonstigesRuhstand.Appearance = appearance1;
            this.neSonstigesRuhstand.AutoSize = false;
            this.neSonstigesRuhstand.Location = new System.Drawing.Point(497, 204);
            this.neSonstigesRuhstand.Name = "neSonstigesRuhstand";
            this.neSonstigesRuhstand.PromptChar = ' ';
            this.neSonstigesRuhstand.Size = new System.Drawing.Size(100, 22);
            this.neSonstigesRuhstand.TabIndex = 2;
            this.neSonstigesRuhstand.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextItem;
            this.neSonstigesRuhstand.Validated += new System.EventHandler(this.neSonstigesRuhstand_Validated);
            // 
            // btnEigenheimBeruf
            // 
            appearance2.BackColor = System.Drawing.Color.Blue;
            appearance2.ForeColor = System.Drawing.Color.Blue;
            this.btnEigenheimBeruf.Appearance = appearance2;
            this.btnEigenheimBeruf.BackColorInternal = System.Drawing.Color.Blue;
            this.btnEigenheimBeruf.ForeColor = System.Drawing.Color.Blue;
            this.btnEigenheimBeruf.Location = new System.Drawing.Point(467, 84);
            this.btnEigenheimBeruf.Name = "btnEigenheimBeruf";
            this.btnEigenheimBeruf.Size = new System.Drawing.Size(22, 22);
            this.btnEigenheimBeruf.TabIndex = 370;
            this.btnEigenheimBeruf.TabStop = false;
            this.btnEigenheimBeruf.Tag = "calcButton";
            this.btnEigenheimBeruf.Click += new System.EventHandler(this.btnEigenheimBeruf_Click);
            // 
            // Label3
            // 
            this.Label3.Location = new System.Drawing.Point(20, 54);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(423, 22);
            this.Label3.TabIndex = 369;
            this.Label3.Text = "Heutige Belastungen, die im Ruhestand wegfallen:";
            // 
            // neSummeBelastungenVersicherungenHeute
            // 
            appearance3.BackColor = System.Drawing.SystemColors.Control;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neSummeBelastungenVersicherungenHeute.Appearance = appearance3;
            this.neSummeBelastungenVersicherungenHeute.AutoSize = false;
            this.neSummeBelastungenVersicherungenHeute.BackColor = System.Drawing.SystemColors.Control;
            this.neSummeBelastungenVersicherungenHeute.Location = new System.Drawing.Point(497, 114);
            this.neSummeBelastungenVersicherungenHeute.Name = "neSummeBelastungenVersicherungenHeute";
            this.neSummeBelastungenVersicherungenHeute.PromptChar = ' ';
            this.neSummeBelastungenVersicherungenHeute.ReadOnly = true;
            this.neSummeBelastungenVersicherungenHeute.Size = new System.Drawing.Size(100, 22);
            this.neSummeBelastungenVersicherungenHeute.TabIndex = 383;
            this.neSummeBelastungenVersicherungenHeute.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextItem;
            this.neSummeBelastungenVersicherungenHeute.TabStop = false;
            // 
            // btnVersicherung
            // 
            appearance4.BackColor = System.Drawing.Color.Blue;
            appearance4.ForeColor = System.Drawing.Color.Blue;
            this.btnVersicherung.Appearance = appearance4;
            this.btnVersicherung.BackColorInternal = System.Drawing.Color.Blue;
            this.btnVersicherung.ForeColor = System.Drawing.Color.Blue;
            this.btnVersicherung.Location = new System.Drawing.Point(467, 114);
            this.btnVersicherung.Name = "btnVersicherung";
            this.btnVersicherung.Size = new System.Drawing.Size(22, 22);
            this.btnVersicherung.TabIndex = 373;
            this.btnVersicherung.TabStop = false;
            this.btnVersicherung.Tag = "calcButton";
            this.btnVersicherung.Click += new System.EventHandler(this.btnVersicherung_Click);
            // 
            // neSummeAllgemeineBelastungenHeute
            // 
            appearance5.BackColor = System.Drawing.SystemColors.Control;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neSummeAllgemeineBelastungenHeute.Appearance = appearance5;
            this.neSummeAllgemeineBelastungenHeute.AutoSize = false;
            this.neSummeAllgemeineBelastungenHeute.BackColor = System.Drawing.SystemColors.Control;
            this.neSummeAllgemeineBelastungenHeute.Location = new System.Drawing.Point(497, 84);
            this.neSummeAllgemeineBelastungenHeute.Name = "neSummeAllgemeineBelastungenHeute";
            this.neSummeAllgemeineBelastungenHeute.PromptChar = ' ';
            this.neSummeAllgemeineBelastungenHeute.ReadOnly = true;
            this.neSummeAllgemeineBelastungenHeute.Size = new System.Drawing.Size(100, 22);
            this.neSummeAllgemeineBelastungenHeute.TabIndex = 382;
            this.neSummeAllgemeineBelastungenHeute.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextItem;
            this.neSummeAllgemeineBelastungenHeute.TabStop = false;
            // 
            // neMehraufwandRuhestand
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neMehraufwandRuhestand.Appearance = appearance6;
            this.neMehraufwandRuhestand.AutoSize = false;
            this.neMehraufwandRuhestand.Location = new System.Drawing.Point(497, 174);
            this.neMehraufwandRuhestand.Name = "neMehraufwandRuhestand";
            this.neMehraufwandRuhestand.PromptChar = ' ';
            this.neMehraufwandRuhestand.Size = new System.Drawing.Size(100, 22);
            this.neMehraufwandRuhestand.TabIndex = 1;
            this.neMehraufwandRuhestand.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextItem;
            this.neMehraufwandRuhestand.Validated += new System.EventHandler(this.neMehraufwandRuhestand_Validated);
            // 
            // Label5
            // 
            this.Label5.Location = new System.Drawing.Point(20, 144);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(423, 22);
            this.Label5.TabIndex = 375;
            this.Label5.Text = "Zusätzliche Belastungen im Ruhestand:";
            // 
            // Label2
            // 
            this.Label2.Location = new System.Drawing.Point(20, 20);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(423, 22);
            this.Label2.TabIndex = 379;
            this.Label2.Text = "Ihr heutiges monatliches Nettoeinkommen:";
            // 
            // neNettoeinkommenMonat
            // 
            appearance7.BackColor = System.Drawing.SystemColors.Control;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neNettoeinkommenMonat.Appearance = appearance7;
            this.neNettoeinkommenMonat.AutoSize = false;
            this.neNettoeinkommenMonat.BackColor = System.Drawing.SystemColors.Control;
            this.neNettoeinkommenMonat.Location = new System.Drawing.Point(497, 22);
            this.neNettoeinkommenMonat.Name = "neNettoeinkommenMonat";
            this.neNettoeinkommenMonat.PromptChar = ' ';
            this.neNettoeinkommenMonat.ReadOnly = true;
            this.neNettoeinkommenMonat.Size = new System.Drawing.Size(100, 22);
            this.neNettoeinkommenMonat.TabIndex = 380;
            this.neNettoeinkommenMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextItem;
            this.neNettoeinkommenMonat.TabStop = false;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.Label2);
            this.groupBox1.Controls.Add(this.Label5);
            this.groupBox1.Controls.Add(this.neNettoeinkommenMonat);
            this.groupBox1.Controls.Add(this.neMehraufwandRuhestand);
            this.groupBox1.Controls.Add(this.Label8);
            this.groupBox1.Controls.Add(this.neSummeAllgemeineBelastungenHeute);
            this.groupBox1.Controls.Add(this.lblAufwendungimAlterFreizeit);
            this.groupBox1.Controls.Add(this.btnVersicherung);
            this.groupBox1.Controls.Add(this.lblSonstigerAufwandimAlter);
            this.groupBox1.Controls.Add(this.neSummeBelastungenVersicherungenHeute);
            this.groupBox1.Controls.Add(this.Label17);
            this.groupBox1.Controls.Add(this.Label3);
            this.groupBox1.Controls.Add(this.neSonstigesRuhstand);
            this.groupBox1.Controls.Add(this.btnEigenheimBeruf);
            this.groupBox1.Location = new System.Drawing.Point(12, 38);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(616, 242);
            this.groupBox1.TabIndex = 381;
            this.groupBox1.Text = "Rentenbedarf berechnen";
            // 
            // RentenbedarfDetail
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(642, 324);
            this.Controls.Add(this.groupBox1);
            this.Name = "RentenbedarfDetail";
            this.Text = "Rentenbedarf";
            this.Titel = "Rentenbedarf detailliert berechnen";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neSonstigesRuhstand)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeBelastungenVersicherungenHeute)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeAllgemeineBelastungenHeute)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neMehraufwandRuhestand)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoeinkommenMonat)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.ResumeLayout(false);

		}
	#endregion

	#endregion

	}
}
