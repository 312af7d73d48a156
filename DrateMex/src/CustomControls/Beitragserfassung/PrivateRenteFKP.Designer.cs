using System;

namespace DrateMex.CustomControls.Beitragserfassung {
	public partial class PrivateRenteFKP : Common_UI.ApplicationImplementation.Base.UIBasisControl {
		private void InitializeComponent() {
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance68 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance69 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance70 = new Infragistics.Win.Appearance();
			this.grpBeitrag = new Infragistics.Win.Misc.UltraGroupBox();
			this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
			this.pnlEinmalbeitrag = new Infragistics.Win.Misc.UltraPanel();
			this.lblEinmalbeitrag = new Infragistics.Win.Misc.UltraLabel();
			this.neEinmalbeitrag = new Common_UI.Components.Input.CurrencyInput();
			this.pnlSteuerersparnis = new Infragistics.Win.Misc.UltraPanel();
			this.lblSteuerersparnis = new Infragistics.Win.Misc.UltraLabel();
			this.naSteuerErsparnis = new Common_UI.Components.Input.CurrencyInput();
			this.pnlNettobeitrag = new Infragistics.Win.Misc.UltraPanel();
			this.lblNettobeitrag = new Infragistics.Win.Misc.UltraLabel();
			this.naNettobeitrag = new Common_UI.Components.Input.CurrencyInput();
			this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
			this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.pnlFreierFond = new Infragistics.Win.Misc.UltraPanel();
			this.ddlFreierFond = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
			((System.ComponentModel.ISupportInitialize)(this.grpBeitrag)).BeginInit();
			this.grpBeitrag.SuspendLayout();
			this.flowLayoutPanel1.ClientArea.SuspendLayout();
			this.flowLayoutPanel1.SuspendLayout();
			this.pnlEinmalbeitrag.ClientArea.SuspendLayout();
			this.pnlEinmalbeitrag.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neEinmalbeitrag)).BeginInit();
			this.pnlSteuerersparnis.ClientArea.SuspendLayout();
			this.pnlSteuerersparnis.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.naSteuerErsparnis)).BeginInit();
			this.pnlNettobeitrag.ClientArea.SuspendLayout();
			this.pnlNettobeitrag.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.naNettobeitrag)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
			this.pnlFreierFond.ClientArea.SuspendLayout();
			this.pnlFreierFond.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ddlFreierFond)).BeginInit();
			this.SuspendLayout();
			// 
			// grpBeitrag
			// 
			this.grpBeitrag.Controls.Add(this.flowLayoutPanel1);
			this.grpBeitrag.Location = new System.Drawing.Point(0, 0);
			this.grpBeitrag.Name = "grpBeitrag";
			this.grpBeitrag.Size = new System.Drawing.Size(574, 104);
			this.grpBeitrag.TabIndex = 0;
			this.grpBeitrag.Text = "Beitrag im ersten Sparjahr";
			// 
			// flowLayoutPanel1
			// 
			// 
			// flowLayoutPanel1.ClientArea
			// 
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlEinmalbeitrag);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlSteuerersparnis);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlNettobeitrag);
			this.flowLayoutPanel1.Location = new System.Drawing.Point(6, 19);
			this.flowLayoutPanel1.Name = "flowLayoutPanel1";
			this.flowLayoutPanel1.Size = new System.Drawing.Size(562, 79);
			this.flowLayoutPanel1.TabIndex = 0;
			// 
			// pnlEinmalbeitrag
			// 
			// 
			// pnlEinmalbeitrag.ClientArea
			// 
			this.pnlEinmalbeitrag.ClientArea.Controls.Add(this.lblEinmalbeitrag);
			this.pnlEinmalbeitrag.ClientArea.Controls.Add(this.neEinmalbeitrag);
			this.pnlEinmalbeitrag.Location = new System.Drawing.Point(0, 4);
			this.pnlEinmalbeitrag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
			this.pnlEinmalbeitrag.Name = "pnlEinmalbeitrag";
			this.pnlEinmalbeitrag.Size = new System.Drawing.Size(555, 22);
			this.pnlEinmalbeitrag.TabIndex = 6;
			// 
			// lblEinmalbeitrag
			// 
			this.lblEinmalbeitrag.Location = new System.Drawing.Point(3, 0);
			this.lblEinmalbeitrag.Name = "lblEinmalbeitrag";
			this.lblEinmalbeitrag.Size = new System.Drawing.Size(281, 22);
			this.lblEinmalbeitrag.TabIndex = 3;
			this.lblEinmalbeitrag.Text = "Einmalbeitrag";
			// 
			// neEinmalbeitrag
			// 
			appearance68.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinmalbeitrag.Appearance = appearance68;
			this.neEinmalbeitrag.AutoSize = false;
			this.neEinmalbeitrag.Location = new System.Drawing.Point(375, 0);
			this.neEinmalbeitrag.Name = "neEinmalbeitrag";
			this.neEinmalbeitrag.PromptChar = ' ';
			this.neEinmalbeitrag.Size = new System.Drawing.Size(170, 22);
			this.neEinmalbeitrag.TabIndex = 1;
			this.neEinmalbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neEinmalbeitrag.Validated += new System.EventHandler(this.neEinmalbeitrag_Validated);
			// 
			// pnlSteuerersparnis
			// 
			// 
			// pnlSteuerersparnis.ClientArea
			// 
			this.pnlSteuerersparnis.ClientArea.Controls.Add(this.lblSteuerersparnis);
			this.pnlSteuerersparnis.ClientArea.Controls.Add(this.naSteuerErsparnis);
			this.pnlSteuerersparnis.Location = new System.Drawing.Point(0, 30);
			this.pnlSteuerersparnis.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
			this.pnlSteuerersparnis.Name = "pnlSteuerersparnis";
			this.pnlSteuerersparnis.Size = new System.Drawing.Size(555, 22);
			this.pnlSteuerersparnis.TabIndex = 6;
			// 
			// lblSteuerersparnis
			// 
			this.lblSteuerersparnis.Location = new System.Drawing.Point(3, 0);
			this.lblSteuerersparnis.Name = "lblSteuerersparnis";
			this.lblSteuerersparnis.Size = new System.Drawing.Size(253, 22);
			this.lblSteuerersparnis.TabIndex = 1;
			this.lblSteuerersparnis.Text = "abzgl. Steuerersparnis im ersten Jahr";
			// 
			// naSteuerErsparnis
			// 
			appearance69.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance69.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance69.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.naSteuerErsparnis.Appearance = appearance69;
			this.naSteuerErsparnis.AutoSize = false;
			this.naSteuerErsparnis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.naSteuerErsparnis.Location = new System.Drawing.Point(375, 0);
			this.naSteuerErsparnis.Name = "naSteuerErsparnis";
			this.naSteuerErsparnis.PromptChar = ' ';
			this.naSteuerErsparnis.ReadOnly = true;
			this.naSteuerErsparnis.Size = new System.Drawing.Size(170, 22);
			this.naSteuerErsparnis.TabIndex = 2;
			this.naSteuerErsparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naSteuerErsparnis.TabStop = false;
			// 
			// pnlNettobeitrag
			// 
			// 
			// pnlNettobeitrag.ClientArea
			// 
			this.pnlNettobeitrag.ClientArea.Controls.Add(this.lblNettobeitrag);
			this.pnlNettobeitrag.ClientArea.Controls.Add(this.naNettobeitrag);
			this.pnlNettobeitrag.Location = new System.Drawing.Point(0, 56);
			this.pnlNettobeitrag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
			this.pnlNettobeitrag.Name = "pnlNettobeitrag";
			this.pnlNettobeitrag.Size = new System.Drawing.Size(555, 22);
			this.pnlNettobeitrag.TabIndex = 5;
			// 
			// lblNettobeitrag
			// 
			this.lblNettobeitrag.Location = new System.Drawing.Point(3, 0);
			this.lblNettobeitrag.Name = "lblNettobeitrag";
			this.lblNettobeitrag.Size = new System.Drawing.Size(281, 22);
			this.lblNettobeitrag.TabIndex = 3;
			this.lblNettobeitrag.Text = "= Nettobeitrag im ersten Jahr";
			// 
			// naNettobeitrag
			// 
			appearance70.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance70.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance70.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.naNettobeitrag.Appearance = appearance70;
			this.naNettobeitrag.AutoSize = false;
			this.naNettobeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.naNettobeitrag.Location = new System.Drawing.Point(375, 0);
			this.naNettobeitrag.Name = "naNettobeitrag";
			this.naNettobeitrag.PromptChar = ' ';
			this.naNettobeitrag.ReadOnly = true;
			this.naNettobeitrag.Size = new System.Drawing.Size(170, 22);
			this.naNettobeitrag.TabIndex = 2;
			this.naNettobeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naNettobeitrag.TabStop = false;
			// 
			// lblHinweis
			// 
			this.lblHinweis.Location = new System.Drawing.Point(0, 176);
			this.lblHinweis.Name = "lblHinweis";
			this.lblHinweis.Size = new System.Drawing.Size(574, 47);
			this.lblHinweis.TabIndex = 7;
			this.lblHinweis.Tag = "labelWarning";
			this.lblHinweis.Text = "label1";
			// 
			// ultraFlowLayoutManager1
			// 
			this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
			this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
			this.ultraFlowLayoutManager1.HorizontalGap = 0;
			this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
			this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
			this.ultraFlowLayoutManager1.VerticalGap = 4;
			this.ultraFlowLayoutManager1.WrapItems = false;
			// 
			// pnlFreierFond
			// 
			// 
			// pnlFreierFond.ClientArea
			// 
			this.pnlFreierFond.ClientArea.Controls.Add(this.ddlFreierFond);
			this.pnlFreierFond.ClientArea.Controls.Add(this.ultraLabel1);
			this.pnlFreierFond.Location = new System.Drawing.Point(9, 107);
			this.pnlFreierFond.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
			this.pnlFreierFond.Name = "pnlFreierFond";
			this.pnlFreierFond.Size = new System.Drawing.Size(555, 23);
			this.pnlFreierFond.TabIndex = 14;
			// 
			// ddlFreierFond
			// 
			this.ddlFreierFond.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
			this.ddlFreierFond.Location = new System.Drawing.Point(275, 0);
			this.ddlFreierFond.Name = "ddlFreierFond";
			this.ddlFreierFond.Size = new System.Drawing.Size(267, 21);
			this.ddlFreierFond.TabIndex = 9;
			this.ddlFreierFond.ValueChanged += new System.EventHandler(this.ddlFreierFond_ValueChanged);
			// 
			// ultraLabel1
			// 
			this.ultraLabel1.Location = new System.Drawing.Point(3, 0);
			this.ultraLabel1.Name = "ultraLabel1";
			this.ultraLabel1.Size = new System.Drawing.Size(253, 22);
			this.ultraLabel1.TabIndex = 3;
			this.ultraLabel1.Text = "Freier Fonds";
			// 
			// PrivateRenteFKP
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.pnlFreierFond);
			this.Controls.Add(this.lblHinweis);
			this.Controls.Add(this.grpBeitrag);
			this.Name = "PrivateRenteFKP";
			this.Size = new System.Drawing.Size(577, 251);
			((System.ComponentModel.ISupportInitialize)(this.grpBeitrag)).EndInit();
			this.grpBeitrag.ResumeLayout(false);
			this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
			this.flowLayoutPanel1.ResumeLayout(false);
			this.pnlEinmalbeitrag.ClientArea.ResumeLayout(false);
			this.pnlEinmalbeitrag.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neEinmalbeitrag)).EndInit();
			this.pnlSteuerersparnis.ClientArea.ResumeLayout(false);
			this.pnlSteuerersparnis.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.naSteuerErsparnis)).EndInit();
			this.pnlNettobeitrag.ClientArea.ResumeLayout(false);
			this.pnlNettobeitrag.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.naNettobeitrag)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
			this.pnlFreierFond.ClientArea.ResumeLayout(false);
			this.pnlFreierFond.ClientArea.PerformLayout();
			this.pnlFreierFond.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ddlFreierFond)).EndInit();
			this.ResumeLayout(false);

		}

		#region Member

		/// <summary>
		/// Version: 1
		/// </summary>
		private System.ComponentModel.IContainer components;
		#endregion

		private Infragistics.Win.Misc.UltraGroupBox grpBeitrag;
		private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
		private Infragistics.Win.Misc.UltraPanel pnlSteuerersparnis;
		private Infragistics.Win.Misc.UltraLabel lblSteuerersparnis;
		private Common_UI.Components.Input.CurrencyInput naSteuerErsparnis;
		private Infragistics.Win.Misc.UltraPanel pnlNettobeitrag;
		private Infragistics.Win.Misc.UltraLabel lblNettobeitrag;
		private Common_UI.Components.Input.CurrencyInput naNettobeitrag;
		private Infragistics.Win.Misc.UltraPanel pnlEinmalbeitrag;
		private Infragistics.Win.Misc.UltraLabel lblEinmalbeitrag;
		private Common_UI.Components.Input.CurrencyInput neEinmalbeitrag;

		private Infragistics.Win.Misc.UltraLabel lblHinweis;
		private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
		private Infragistics.Win.Misc.UltraPanel pnlFreierFond;
		private Infragistics.Win.UltraWinEditors.UltraComboEditor ddlFreierFond;
		private Infragistics.Win.Misc.UltraLabel ultraLabel1;
	}
}
