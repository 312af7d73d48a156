using Infragistics.Win;
using Infragistics.Win.Misc;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    partial class AbzugAltersVorsorgeaufwendungen_AltesRecht
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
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
            Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            this.lblSummeBeitraege = new Infragistics.Win.Misc.UltraLabel();
            this.naSummeBeitraege = new Common_UI.Components.Input.CurrencyInput();
            this.lblVorwegabzug = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.naHaelftigerHoechstbetrag = new Common_UI.Components.Input.CurrencyInput();
            this.naVerbleibendeBeitraegeNachGrundhoechsbetrag = new Common_UI.Components.Input.CurrencyInput();
            this.naGrundhoechstbetrag = new Common_UI.Components.Input.CurrencyInput();
            this.naVerbleibendeBeitraegeNachVorwegabzug = new Common_UI.Components.Input.CurrencyInput();
            this.lblHaelftigerHoechstbetrag = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerbleibendeBeitraegeNachGrundhoechsbetrag = new Infragistics.Win.Misc.UltraLabel();
            this.lblGrundhoechstbetrag = new Infragistics.Win.Misc.UltraLabel();
            this.lblVerbleibendeBeitraegeNachVorwegabzug = new Infragistics.Win.Misc.UltraLabel();
            this.naVorwegabzugNachKuerzung = new Common_UI.Components.Input.CurrencyInput();
            this.lblVorwegabzugNachKuerzung = new Infragistics.Win.Misc.UltraLabel();
            this.lblKuerzung = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.naSummeBeitraege)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naHaelftigerHoechstbetrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVerbleibendeBeitraegeNachGrundhoechsbetrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGrundhoechstbetrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVerbleibendeBeitraegeNachVorwegabzug)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorwegabzugNachKuerzung)).BeginInit();
            this.SuspendLayout();
            // 
            // lblSummeBeitraege
            // 
            this.lblSummeBeitraege.Location = new System.Drawing.Point(8, 19);
            this.lblSummeBeitraege.Name = "lblSummeBeitraege";
            this.lblSummeBeitraege.Size = new System.Drawing.Size(313, 22);
            this.lblSummeBeitraege.TabIndex = 12;
            this.lblSummeBeitraege.Text = "Summe Beiträge {0}";
            // 
            // naSummeBeitraege
            // 
            appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSummeBeitraege.Appearance = appearance;
            this.naSummeBeitraege.AutoSize = false;
            this.naSummeBeitraege.Location = new System.Drawing.Point(330, 19);
            this.naSummeBeitraege.MaskInput = "{currency:9.0}";
            this.naSummeBeitraege.Name = "naSummeBeitraege";
            this.naSummeBeitraege.PromptChar = ' ';
            this.naSummeBeitraege.ReadOnly = true;
            this.naSummeBeitraege.Size = new System.Drawing.Size(93, 22);
            this.naSummeBeitraege.TabIndex = 10;
            this.naSummeBeitraege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSummeBeitraege.TabStop = false;
            // 
            // lblVorwegabzug
            // 
            this.lblVorwegabzug.Location = new System.Drawing.Point(8, 45);
            this.lblVorwegabzug.Name = "lblVorwegabzug";
            this.lblVorwegabzug.Size = new System.Drawing.Size(313, 22);
            this.lblVorwegabzug.TabIndex = 8;
            this.lblVorwegabzug.Text = "Vorwegabzug (max. {0:C0})";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.naHaelftigerHoechstbetrag);
            this.groupBox1.Controls.Add(this.naVerbleibendeBeitraegeNachGrundhoechsbetrag);
            this.groupBox1.Controls.Add(this.naGrundhoechstbetrag);
            this.groupBox1.Controls.Add(this.naVerbleibendeBeitraegeNachVorwegabzug);
            this.groupBox1.Controls.Add(this.lblHaelftigerHoechstbetrag);
            this.groupBox1.Controls.Add(this.lblVerbleibendeBeitraegeNachGrundhoechsbetrag);
            this.groupBox1.Controls.Add(this.lblGrundhoechstbetrag);
            this.groupBox1.Controls.Add(this.lblVerbleibendeBeitraegeNachVorwegabzug);
            this.groupBox1.Controls.Add(this.naVorwegabzugNachKuerzung);
            this.groupBox1.Controls.Add(this.lblVorwegabzugNachKuerzung);
            this.groupBox1.Controls.Add(this.lblKuerzung);
            this.groupBox1.Controls.Add(this.lblSummeBeitraege);
            this.groupBox1.Controls.Add(this.naSummeBeitraege);
            this.groupBox1.Controls.Add(this.lblVorwegabzug);
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(524, 228);
            this.groupBox1.TabIndex = 13;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Davon abzugsfähige Vorsorgeaufwendungen";
            // 
            // naHaelftigerHoechstbetrag
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naHaelftigerHoechstbetrag.Appearance = appearance2;
            this.naHaelftigerHoechstbetrag.AutoSize = false;
            this.naHaelftigerHoechstbetrag.Location = new System.Drawing.Point(425, 201);
            this.naHaelftigerHoechstbetrag.MaskInput = "{currency:9.0}";
            this.naHaelftigerHoechstbetrag.Name = "naHaelftigerHoechstbetrag";
            this.naHaelftigerHoechstbetrag.PromptChar = ' ';
            this.naHaelftigerHoechstbetrag.ReadOnly = true;
            this.naHaelftigerHoechstbetrag.Size = new System.Drawing.Size(93, 22);
            this.naHaelftigerHoechstbetrag.TabIndex = 24;
            this.naHaelftigerHoechstbetrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naHaelftigerHoechstbetrag.TabStop = false;
            // 
            // naVerbleibendeBeitraegeNachGrundhoechsbetrag
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVerbleibendeBeitraegeNachGrundhoechsbetrag.Appearance = appearance3;
            this.naVerbleibendeBeitraegeNachGrundhoechsbetrag.AutoSize = false;
            this.naVerbleibendeBeitraegeNachGrundhoechsbetrag.Location = new System.Drawing.Point(330, 175);
            this.naVerbleibendeBeitraegeNachGrundhoechsbetrag.MaskInput = "{currency:9.0}";
            this.naVerbleibendeBeitraegeNachGrundhoechsbetrag.Name = "naVerbleibendeBeitraegeNachGrundhoechsbetrag";
            this.naVerbleibendeBeitraegeNachGrundhoechsbetrag.PromptChar = ' ';
            this.naVerbleibendeBeitraegeNachGrundhoechsbetrag.ReadOnly = true;
            this.naVerbleibendeBeitraegeNachGrundhoechsbetrag.Size = new System.Drawing.Size(93, 22);
            this.naVerbleibendeBeitraegeNachGrundhoechsbetrag.TabIndex = 23;
            this.naVerbleibendeBeitraegeNachGrundhoechsbetrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVerbleibendeBeitraegeNachGrundhoechsbetrag.TabStop = false;
            // 
            // naGrundhoechstbetrag
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGrundhoechstbetrag.Appearance = appearance4;
            this.naGrundhoechstbetrag.AutoSize = false;
            this.naGrundhoechstbetrag.Location = new System.Drawing.Point(425, 149);
            this.naGrundhoechstbetrag.MaskInput = "{currency:9.0}";
            this.naGrundhoechstbetrag.Name = "naGrundhoechstbetrag";
            this.naGrundhoechstbetrag.PromptChar = ' ';
            this.naGrundhoechstbetrag.ReadOnly = true;
            this.naGrundhoechstbetrag.Size = new System.Drawing.Size(93, 22);
            this.naGrundhoechstbetrag.TabIndex = 22;
            this.naGrundhoechstbetrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGrundhoechstbetrag.TabStop = false;
            // 
            // naVerbleibendeBeitraegeNachVorwegabzug
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVerbleibendeBeitraegeNachVorwegabzug.Appearance = appearance5;
            this.naVerbleibendeBeitraegeNachVorwegabzug.AutoSize = false;
            this.naVerbleibendeBeitraegeNachVorwegabzug.Location = new System.Drawing.Point(330, 123);
            this.naVerbleibendeBeitraegeNachVorwegabzug.MaskInput = "{currency:9.0}";
            this.naVerbleibendeBeitraegeNachVorwegabzug.Name = "naVerbleibendeBeitraegeNachVorwegabzug";
            this.naVerbleibendeBeitraegeNachVorwegabzug.PromptChar = ' ';
            this.naVerbleibendeBeitraegeNachVorwegabzug.ReadOnly = true;
            this.naVerbleibendeBeitraegeNachVorwegabzug.Size = new System.Drawing.Size(93, 22);
            this.naVerbleibendeBeitraegeNachVorwegabzug.TabIndex = 21;
            this.naVerbleibendeBeitraegeNachVorwegabzug.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVerbleibendeBeitraegeNachVorwegabzug.TabStop = false;
            // 
            // lblHaelftigerHoechstbetrag
            // 
            this.lblHaelftigerHoechstbetrag.Location = new System.Drawing.Point(8, 201);
            this.lblHaelftigerHoechstbetrag.Name = "lblHaelftigerHoechstbetrag";
            this.lblHaelftigerHoechstbetrag.Size = new System.Drawing.Size(313, 22);
            this.lblHaelftigerHoechstbetrag.TabIndex = 20;
            this.lblHaelftigerHoechstbetrag.Text = "hälftiger Höchstbetrag (max. {0:C0})";
            // 
            // lblVerbleibendeBeitraegeNachGrundhoechsbetrag
            // 
            this.lblVerbleibendeBeitraegeNachGrundhoechsbetrag.Location = new System.Drawing.Point(8, 175);
            this.lblVerbleibendeBeitraegeNachGrundhoechsbetrag.Name = "lblVerbleibendeBeitraegeNachGrundhoechsbetrag";
            this.lblVerbleibendeBeitraegeNachGrundhoechsbetrag.Size = new System.Drawing.Size(313, 22);
            this.lblVerbleibendeBeitraegeNachGrundhoechsbetrag.TabIndex = 19;
            this.lblVerbleibendeBeitraegeNachGrundhoechsbetrag.Text = "verbleibende Beiträge";
            // 
            // lblGrundhoechstbetrag
            // 
            this.lblGrundhoechstbetrag.Location = new System.Drawing.Point(8, 149);
            this.lblGrundhoechstbetrag.Name = "lblGrundhoechstbetrag";
            this.lblGrundhoechstbetrag.Size = new System.Drawing.Size(313, 22);
            this.lblGrundhoechstbetrag.TabIndex = 18;
            this.lblGrundhoechstbetrag.Text = "Grundhöchstbetrag (max. {0:C0})";
            // 
            // lblVerbleibendeBeitraegeNachVorwegabzug
            // 
            this.lblVerbleibendeBeitraegeNachVorwegabzug.Location = new System.Drawing.Point(8, 123);
            this.lblVerbleibendeBeitraegeNachVorwegabzug.Name = "lblVerbleibendeBeitraegeNachVorwegabzug";
            this.lblVerbleibendeBeitraegeNachVorwegabzug.Size = new System.Drawing.Size(313, 22);
            this.lblVerbleibendeBeitraegeNachVorwegabzug.TabIndex = 17;
            this.lblVerbleibendeBeitraegeNachVorwegabzug.Text = "verbleibende Beiträge";
            // 
            // naVorwegabzugNachKuerzung
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVorwegabzugNachKuerzung.Appearance = appearance6;
            this.naVorwegabzugNachKuerzung.AutoSize = false;
            this.naVorwegabzugNachKuerzung.Location = new System.Drawing.Point(425, 97);
            this.naVorwegabzugNachKuerzung.MaskInput = "{currency:9.0}";
            this.naVorwegabzugNachKuerzung.Name = "naVorwegabzugNachKuerzung";
            this.naVorwegabzugNachKuerzung.PromptChar = ' ';
            this.naVorwegabzugNachKuerzung.ReadOnly = true;
            this.naVorwegabzugNachKuerzung.Size = new System.Drawing.Size(93, 22);
            this.naVorwegabzugNachKuerzung.TabIndex = 16;
            this.naVorwegabzugNachKuerzung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVorwegabzugNachKuerzung.TabStop = false;
            // 
            // lblVorwegabzugNachKuerzung
            // 
            this.lblVorwegabzugNachKuerzung.Location = new System.Drawing.Point(8, 97);
            this.lblVorwegabzugNachKuerzung.Name = "lblVorwegabzugNachKuerzung";
            this.lblVorwegabzugNachKuerzung.Size = new System.Drawing.Size(313, 22);
            this.lblVorwegabzugNachKuerzung.TabIndex = 14;
            this.lblVorwegabzugNachKuerzung.Text = "Vorwegabzug nach Kürzung (max. {0:C0})";
            // 
            // lblKuerzung
            // 
            this.lblKuerzung.Location = new System.Drawing.Point(8, 71);
            this.lblKuerzung.Name = "lblKuerzung";
            this.lblKuerzung.Size = new System.Drawing.Size(313, 22);
            this.lblKuerzung.TabIndex = 13;
            this.lblKuerzung.Text = "Kürzung ({0:C0})";
            // 
            // AbzugAltersVorsorgeaufwendungen_AltesRecht
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "AbzugAltersVorsorgeaufwendungen_AltesRecht";
            this.Size = new System.Drawing.Size(527, 229);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.naSummeBeitraege)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naHaelftigerHoechstbetrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVerbleibendeBeitraegeNachGrundhoechsbetrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGrundhoechstbetrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVerbleibendeBeitraegeNachVorwegabzug)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorwegabzugNachKuerzung)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
        private Infragistics.Win.Misc.UltraLabel lblSummeBeitraege;
        private Common_UI.Components.Input.CurrencyInput naSummeBeitraege;
        private Infragistics.Win.Misc.UltraLabel lblVorwegabzug;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraLabel lblVorwegabzugNachKuerzung;
        private Infragistics.Win.Misc.UltraLabel lblKuerzung;
        private Common_UI.Components.Input.CurrencyInput naVorwegabzugNachKuerzung;
        private Common_UI.Components.Input.CurrencyInput naHaelftigerHoechstbetrag;
        private Common_UI.Components.Input.CurrencyInput naVerbleibendeBeitraegeNachGrundhoechsbetrag;
        private Common_UI.Components.Input.CurrencyInput naGrundhoechstbetrag;
        private Common_UI.Components.Input.CurrencyInput naVerbleibendeBeitraegeNachVorwegabzug;
        private Infragistics.Win.Misc.UltraLabel lblHaelftigerHoechstbetrag;
        private Infragistics.Win.Misc.UltraLabel lblVerbleibendeBeitraegeNachGrundhoechsbetrag;
        private Infragistics.Win.Misc.UltraLabel lblGrundhoechstbetrag;
        private Infragistics.Win.Misc.UltraLabel lblVerbleibendeBeitraegeNachVorwegabzug;

    }
}
