using Infragistics.Win;
using Infragistics.Win.Misc;

namespace DrateMex.ROPT.ApplicationControls {
    partial class Optimierer {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent() {
            var appearance5 = new Appearance();
            this.neVerfuegbarerBeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new UltraLabel();
            this.panel1 = new UltraPanel();
            this.beitragsOptimum1 = new BIO.CustomControls.Beitragsoptimierer.BeitragsOptimum();
            this.panel2 = new UltraPanel();
            this.bOpt1 = new BIO.CustomControls.Beitragsoptimierer.BOpt();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.cmdVorschlag = new Common_UI.ButtonControls.CalcButton();
            this.label2 = new UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.neVerfuegbarerBeitrag)).BeginInit();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // neVerfuegbarerBeitrag
            // 
            appearance5.TextTrimming = TextTrimming.None;
            this.neVerfuegbarerBeitrag.Appearance = appearance5;
            this.neVerfuegbarerBeitrag.AutoSize = false;
            this.neVerfuegbarerBeitrag.Font = new System.Drawing.Font("Arial", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.neVerfuegbarerBeitrag.Location = new System.Drawing.Point(298, 12);
            this.neVerfuegbarerBeitrag.Name = "neVerfuegbarerBeitrag";
            this.neVerfuegbarerBeitrag.PromptChar = ' ';
            this.neVerfuegbarerBeitrag.Size = new System.Drawing.Size(100, 22);
            this.neVerfuegbarerBeitrag.TabIndex = 318;
            this.neVerfuegbarerBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerfuegbarerBeitrag.TabStop = false;
            this.neVerfuegbarerBeitrag.Validated += new System.EventHandler(this.neVerfuegbarerBeitrag_Validated);
            // 
            // label3
            // 
            this.label3.Font = new System.Drawing.Font("Arial", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(9, 12);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(289, 22);
            this.label3.TabIndex = 319;
            this.label3.Text = "gewünschte Rente bei Verlust der Arbeitskraft p.M.";
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.beitragsOptimum1);
            this.panel1.ClientArea.Controls.Add(this.panel2);
            this.panel1.ClientArea.Controls.Add(this.bOpt1);
            this.panel1.Location = new System.Drawing.Point(13, 62);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(773, 448);
            this.panel1.TabIndex = 320;
            // 
            // beitragsOptimum1
            // 
            this.beitragsOptimum1.BackColor = System.Drawing.Color.White;
            this.beitragsOptimum1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.beitragsOptimum1.Location = new System.Drawing.Point(0, 0);
            this.beitragsOptimum1.MaxValue = new decimal(new int[] {1000,
            0,
            0,
            0});
            this.beitragsOptimum1.MinValue = new decimal(new int[] {0,
            0,
            0,
            0});
            this.beitragsOptimum1.Name = "beitragsOptimum1";
            this.beitragsOptimum1.Size = new System.Drawing.Size(533, 448);
            this.beitragsOptimum1.Style = null;
            this.beitragsOptimum1.TabIndex = 32;
            // 
            // panel2
            // 
            this.panel2.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel2.Location = new System.Drawing.Point(533, 0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(38, 448);
            this.panel2.TabIndex = 34;
            // 
            // bOpt1
            // 
            this.bOpt1.BackColor = System.Drawing.Color.Transparent;
            this.bOpt1.Dock = System.Windows.Forms.DockStyle.Right;
            this.bOpt1.Location = new System.Drawing.Point(571, 0);
            this.bOpt1.Margin = new System.Windows.Forms.Padding(0);
            this.bOpt1.MaxZuVerteilen = new decimal(new int[] {0,
            0,
            0,
            0});
            this.bOpt1.Name = "bOpt1";
            this.bOpt1.Size = new System.Drawing.Size(202, 448);
            this.bOpt1.Style = null;
            this.bOpt1.TabIndex = 33;
            this.bOpt1.Tag = "Ignore";
            // 
            // infoButton1
            // 
            this.infoButton1.BackColor = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(684, 12);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 323;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // cmdVorschlag
            // 
            this.cmdVorschlag.BackColor = System.Drawing.Color.Blue;
            this.cmdVorschlag.ForeColor = System.Drawing.Color.Blue;
            this.cmdVorschlag.Location = new System.Drawing.Point(712, 10);
            this.cmdVorschlag.Name = "cmdVorschlag";
            this.cmdVorschlag.Size = new System.Drawing.Size(97, 25);
            this.cmdVorschlag.TabIndex = 322;
            this.cmdVorschlag.TabStop = false;
            this.cmdVorschlag.Tag = "calcButtonBig";
            this.cmdVorschlag.Text = "Vorschlag";
            this.cmdVorschlag.Click += new System.EventHandler(this.cmdVorschlag_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(404, 12);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(275, 22);
            this.label2.TabIndex = 321;
            this.label2.Text = "Vorschlag für Arbeitskraftabsicherung berechnen";
            // 
            // Optimierer
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.infoButton1);
            this.Controls.Add(this.cmdVorschlag);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.neVerfuegbarerBeitrag);
            this.Controls.Add(this.label3);
            this.Name = "Optimierer";
            this.Size = new System.Drawing.Size(820, 573);
            ((System.ComponentModel.ISupportInitialize)(this.neVerfuegbarerBeitrag)).EndInit();
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        protected Common_UI.Components.Input.CurrencyInput neVerfuegbarerBeitrag;
        private UltraLabel label3;
        private UltraPanel panel1;
        internal BIO.CustomControls.Beitragsoptimierer.BeitragsOptimum beitragsOptimum1;
        private UltraPanel panel2;
        private BIO.CustomControls.Beitragsoptimierer.BOpt bOpt1;
        protected Common_UI.ButtonControls.InfoButton infoButton1;
        protected Common_UI.ButtonControls.CalcButton cmdVorschlag;
        private UltraLabel label2;
    }
}
