namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    partial class NettoRendite
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode muss nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            this.pnltop = new Infragistics.Win.Misc.UltraPanel();
            this.neNettoRendite = new Common_UI.Components.Input.PercentageInput();
            this.lblNettoRenditeProdukt = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlMonatswerte = new Infragistics.Win.Misc.UltraPanel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbProJahr = new System.Windows.Forms.RadioButton();
            this.rdbProMonat = new System.Windows.Forms.RadioButton();
            this.nettoRenditeChart = new Steema.TeeChart.TChart();
            this.pnlInteressentEhepartner = new Infragistics.Win.Misc.UltraPanel();
            this.rdbGesamt = new System.Windows.Forms.RadioButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbEhepartner = new System.Windows.Forms.RadioButton();
            this.rdbInteressent = new System.Windows.Forms.RadioButton();
            this.pnltop.ClientArea.SuspendLayout();
            this.pnltop.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRendite)).BeginInit();
            this.pnlMonatswerte.ClientArea.SuspendLayout();
            this.pnlMonatswerte.SuspendLayout();
            this.pnlInteressentEhepartner.ClientArea.SuspendLayout();
            this.pnlInteressentEhepartner.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnltop
            // 
            this.pnltop.BackColorInternal = System.Drawing.Color.Transparent;
            // 
            // pnltop.ClientArea
            // 
            this.pnltop.ClientArea.Controls.Add(this.neNettoRendite);
            this.pnltop.ClientArea.Controls.Add(this.lblNettoRenditeProdukt);
            this.pnltop.ClientArea.Controls.Add(this.label1);
            this.pnltop.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnltop.Location = new System.Drawing.Point(0, 0);
            this.pnltop.Name = "pnltop";
            this.pnltop.Size = new System.Drawing.Size(751, 73);
            this.pnltop.TabIndex = 2;
            this.pnltop.Tag = "";
            // 
            // neNettoRendite
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoRendite.Appearance = appearance1;
            this.neNettoRendite.AutoSize = false;
            this.neNettoRendite.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoRendite.DataFilter = percentageDataFilter1;
            this.neNettoRendite.Location = new System.Drawing.Point(456, 46);
            this.neNettoRendite.Margin = new System.Windows.Forms.Padding(0);
            this.neNettoRendite.MaskInput = "-nnn.nn\\%";
            this.neNettoRendite.MaxValue = ((object)(100));
            this.neNettoRendite.Name = "neNettoRendite";
            this.neNettoRendite.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neNettoRendite.PromptChar = ' ';
            this.neNettoRendite.ReadOnly = true;
            this.neNettoRendite.Size = new System.Drawing.Size(58, 22);
            this.neNettoRendite.TabIndex = 2;
            this.neNettoRendite.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoRendite.TabStop = false;
            // 
            // lblNettoRenditeProdukt
            // 
            this.lblNettoRenditeProdukt.AutoSize = true;
            this.lblNettoRenditeProdukt.Location = new System.Drawing.Point(5, 49);
            this.lblNettoRenditeProdukt.Name = "lblNettoRenditeProdukt";
            this.lblNettoRenditeProdukt.Size = new System.Drawing.Size(393, 14);
            this.lblNettoRenditeProdukt.TabIndex = 1;
            this.lblNettoRenditeProdukt.Text = "Gesamtrendite nach Steuern [Vorsorgeprodukt](Anspar- und Leistungsphase)";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(6, 9);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(625, 34);
            this.label1.TabIndex = 0;
            this.label1.Text = "Die Rendite nach Steuer ( und ggf. Sozialversicherung) zeigt, wie sich die eingese" +
                "tzten Nettobeiträge verzinsen und welche Nettorenditen daraus erzielt werden.";
            // 
            // pnlMonatswerte
            // 
            this.pnlMonatswerte.BackColorInternal = System.Drawing.Color.Transparent;
            // 
            // pnlMonatswerte.ClientArea
            // 
            this.pnlMonatswerte.ClientArea.Controls.Add(this.label2);
            this.pnlMonatswerte.ClientArea.Controls.Add(this.rdbProJahr);
            this.pnlMonatswerte.ClientArea.Controls.Add(this.rdbProMonat);
            this.pnlMonatswerte.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlMonatswerte.Location = new System.Drawing.Point(0, 73);
            this.pnlMonatswerte.Name = "pnlMonatswerte";
            this.pnlMonatswerte.Size = new System.Drawing.Size(751, 25);
            this.pnlMonatswerte.TabIndex = 3;
            this.pnlMonatswerte.Tag = "";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(6, 5);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(98, 14);
            this.label2.TabIndex = 0;
            this.label2.Tag = "transparent";
            this.label2.Text = "Anzeige der Werte";
            // 
            // rdbProJahr
            // 
            this.rdbProJahr.AutoSize = true;
            this.rdbProJahr.Location = new System.Drawing.Point(220, 3);
            this.rdbProJahr.Name = "rdbProJahr";
            this.rdbProJahr.Size = new System.Drawing.Size(63, 17);
            this.rdbProJahr.TabIndex = 2;
            this.rdbProJahr.TabStop = true;
            this.rdbProJahr.Tag = "transparent";
            this.rdbProJahr.Text = "pro Jahr";
            // 
            // rdbProMonat
            // 
            this.rdbProMonat.AutoSize = true;
            this.rdbProMonat.Location = new System.Drawing.Point(139, 3);
            this.rdbProMonat.Name = "rdbProMonat";
            this.rdbProMonat.Size = new System.Drawing.Size(73, 17);
            this.rdbProMonat.TabIndex = 1;
            this.rdbProMonat.TabStop = true;
            this.rdbProMonat.Tag = "transparent";
            this.rdbProMonat.Text = "pro Monat";
            this.rdbProMonat.CheckedChanged += new System.EventHandler(this.rdbProMonat_CheckedChanged);
            // 
            // nettoRenditeChart
            // 
            this.nettoRenditeChart.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.nettoRenditeChart.Aspect.ElevationFloat = 345D;
            this.nettoRenditeChart.Aspect.RotationFloat = 345D;
            this.nettoRenditeChart.Aspect.View3D = false;
            this.nettoRenditeChart.Axes.Bottom.Automatic = true;
            this.nettoRenditeChart.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.nettoRenditeChart.Axes.Bottom.Grid.ZPosition = 0D;
            this.nettoRenditeChart.Axes.Depth.Automatic = true;
            this.nettoRenditeChart.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.nettoRenditeChart.Axes.Depth.Grid.ZPosition = 0D;
            this.nettoRenditeChart.Axes.DepthTop.Automatic = true;
            this.nettoRenditeChart.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.nettoRenditeChart.Axes.DepthTop.Grid.ZPosition = 0D;
            this.nettoRenditeChart.Axes.Left.Automatic = true;
            this.nettoRenditeChart.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.nettoRenditeChart.Axes.Left.Grid.ZPosition = 0D;
            this.nettoRenditeChart.Axes.Right.Automatic = true;
            this.nettoRenditeChart.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.nettoRenditeChart.Axes.Right.Grid.ZPosition = 0D;
            this.nettoRenditeChart.Axes.Top.Automatic = true;
            this.nettoRenditeChart.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.nettoRenditeChart.Axes.Top.Grid.ZPosition = 0D;
            this.nettoRenditeChart.BackColor = System.Drawing.Color.Transparent;
            this.nettoRenditeChart.Cursor = System.Windows.Forms.Cursors.Default;
            this.nettoRenditeChart.Header.Lines = new string[] {
        "TeeChart"};
            this.nettoRenditeChart.Legend.Title.Font.Bold = true;
            this.nettoRenditeChart.Legend.Title.Pen.Visible = false;
            this.nettoRenditeChart.Location = new System.Drawing.Point(0, 122);
            this.nettoRenditeChart.Name = "nettoRenditeChart";
            this.nettoRenditeChart.Panel.Bevel.Outer = Steema.TeeChart.Drawing.BevelStyles.None;
            this.nettoRenditeChart.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(236)))), ((int)(((byte)(233)))), ((int)(((byte)(216)))));
            this.nettoRenditeChart.Panning.Allow = Steema.TeeChart.ScrollModes.None;
            this.nettoRenditeChart.Size = new System.Drawing.Size(748, 141);
            this.nettoRenditeChart.TabIndex = 4;
            this.nettoRenditeChart.TabStop = false;
            this.nettoRenditeChart.Tag = "transparent";
            this.nettoRenditeChart.Walls.Back.AutoHide = false;
            this.nettoRenditeChart.Walls.Bottom.AutoHide = false;
            this.nettoRenditeChart.Walls.Left.AutoHide = false;
            this.nettoRenditeChart.Walls.Right.AutoHide = false;
            this.nettoRenditeChart.Zoom.Allow = false;
            // 
            // pnlInteressentEhepartner
            // 
            // 
            // pnlInteressentEhepartner.ClientArea
            // 
            this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbGesamt);
            this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.label3);
            this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbEhepartner);
            this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbInteressent);
            this.pnlInteressentEhepartner.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlInteressentEhepartner.Location = new System.Drawing.Point(0, 98);
            this.pnlInteressentEhepartner.Name = "pnlInteressentEhepartner";
            this.pnlInteressentEhepartner.Size = new System.Drawing.Size(751, 24);
            this.pnlInteressentEhepartner.TabIndex = 5;
            // 
            // rdbGesamt
            // 
            this.rdbGesamt.AutoSize = true;
            this.rdbGesamt.BackColor = System.Drawing.Color.Transparent;
            this.rdbGesamt.Location = new System.Drawing.Point(327, 4);
            this.rdbGesamt.Name = "rdbGesamt";
            this.rdbGesamt.Size = new System.Drawing.Size(61, 17);
            this.rdbGesamt.TabIndex = 6;
            this.rdbGesamt.Tag = "transparent";
            this.rdbGesamt.Text = "Gesamt";
            this.rdbGesamt.UseVisualStyleBackColor = false;
            this.rdbGesamt.CheckedChanged += new System.EventHandler(this.rdbGesamt_CheckedChanged);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(6, 6);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(98, 14);
            this.label3.TabIndex = 3;
            this.label3.Tag = "transparent";
            this.label3.Text = "Anzeige der Werte";
            // 
            // rdbEhepartner
            // 
            this.rdbEhepartner.AutoSize = true;
            this.rdbEhepartner.BackColor = System.Drawing.Color.Transparent;
            this.rdbEhepartner.Location = new System.Drawing.Point(236, 4);
            this.rdbEhepartner.Name = "rdbEhepartner";
            this.rdbEhepartner.Size = new System.Drawing.Size(59, 17);
            this.rdbEhepartner.TabIndex = 5;
            this.rdbEhepartner.Tag = "transparent";
            this.rdbEhepartner.Text = "Partner";
            this.rdbEhepartner.UseVisualStyleBackColor = false;
            this.rdbEhepartner.CheckedChanged += new System.EventHandler(this.rdbEhepartner_CheckedChanged);
            // 
            // rdbInteressent
            // 
            this.rdbInteressent.AutoSize = true;
            this.rdbInteressent.BackColor = System.Drawing.Color.Transparent;
            this.rdbInteressent.Checked = true;
            this.rdbInteressent.Location = new System.Drawing.Point(138, 4);
            this.rdbInteressent.Name = "rdbInteressent";
            this.rdbInteressent.Size = new System.Drawing.Size(77, 17);
            this.rdbInteressent.TabIndex = 4;
            this.rdbInteressent.TabStop = true;
            this.rdbInteressent.Tag = "transparent";
            this.rdbInteressent.Text = "Interessent";
            this.rdbInteressent.UseVisualStyleBackColor = false;
            this.rdbInteressent.CheckedChanged += new System.EventHandler(this.rdbInteressent_CheckedChanged);
            // 
            // NettoRendite
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.pnlInteressentEhepartner);
            this.Controls.Add(this.nettoRenditeChart);
            this.Controls.Add(this.pnlMonatswerte);
            this.Controls.Add(this.pnltop);
            this.Name = "NettoRendite";
            this.Size = new System.Drawing.Size(751, 266);
            this.pnltop.ClientArea.ResumeLayout(false);
            this.pnltop.ClientArea.PerformLayout();
            this.pnltop.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRendite)).EndInit();
            this.pnlMonatswerte.ClientArea.ResumeLayout(false);
            this.pnlMonatswerte.ClientArea.PerformLayout();
            this.pnlMonatswerte.ResumeLayout(false);
            this.pnlInteressentEhepartner.ClientArea.ResumeLayout(false);
            this.pnlInteressentEhepartner.ClientArea.PerformLayout();
            this.pnlInteressentEhepartner.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        public Infragistics.Win.Misc.UltraLabel lblNettoRenditeProdukt;
        private Infragistics.Win.Misc.UltraPanel pnltop;
        public Infragistics.Win.Misc.UltraLabel label1;
        private Components.Input.PercentageInput neNettoRendite;
        private Infragistics.Win.Misc.UltraPanel pnlMonatswerte;
        private Infragistics.Win.Misc.UltraLabel label2;
        private System.Windows.Forms.RadioButton rdbProJahr;
        private System.Windows.Forms.RadioButton rdbProMonat;
        private Steema.TeeChart.TChart nettoRenditeChart;
        private Infragistics.Win.Misc.UltraPanel pnlInteressentEhepartner;
        private Infragistics.Win.Misc.UltraLabel label3;
        private System.Windows.Forms.RadioButton rdbEhepartner;
        private System.Windows.Forms.RadioButton rdbInteressent;
        private System.Windows.Forms.RadioButton rdbGesamt;


    }
}
