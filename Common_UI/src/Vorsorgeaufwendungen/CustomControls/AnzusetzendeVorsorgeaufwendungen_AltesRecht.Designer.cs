namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    partial class AnzusetzendeVorsorgeaufwendungen_AltesRecht
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            this.lblVersicherung_VI = new Infragistics.Win.Misc.UltraLabel();
            this.naBasisrente_VI = new Common_UI.Components.Input.CurrencyInput();
            this.naVersicherung_VI = new Common_UI.Components.Input.CurrencyInput();
            this.lblVersicherung_PA = new Infragistics.Win.Misc.UltraLabel();
            this.lblBasisrente_VI = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlBasisrenteVI = new Infragistics.Win.Misc.UltraPanel();
            this.pnlVersicherung_PA = new Infragistics.Win.Misc.UltraPanel();
            this.naVersicherung_PA = new Common_UI.Components.Input.CurrencyInput();
            this.pnlBasisrente_PA = new Infragistics.Win.Misc.UltraPanel();
            this.naBasisrente_PA = new Common_UI.Components.Input.CurrencyInput();
            this.lblBasisrente_PA = new Infragistics.Win.Misc.UltraLabel();
            this.pnlSonstigeVorsorgeaufwendungen = new Infragistics.Win.Misc.UltraPanel();
            this.naSonstigeVorsorgeaufwendungen = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.naBasisrente_VI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVersicherung_VI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            this.pnlBasisrenteVI.ClientArea.SuspendLayout();
            this.pnlBasisrenteVI.SuspendLayout();
            this.pnlVersicherung_PA.ClientArea.SuspendLayout();
            this.pnlVersicherung_PA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naVersicherung_PA)).BeginInit();
            this.pnlBasisrente_PA.ClientArea.SuspendLayout();
            this.pnlBasisrente_PA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBasisrente_PA)).BeginInit();
            this.pnlSonstigeVorsorgeaufwendungen.ClientArea.SuspendLayout();
            this.pnlSonstigeVorsorgeaufwendungen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeVorsorgeaufwendungen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // lblVersicherung_VI
            // 
            this.lblVersicherung_VI.Location = new System.Drawing.Point(0, 0);
            this.lblVersicherung_VI.Name = "lblVersicherung_VI";
            this.lblVersicherung_VI.Size = new System.Drawing.Size(313, 22);
            this.lblVersicherung_VI.TabIndex = 12;
            this.lblVersicherung_VI.Text = "Beiträge {0} (Interessent)";
            // 
            // naBasisrente_VI
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBasisrente_VI.Appearance = appearance1;
            this.naBasisrente_VI.AutoSize = false;
            this.naBasisrente_VI.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naBasisrente_VI.Location = new System.Drawing.Point(322, 0);
            this.naBasisrente_VI.MaskInput = "{currency:9.0}";
            this.naBasisrente_VI.Name = "naBasisrente_VI";
            this.naBasisrente_VI.PromptChar = ' ';
            this.naBasisrente_VI.ReadOnly = true;
            this.naBasisrente_VI.Size = new System.Drawing.Size(93, 22);
            this.naBasisrente_VI.TabIndex = 11;
            this.naBasisrente_VI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBasisrente_VI.TabStop = false;
            // 
            // naVersicherung_VI
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVersicherung_VI.Appearance = appearance2;
            this.naVersicherung_VI.AutoSize = false;
            this.naVersicherung_VI.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naVersicherung_VI.Location = new System.Drawing.Point(322, 0);
            this.naVersicherung_VI.MaskInput = "{currency:9.0}";
            this.naVersicherung_VI.Name = "naVersicherung_VI";
            this.naVersicherung_VI.PromptChar = ' ';
            this.naVersicherung_VI.ReadOnly = true;
            this.naVersicherung_VI.Size = new System.Drawing.Size(93, 22);
            this.naVersicherung_VI.TabIndex = 10;
            this.naVersicherung_VI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVersicherung_VI.TabStop = false;
            // 
            // lblVersicherung_PA
            // 
            this.lblVersicherung_PA.Location = new System.Drawing.Point(0, 0);
            this.lblVersicherung_PA.Name = "lblVersicherung_PA";
            this.lblVersicherung_PA.Size = new System.Drawing.Size(313, 22);
            this.lblVersicherung_PA.TabIndex = 9;
            this.lblVersicherung_PA.Text = "Beiträge {0} (Partner)";
            // 
            // lblBasisrente_VI
            // 
            this.lblBasisrente_VI.Location = new System.Drawing.Point(0, 0);
            this.lblBasisrente_VI.Name = "lblBasisrente_VI";
            this.lblBasisrente_VI.Size = new System.Drawing.Size(313, 22);
            this.lblBasisrente_VI.TabIndex = 8;
            this.lblBasisrente_VI.Text = "Beiträge {0} (Interessent)";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.flowLayoutPanel1);
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(524, 153);
            this.groupBox1.TabIndex = 13;
            this.groupBox1.Text = "Anzusetzende Vorsorgeaufwendungen";
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel2);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBasisrenteVI);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlVersicherung_PA);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBasisrente_PA);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlSonstigeVorsorgeaufwendungen);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(8, 16);
            this.flowLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(510, 130);
            this.flowLayoutPanel1.TabIndex = 13;
            // 
            // panel2
            // 
            this.panel2.ClientArea.Controls.Add(this.lblVersicherung_VI);
            this.panel2.ClientArea.Controls.Add(this.naVersicherung_VI);
            this.panel2.Location = new System.Drawing.Point(0, 4);
            this.panel2.Margin = new System.Windows.Forms.Padding(0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(510, 22);
            this.panel2.TabIndex = 13;
            // 
            // pnlBasisrenteVI
            // 
            this.pnlBasisrenteVI.ClientArea.Controls.Add(this.lblBasisrente_VI);
            this.pnlBasisrenteVI.ClientArea.Controls.Add(this.naBasisrente_VI);
            this.pnlBasisrenteVI.Location = new System.Drawing.Point(0, 30);
            this.pnlBasisrenteVI.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlBasisrenteVI.Name = "pnlBasisrenteVI";
            this.pnlBasisrenteVI.Size = new System.Drawing.Size(510, 22);
            this.pnlBasisrenteVI.TabIndex = 13;
            // 
            // pnlVersicherung_PA
            // 
            this.pnlVersicherung_PA.ClientArea.Controls.Add(this.naVersicherung_PA);
            this.pnlVersicherung_PA.ClientArea.Controls.Add(this.lblVersicherung_PA);
            this.pnlVersicherung_PA.Location = new System.Drawing.Point(0, 56);
            this.pnlVersicherung_PA.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlVersicherung_PA.Name = "pnlVersicherung_PA";
            this.pnlVersicherung_PA.Size = new System.Drawing.Size(510, 22);
            this.pnlVersicherung_PA.TabIndex = 0;
            // 
            // naVersicherung_PA
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVersicherung_PA.Appearance = appearance3;
            this.naVersicherung_PA.AutoSize = false;
            this.naVersicherung_PA.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naVersicherung_PA.Location = new System.Drawing.Point(322, 0);
            this.naVersicherung_PA.MaskInput = "{currency:9.0}";
            this.naVersicherung_PA.Name = "naVersicherung_PA";
            this.naVersicherung_PA.PromptChar = ' ';
            this.naVersicherung_PA.ReadOnly = true;
            this.naVersicherung_PA.Size = new System.Drawing.Size(93, 22);
            this.naVersicherung_PA.TabIndex = 12;
            this.naVersicherung_PA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVersicherung_PA.TabStop = false;
            // 
            // pnlBasisrente_PA
            // 
            this.pnlBasisrente_PA.ClientArea.Controls.Add(this.naBasisrente_PA);
            this.pnlBasisrente_PA.ClientArea.Controls.Add(this.lblBasisrente_PA);
            this.pnlBasisrente_PA.Location = new System.Drawing.Point(0, 82);
            this.pnlBasisrente_PA.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlBasisrente_PA.Name = "pnlBasisrente_PA";
            this.pnlBasisrente_PA.Size = new System.Drawing.Size(510, 22);
            this.pnlBasisrente_PA.TabIndex = 1;
            // 
            // naBasisrente_PA
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBasisrente_PA.Appearance = appearance4;
            this.naBasisrente_PA.AutoSize = false;
            this.naBasisrente_PA.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naBasisrente_PA.Location = new System.Drawing.Point(322, 0);
            this.naBasisrente_PA.MaskInput = "{currency:9.0}";
            this.naBasisrente_PA.Name = "naBasisrente_PA";
            this.naBasisrente_PA.PromptChar = ' ';
            this.naBasisrente_PA.ReadOnly = true;
            this.naBasisrente_PA.Size = new System.Drawing.Size(93, 22);
            this.naBasisrente_PA.TabIndex = 12;
            this.naBasisrente_PA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBasisrente_PA.TabStop = false;
            // 
            // lblBasisrente_PA
            // 
            this.lblBasisrente_PA.Location = new System.Drawing.Point(0, 0);
            this.lblBasisrente_PA.Name = "lblBasisrente_PA";
            this.lblBasisrente_PA.Size = new System.Drawing.Size(313, 22);
            this.lblBasisrente_PA.TabIndex = 10;
            this.lblBasisrente_PA.Text = "Beiträge {0} (Partner)";
            // 
            // pnlSonstigeVorsorgeaufwendungen
            // 
            this.pnlSonstigeVorsorgeaufwendungen.ClientArea.Controls.Add(this.naSonstigeVorsorgeaufwendungen);
            this.pnlSonstigeVorsorgeaufwendungen.ClientArea.Controls.Add(this.label2);
            this.pnlSonstigeVorsorgeaufwendungen.Location = new System.Drawing.Point(0, 108);
            this.pnlSonstigeVorsorgeaufwendungen.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlSonstigeVorsorgeaufwendungen.Name = "pnlSonstigeVorsorgeaufwendungen";
            this.pnlSonstigeVorsorgeaufwendungen.Size = new System.Drawing.Size(510, 22);
            this.pnlSonstigeVorsorgeaufwendungen.TabIndex = 2;
            // 
            // naSonstigeVorsorgeaufwendungen
            // 
            appearance5.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSonstigeVorsorgeaufwendungen.Appearance = appearance5;
            this.naSonstigeVorsorgeaufwendungen.AutoSize = false;
            this.naSonstigeVorsorgeaufwendungen.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naSonstigeVorsorgeaufwendungen.Location = new System.Drawing.Point(322, 0);
            this.naSonstigeVorsorgeaufwendungen.MaskInput = "{currency:9.0}";
            this.naSonstigeVorsorgeaufwendungen.Name = "naSonstigeVorsorgeaufwendungen";
            this.naSonstigeVorsorgeaufwendungen.PromptChar = ' ';
            this.naSonstigeVorsorgeaufwendungen.ReadOnly = true;
            this.naSonstigeVorsorgeaufwendungen.Size = new System.Drawing.Size(93, 22);
            this.naSonstigeVorsorgeaufwendungen.TabIndex = 12;
            this.naSonstigeVorsorgeaufwendungen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSonstigeVorsorgeaufwendungen.TabStop = false;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(313, 22);
            this.label2.TabIndex = 10;
            this.label2.Text = "Beiträge sonstige Vorsorgeaufwendungen";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // AnzusetzendeVorsorgeaufwendungen_AltesRecht
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "AnzusetzendeVorsorgeaufwendungen_AltesRecht";
            this.Size = new System.Drawing.Size(527, 155);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.naBasisrente_VI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVersicherung_VI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.pnlBasisrenteVI.ClientArea.ResumeLayout(false);
            this.pnlBasisrenteVI.ResumeLayout(false);
            this.pnlVersicherung_PA.ClientArea.ResumeLayout(false);
            this.pnlVersicherung_PA.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naVersicherung_PA)).EndInit();
            this.pnlBasisrente_PA.ClientArea.ResumeLayout(false);
            this.pnlBasisrente_PA.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBasisrente_PA)).EndInit();
            this.pnlSonstigeVorsorgeaufwendungen.ClientArea.ResumeLayout(false);
            this.pnlSonstigeVorsorgeaufwendungen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeVorsorgeaufwendungen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel lblVersicherung_VI;
        private Common_UI.Components.Input.CurrencyInput naBasisrente_VI;
        private Common_UI.Components.Input.CurrencyInput naVersicherung_VI;
        private Infragistics.Win.Misc.UltraLabel lblVersicherung_PA;
        private Infragistics.Win.Misc.UltraLabel lblBasisrente_VI;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraPanel pnlVersicherung_PA;
        private Infragistics.Win.Misc.UltraPanel pnlSonstigeVorsorgeaufwendungen;
        private Infragistics.Win.Misc.UltraLabel lblBasisrente_PA;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.Components.Input.CurrencyInput naVersicherung_PA;
        private Common_UI.Components.Input.CurrencyInput naBasisrente_PA;
        private Common_UI.Components.Input.CurrencyInput naSonstigeVorsorgeaufwendungen;
        private Infragistics.Win.Misc.UltraPanel pnlBasisrente_PA;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraPanel pnlBasisrenteVI;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
    }
}
