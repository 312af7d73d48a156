using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
	partial class AbzugKVPBeitrage
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;
		private UltraLabel lblBeitraegeKrankenPflegeversicherung;
		private CurrencyInput naSonstigeVorsorgeaufwendungenBuergerEntlG;
		private CurrencyInput naBeitraegeKrankenPflegeversicherung;
		private UltraLabel lblAbzug;
		private UltraGroupBox groupBox1;
		private UltraLabel label1;
		private CurrencyInput naNichtAbzugsfaehigerKrankenVersicherungsbeitrag;
		private UltraPanel panel2;
		private UltraLabel lblSonstigeVorsorgeaufwendungenHoechstBuergerEntlGNummer3a;
		private CurrencyInput naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a;
		private UltraLabel label3;
		private CurrencyInput naBeitragSonstigeVorsorgeaufwendungen;
		private UltraLabel label2;
		private CurrencyInput naBeitragKrankenPflegeVersicherungBasistarif;

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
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
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			this.lblBeitraegeKrankenPflegeversicherung = new UltraLabel();
			this.naSonstigeVorsorgeaufwendungenBuergerEntlG = new CurrencyInput();
			this.naBeitraegeKrankenPflegeversicherung = new CurrencyInput();
			this.lblAbzug = new UltraLabel();
			this.groupBox1 = new UltraGroupBox();
			this.lblSonstigeVorsorgeaufwendungenHoechstBuergerEntlGNummer3a = new UltraLabel();
			this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a = new CurrencyInput();
			this.label3 = new UltraLabel();
			this.naBeitragSonstigeVorsorgeaufwendungen = new CurrencyInput();
			this.label2 = new UltraLabel();
			this.naBeitragKrankenPflegeVersicherungBasistarif = new CurrencyInput();
			this.panel2 = new UltraPanel();
			this.label1 = new UltraLabel();
			this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag = new CurrencyInput();
			((System.ComponentModel.ISupportInitialize)(this.naSonstigeVorsorgeaufwendungenBuergerEntlG)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naBeitraegeKrankenPflegeversicherung)).BeginInit();
			this.groupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naBeitragSonstigeVorsorgeaufwendungen)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naBeitragKrankenPflegeVersicherungBasistarif)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag)).BeginInit();
			this.SuspendLayout();
			// 
			// lblBeitraegeKrankenPflegeversicherung
			// 
			this.lblBeitraegeKrankenPflegeversicherung.Location = new System.Drawing.Point(8, 19);
			this.lblBeitraegeKrankenPflegeversicherung.Name = "lblBeitraegeKrankenPflegeversicherung";
			this.lblBeitraegeKrankenPflegeversicherung.Size = new System.Drawing.Size(313, 22);
			this.lblBeitraegeKrankenPflegeversicherung.TabIndex = 12;
			this.lblBeitraegeKrankenPflegeversicherung.Text = "Beiträge zur Kranken-/ Pflegeversicherung";
			// 
			// naSonstigeVorsorgeaufwendungenBuergerEntlG
			// 
			appearance1.TextTrimming = TextTrimming.Character;
			this.naSonstigeVorsorgeaufwendungenBuergerEntlG.Appearance = appearance1;
			this.naSonstigeVorsorgeaufwendungenBuergerEntlG.AutoSize = false;
			this.naSonstigeVorsorgeaufwendungenBuergerEntlG.Location = new System.Drawing.Point(425, 164);
			this.naSonstigeVorsorgeaufwendungenBuergerEntlG.MaskInput = "{currency:9.0}";
			this.naSonstigeVorsorgeaufwendungenBuergerEntlG.Name = "naSonstigeVorsorgeaufwendungenBuergerEntlG";
			this.naSonstigeVorsorgeaufwendungenBuergerEntlG.PromptChar = ' ';
			this.naSonstigeVorsorgeaufwendungenBuergerEntlG.ReadOnly = true;
			this.naSonstigeVorsorgeaufwendungenBuergerEntlG.Size = new System.Drawing.Size(93, 22);
			this.naSonstigeVorsorgeaufwendungenBuergerEntlG.TabIndex = 11;
			this.naSonstigeVorsorgeaufwendungenBuergerEntlG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naSonstigeVorsorgeaufwendungenBuergerEntlG.TabStop = false;
			// 
			// naBeitraegeKrankenPflegeversicherung
			// 
			appearance2.TextTrimming = TextTrimming.Character;
			this.naBeitraegeKrankenPflegeversicherung.Appearance = appearance2;
			this.naBeitraegeKrankenPflegeversicherung.AutoSize = false;
			this.naBeitraegeKrankenPflegeversicherung.Location = new System.Drawing.Point(330, 19);
			this.naBeitraegeKrankenPflegeversicherung.MaskInput = "{currency:9.0}";
			this.naBeitraegeKrankenPflegeversicherung.Name = "naBeitraegeKrankenPflegeversicherung";
			this.naBeitraegeKrankenPflegeversicherung.PromptChar = ' ';
			this.naBeitraegeKrankenPflegeversicherung.ReadOnly = true;
			this.naBeitraegeKrankenPflegeversicherung.Size = new System.Drawing.Size(93, 22);
			this.naBeitraegeKrankenPflegeversicherung.TabIndex = 10;
			this.naBeitraegeKrankenPflegeversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naBeitraegeKrankenPflegeversicherung.TabStop = false;
			// 
			// lblAbzug
			// 
			this.lblAbzug.Location = new System.Drawing.Point(8, 164);
			this.lblAbzug.Name = "lblAbzug";
			this.lblAbzug.Size = new System.Drawing.Size(313, 22);
			this.lblAbzug.TabIndex = 8;
			this.lblAbzug.Text = "höherer Wert aus (1) und (2) ";
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.lblSonstigeVorsorgeaufwendungenHoechstBuergerEntlGNummer3a);
			this.groupBox1.Controls.Add(this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a);
			this.groupBox1.Controls.Add(this.label3);
			this.groupBox1.Controls.Add(this.naBeitragSonstigeVorsorgeaufwendungen);
			this.groupBox1.Controls.Add(this.label2);
			this.groupBox1.Controls.Add(this.naBeitragKrankenPflegeVersicherungBasistarif);
			this.groupBox1.Controls.Add(this.panel2);
			this.groupBox1.Controls.Add(this.label1);
			this.groupBox1.Controls.Add(this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag);
			this.groupBox1.Controls.Add(this.lblBeitraegeKrankenPflegeversicherung);
			this.groupBox1.Controls.Add(this.naBeitraegeKrankenPflegeversicherung);
			this.groupBox1.Controls.Add(this.naSonstigeVorsorgeaufwendungenBuergerEntlG);
			this.groupBox1.Controls.Add(this.lblAbzug);
			this.groupBox1.Location = new System.Drawing.Point(0, 0);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(524, 197);
			this.groupBox1.TabIndex = 13;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Abzugsfähige sonstige Vorsorgeaufwendungen";
			// 
			// lblSonstigeVorsorgeaufwendungenHoechstBuergerEntlGNummer3a
			// 
			this.lblSonstigeVorsorgeaufwendungenHoechstBuergerEntlGNummer3a.Location = new System.Drawing.Point(8, 134);
			this.lblSonstigeVorsorgeaufwendungenHoechstBuergerEntlGNummer3a.Name = "lblSonstigeVorsorgeaufwendungenHoechstBuergerEntlGNummer3a";
			this.lblSonstigeVorsorgeaufwendungenHoechstBuergerEntlGNummer3a.Size = new System.Drawing.Size(313, 22);
			this.lblSonstigeVorsorgeaufwendungenHoechstBuergerEntlGNummer3a.TabIndex = 52;
			this.lblSonstigeVorsorgeaufwendungenHoechstBuergerEntlGNummer3a.Text = "(2) davon abzugsfähig (max. {1:C0}) ";
			// 
			// naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a
			// 
			appearance3.TextTrimming = TextTrimming.Character;
			this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a.Appearance = appearance3;
			this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a.AutoSize = false;
			this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a.Location = new System.Drawing.Point(330, 134);
			this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a.MaskInput = "{currency:9.0}";
			this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a.Name = "naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a";
			this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a.PromptChar = ' ';
			this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a.ReadOnly = true;
			this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a.Size = new System.Drawing.Size(93, 22);
			this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a.TabIndex = 51;
			this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a.TabStop = false;
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(8, 108);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(313, 22);
			this.label3.TabIndex = 50;
			this.label3.Text = "Beiträge zu allen sonstigen Vorsorgeaufwendungen";
			// 
			// naBeitragSonstigeVorsorgeaufwendungen
			// 
			appearance4.TextTrimming = TextTrimming.Character;
			this.naBeitragSonstigeVorsorgeaufwendungen.Appearance = appearance4;
			this.naBeitragSonstigeVorsorgeaufwendungen.AutoSize = false;
			this.naBeitragSonstigeVorsorgeaufwendungen.Location = new System.Drawing.Point(330, 108);
			this.naBeitragSonstigeVorsorgeaufwendungen.MaskInput = "{currency:9.0}";
			this.naBeitragSonstigeVorsorgeaufwendungen.Name = "naBeitragSonstigeVorsorgeaufwendungen";
			this.naBeitragSonstigeVorsorgeaufwendungen.PromptChar = ' ';
			this.naBeitragSonstigeVorsorgeaufwendungen.ReadOnly = true;
			this.naBeitragSonstigeVorsorgeaufwendungen.Size = new System.Drawing.Size(93, 22);
			this.naBeitragSonstigeVorsorgeaufwendungen.TabIndex = 49;
			this.naBeitragSonstigeVorsorgeaufwendungen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naBeitragSonstigeVorsorgeaufwendungen.TabStop = false;
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(8, 78);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(313, 22);
			this.label2.TabIndex = 48;
			this.label2.Text = "(1) abzugsfähige Kranken- und Pflegeversicherung ";
			// 
			// naBeitragKrankenPflegeVersicherungBasistarif
			// 
			appearance5.TextTrimming = TextTrimming.Character;
			this.naBeitragKrankenPflegeVersicherungBasistarif.Appearance = appearance5;
			this.naBeitragKrankenPflegeVersicherungBasistarif.AutoSize = false;
			this.naBeitragKrankenPflegeVersicherungBasistarif.Location = new System.Drawing.Point(330, 78);
			this.naBeitragKrankenPflegeVersicherungBasistarif.MaskInput = "{currency:9.0}";
			this.naBeitragKrankenPflegeVersicherungBasistarif.Name = "naBeitragKrankenPflegeVersicherungBasistarif";
			this.naBeitragKrankenPflegeVersicherungBasistarif.PromptChar = ' ';
			this.naBeitragKrankenPflegeVersicherungBasistarif.ReadOnly = true;
			this.naBeitragKrankenPflegeVersicherungBasistarif.Size = new System.Drawing.Size(93, 22);
			this.naBeitragKrankenPflegeVersicherungBasistarif.TabIndex = 47;
			this.naBeitragKrankenPflegeVersicherungBasistarif.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naBeitragKrankenPflegeVersicherungBasistarif.TabStop = false;
			// 
			// panel2
			// 
			this.panel2.BorderStyle = UIElementBorderStyle.InsetSoft;
			this.panel2.Location = new System.Drawing.Point(8, 71);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(415, 1);
			this.panel2.TabIndex = 46;
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(8, 45);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(313, 22);
			this.label1.TabIndex = 14;
			this.label1.Text = "abzgl. nicht abzugsfähige Krankenversicherung ";
			// 
			// naNichtAbzugsfaehigerKrankenVersicherungsbeitrag
			// 
			appearance6.TextTrimming = TextTrimming.Character;
			this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.Appearance = appearance6;
			this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.AutoSize = false;
			this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.Location = new System.Drawing.Point(330, 45);
			this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.MaskInput = "{currency:9.0}";
			this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.Name = "naNichtAbzugsfaehigerKrankenVersicherungsbeitrag";
			this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.PromptChar = ' ';
			this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.ReadOnly = true;
			this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.Size = new System.Drawing.Size(93, 22);
			this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.TabIndex = 13;
			this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.TabStop = false;
			// 
			// AbzugKVPBeitrage
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.groupBox1);
			this.Margin = new System.Windows.Forms.Padding(0);
			this.Name = "AbzugKVPBeitrage";
			this.Size = new System.Drawing.Size(527, 201);
			this.Tag = "transparent";
			((System.ComponentModel.ISupportInitialize)(this.naSonstigeVorsorgeaufwendungenBuergerEntlG)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naBeitraegeKrankenPflegeversicherung)).EndInit();
			this.groupBox1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naBeitragSonstigeVorsorgeaufwendungen)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naBeitragKrankenPflegeVersicherungBasistarif)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag)).EndInit();
			this.ResumeLayout(false);
		}
		#endregion
	}
}
