namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    partial class AnzusetzendeVorsorgeaufwendungen_AEG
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
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.lblVersicherung = new Infragistics.Win.Misc.UltraLabel();
            this.naVersicherung = new Common_UI.Components.Input.CurrencyInput();
            this.panel7 = new Infragistics.Win.Misc.UltraPanel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.naBeitragRentenversicherung = new Common_UI.Components.Input.CurrencyInput();
            this.pnlBasisrente = new Infragistics.Win.Misc.UltraPanel();
            this.lblBasisrente = new Infragistics.Win.Misc.UltraLabel();
            this.naBasisrente = new Common_UI.Components.Input.CurrencyInput();
            this.pnlSonstigeVorsorgeaufwendungen = new Infragistics.Win.Misc.UltraPanel();
            this.panel6 = new Infragistics.Win.Misc.UltraPanel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.naSummeAltersvorsorgebeitraege = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.naAnteilSummeAltersvorsorgebeitraege = new Common_UI.Components.Input.CurrencyInput();
            this.lblAnteilSummeAltersvorsorgebeitraege = new Infragistics.Win.Misc.UltraLabel();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.naArbeitgeberanteil = new Common_UI.Components.Input.CurrencyInput();
            this.lblArbeitgeberanteil = new Infragistics.Win.Misc.UltraLabel();
            this.panel5 = new Infragistics.Win.Misc.UltraPanel();
            this.naAbzugsfaehigeVorsorgeaufwendungen = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naVersicherung)).BeginInit();
            this.panel7.ClientArea.SuspendLayout();
            this.panel7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragRentenversicherung)).BeginInit();
            this.pnlBasisrente.ClientArea.SuspendLayout();
            this.pnlBasisrente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBasisrente)).BeginInit();
            this.pnlSonstigeVorsorgeaufwendungen.ClientArea.SuspendLayout();
            this.pnlSonstigeVorsorgeaufwendungen.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSummeAltersvorsorgebeitraege)).BeginInit();
            this.panel3.ClientArea.SuspendLayout();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naAnteilSummeAltersvorsorgebeitraege)).BeginInit();
            this.panel4.ClientArea.SuspendLayout();
            this.panel4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naArbeitgeberanteil)).BeginInit();
            this.panel5.ClientArea.SuspendLayout();
            this.panel5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigeVorsorgeaufwendungen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.flowLayoutPanel1);
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(524, 209);
            this.groupBox1.TabIndex = 13;
            this.groupBox1.Text = "Abzugsfähige Altersvorsorgeaufwendungen";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel2);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel7);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBasisrente);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlSonstigeVorsorgeaufwendungen);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel1);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel3);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel4);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel5);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(8, 15);
            this.flowLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(514, 188);
            this.flowLayoutPanel1.TabIndex = 13;
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.lblVersicherung);
            this.panel2.ClientArea.Controls.Add(this.naVersicherung);
            this.panel2.Location = new System.Drawing.Point(1, 4);
            this.panel2.Margin = new System.Windows.Forms.Padding(0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(512, 22);
            this.panel2.TabIndex = 20;
            // 
            // lblVersicherung
            // 
            this.lblVersicherung.Location = new System.Drawing.Point(0, 0);
            this.lblVersicherung.Name = "lblVersicherung";
            this.lblVersicherung.Size = new System.Drawing.Size(313, 22);
            this.lblVersicherung.TabIndex = 12;
            this.lblVersicherung.Text = "Beiträge zur gesetzlichen Altersversorgung ";
            // 
            // naVersicherung
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVersicherung.Appearance = appearance1;
            this.naVersicherung.AutoSize = false;
            this.naVersicherung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVersicherung.Location = new System.Drawing.Point(322, 0);
            this.naVersicherung.MaskInput = "{currency:9.0}";
            this.naVersicherung.Name = "naVersicherung";
            this.naVersicherung.PromptChar = ' ';
            this.naVersicherung.ReadOnly = true;
            this.naVersicherung.Size = new System.Drawing.Size(93, 22);
            this.naVersicherung.TabIndex = 10;
            this.naVersicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.naVersicherung.TabStop = false;
            // 
            // panel7
            // 
            // 
            // panel7.ClientArea
            // 
            this.panel7.ClientArea.Controls.Add(this.label2);
            this.panel7.ClientArea.Controls.Add(this.naBeitragRentenversicherung);
            this.panel7.Location = new System.Drawing.Point(1, 30);
            this.panel7.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(512, 22);
            this.panel7.TabIndex = 24;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(313, 22);
            this.label2.TabIndex = 8;
            this.label2.Text = "Arbeitgeberanteil zur gesetzl. Altersversorgung ";
            // 
            // naBeitragRentenversicherung
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragRentenversicherung.Appearance = appearance2;
            this.naBeitragRentenversicherung.AutoSize = false;
            this.naBeitragRentenversicherung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragRentenversicherung.Location = new System.Drawing.Point(322, 0);
            this.naBeitragRentenversicherung.MaskInput = "{currency:9.0}";
            this.naBeitragRentenversicherung.Name = "naBeitragRentenversicherung";
            this.naBeitragRentenversicherung.PromptChar = ' ';
            this.naBeitragRentenversicherung.ReadOnly = true;
            this.naBeitragRentenversicherung.Size = new System.Drawing.Size(93, 22);
            this.naBeitragRentenversicherung.TabIndex = 11;
            this.naBeitragRentenversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.naBeitragRentenversicherung.TabStop = false;
            // 
            // pnlBasisrente
            // 
            // 
            // pnlBasisrente.ClientArea
            // 
            this.pnlBasisrente.ClientArea.Controls.Add(this.lblBasisrente);
            this.pnlBasisrente.ClientArea.Controls.Add(this.naBasisrente);
            this.pnlBasisrente.Location = new System.Drawing.Point(1, 56);
            this.pnlBasisrente.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlBasisrente.Name = "pnlBasisrente";
            this.pnlBasisrente.Size = new System.Drawing.Size(512, 22);
            this.pnlBasisrente.TabIndex = 21;
            // 
            // lblBasisrente
            // 
            this.lblBasisrente.Location = new System.Drawing.Point(0, 0);
            this.lblBasisrente.Name = "lblBasisrente";
            this.lblBasisrente.Size = new System.Drawing.Size(313, 22);
            this.lblBasisrente.TabIndex = 8;
            this.lblBasisrente.Text = "Beiträge zur {0}";
            // 
            // naBasisrente
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBasisrente.Appearance = appearance3;
            this.naBasisrente.AutoSize = false;
            this.naBasisrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBasisrente.Location = new System.Drawing.Point(322, 0);
            this.naBasisrente.MaskInput = "{currency:9.0}";
            this.naBasisrente.Name = "naBasisrente";
            this.naBasisrente.PromptChar = ' ';
            this.naBasisrente.ReadOnly = true;
            this.naBasisrente.Size = new System.Drawing.Size(93, 22);
            this.naBasisrente.TabIndex = 11;
            this.naBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.naBasisrente.TabStop = false;
            // 
            // pnlSonstigeVorsorgeaufwendungen
            // 
            // 
            // pnlSonstigeVorsorgeaufwendungen.ClientArea
            // 
            this.pnlSonstigeVorsorgeaufwendungen.ClientArea.Controls.Add(this.panel6);
            this.pnlSonstigeVorsorgeaufwendungen.Location = new System.Drawing.Point(1, 82);
            this.pnlSonstigeVorsorgeaufwendungen.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlSonstigeVorsorgeaufwendungen.Name = "pnlSonstigeVorsorgeaufwendungen";
            this.pnlSonstigeVorsorgeaufwendungen.Size = new System.Drawing.Size(512, 1);
            this.pnlSonstigeVorsorgeaufwendungen.TabIndex = 17;
            // 
            // panel6
            // 
            this.panel6.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft;
            this.panel6.Location = new System.Drawing.Point(0, 0);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(415, 1);
            this.panel6.TabIndex = 46;
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.naSummeAltersvorsorgebeitraege);
            this.panel1.ClientArea.Controls.Add(this.label1);
            this.panel1.Location = new System.Drawing.Point(1, 87);
            this.panel1.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(512, 22);
            this.panel1.TabIndex = 18;
            // 
            // naSummeAltersvorsorgebeitraege
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSummeAltersvorsorgebeitraege.Appearance = appearance4;
            this.naSummeAltersvorsorgebeitraege.AutoSize = false;
            this.naSummeAltersvorsorgebeitraege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSummeAltersvorsorgebeitraege.Location = new System.Drawing.Point(322, 0);
            this.naSummeAltersvorsorgebeitraege.MaskInput = "{currency:9.0}";
            this.naSummeAltersvorsorgebeitraege.Name = "naSummeAltersvorsorgebeitraege";
            this.naSummeAltersvorsorgebeitraege.PromptChar = ' ';
            this.naSummeAltersvorsorgebeitraege.ReadOnly = true;
            this.naSummeAltersvorsorgebeitraege.Size = new System.Drawing.Size(93, 22);
            this.naSummeAltersvorsorgebeitraege.TabIndex = 12;
            this.naSummeAltersvorsorgebeitraege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.naSummeAltersvorsorgebeitraege.TabStop = false;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(313, 22);
            this.label1.TabIndex = 10;
            this.label1.Text = "Summe Altersvorsorgebeiträge";
            // 
            // panel3
            // 
            // 
            // panel3.ClientArea
            // 
            this.panel3.ClientArea.Controls.Add(this.naAnteilSummeAltersvorsorgebeitraege);
            this.panel3.ClientArea.Controls.Add(this.lblAnteilSummeAltersvorsorgebeitraege);
            this.panel3.Location = new System.Drawing.Point(1, 113);
            this.panel3.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(512, 22);
            this.panel3.TabIndex = 19;
            // 
            // naAnteilSummeAltersvorsorgebeitraege
            // 
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naAnteilSummeAltersvorsorgebeitraege.Appearance = appearance5;
            this.naAnteilSummeAltersvorsorgebeitraege.AutoSize = false;
            this.naAnteilSummeAltersvorsorgebeitraege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naAnteilSummeAltersvorsorgebeitraege.Location = new System.Drawing.Point(322, 0);
            this.naAnteilSummeAltersvorsorgebeitraege.MaskInput = "{currency:9.0}";
            this.naAnteilSummeAltersvorsorgebeitraege.Name = "naAnteilSummeAltersvorsorgebeitraege";
            this.naAnteilSummeAltersvorsorgebeitraege.PromptChar = ' ';
            this.naAnteilSummeAltersvorsorgebeitraege.ReadOnly = true;
            this.naAnteilSummeAltersvorsorgebeitraege.Size = new System.Drawing.Size(93, 22);
            this.naAnteilSummeAltersvorsorgebeitraege.TabIndex = 12;
            this.naAnteilSummeAltersvorsorgebeitraege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.naAnteilSummeAltersvorsorgebeitraege.TabStop = false;
            // 
            // lblAnteilSummeAltersvorsorgebeitraege
            // 
            this.lblAnteilSummeAltersvorsorgebeitraege.Location = new System.Drawing.Point(0, 0);
            this.lblAnteilSummeAltersvorsorgebeitraege.Name = "lblAnteilSummeAltersvorsorgebeitraege";
            this.lblAnteilSummeAltersvorsorgebeitraege.Size = new System.Drawing.Size(313, 22);
            this.lblAnteilSummeAltersvorsorgebeitraege.TabIndex = 10;
            this.lblAnteilSummeAltersvorsorgebeitraege.Text = "davon {0:P0} (max. {1:C0})";
            // 
            // panel4
            // 
            // 
            // panel4.ClientArea
            // 
            this.panel4.ClientArea.Controls.Add(this.naArbeitgeberanteil);
            this.panel4.ClientArea.Controls.Add(this.lblArbeitgeberanteil);
            this.panel4.Location = new System.Drawing.Point(1, 139);
            this.panel4.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(512, 22);
            this.panel4.TabIndex = 22;
            // 
            // naArbeitgeberanteil
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naArbeitgeberanteil.Appearance = appearance6;
            this.naArbeitgeberanteil.AutoSize = false;
            this.naArbeitgeberanteil.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naArbeitgeberanteil.Location = new System.Drawing.Point(322, 0);
            this.naArbeitgeberanteil.MaskInput = "{currency:9.0}";
            this.naArbeitgeberanteil.Name = "naArbeitgeberanteil";
            this.naArbeitgeberanteil.PromptChar = ' ';
            this.naArbeitgeberanteil.ReadOnly = true;
            this.naArbeitgeberanteil.Size = new System.Drawing.Size(93, 22);
            this.naArbeitgeberanteil.TabIndex = 12;
            this.naArbeitgeberanteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.naArbeitgeberanteil.TabStop = false;
            // 
            // lblArbeitgeberanteil
            // 
            this.lblArbeitgeberanteil.Location = new System.Drawing.Point(0, 0);
            this.lblArbeitgeberanteil.Name = "lblArbeitgeberanteil";
            this.lblArbeitgeberanteil.Size = new System.Drawing.Size(313, 22);
            this.lblArbeitgeberanteil.TabIndex = 10;
            this.lblArbeitgeberanteil.Text = "abzüglich Arbeitgeberanteil gesetzl. Altersversorgung";
            // 
            // panel5
            // 
            // 
            // panel5.ClientArea
            // 
            this.panel5.ClientArea.Controls.Add(this.naAbzugsfaehigeVorsorgeaufwendungen);
            this.panel5.ClientArea.Controls.Add(this.label3);
            this.panel5.Location = new System.Drawing.Point(1, 165);
            this.panel5.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(512, 22);
            this.panel5.TabIndex = 23;
            // 
            // naAbzugsfaehigeVorsorgeaufwendungen
            // 
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naAbzugsfaehigeVorsorgeaufwendungen.Appearance = appearance7;
            this.naAbzugsfaehigeVorsorgeaufwendungen.AutoSize = false;
            this.naAbzugsfaehigeVorsorgeaufwendungen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naAbzugsfaehigeVorsorgeaufwendungen.Location = new System.Drawing.Point(417, 0);
            this.naAbzugsfaehigeVorsorgeaufwendungen.MaskInput = "{currency:9.0}";
            this.naAbzugsfaehigeVorsorgeaufwendungen.Name = "naAbzugsfaehigeVorsorgeaufwendungen";
            this.naAbzugsfaehigeVorsorgeaufwendungen.PromptChar = ' ';
            this.naAbzugsfaehigeVorsorgeaufwendungen.ReadOnly = true;
            this.naAbzugsfaehigeVorsorgeaufwendungen.Size = new System.Drawing.Size(93, 22);
            this.naAbzugsfaehigeVorsorgeaufwendungen.TabIndex = 12;
            this.naAbzugsfaehigeVorsorgeaufwendungen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.naAbzugsfaehigeVorsorgeaufwendungen.TabStop = false;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(313, 22);
            this.label3.TabIndex = 10;
            this.label3.Text = "abzugsfähige Altersvorsorgeaufwendungen";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // AnzusetzendeVorsorgeaufwendungen_AEG
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "AnzusetzendeVorsorgeaufwendungen_AEG";
            this.Size = new System.Drawing.Size(527, 211);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naVersicherung)).EndInit();
            this.panel7.ClientArea.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragRentenversicherung)).EndInit();
            this.pnlBasisrente.ClientArea.ResumeLayout(false);
            this.pnlBasisrente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBasisrente)).EndInit();
            this.pnlSonstigeVorsorgeaufwendungen.ClientArea.ResumeLayout(false);
            this.pnlSonstigeVorsorgeaufwendungen.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSummeAltersvorsorgebeitraege)).EndInit();
            this.panel3.ClientArea.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naAnteilSummeAltersvorsorgebeitraege)).EndInit();
            this.panel4.ClientArea.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naArbeitgeberanteil)).EndInit();
            this.panel5.ClientArea.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigeVorsorgeaufwendungen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraLabel lblVersicherung;
        private Common_UI.Components.Input.CurrencyInput naVersicherung;
        private Infragistics.Win.Misc.UltraPanel panel7;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.Components.Input.CurrencyInput naBeitragRentenversicherung;
        private Infragistics.Win.Misc.UltraPanel pnlBasisrente;
        private Infragistics.Win.Misc.UltraLabel lblBasisrente;
        private Common_UI.Components.Input.CurrencyInput naBasisrente;
        private Infragistics.Win.Misc.UltraPanel pnlSonstigeVorsorgeaufwendungen;
        private Infragistics.Win.Misc.UltraPanel panel6;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Common_UI.Components.Input.CurrencyInput naSummeAltersvorsorgebeitraege;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private Common_UI.Components.Input.CurrencyInput naAnteilSummeAltersvorsorgebeitraege;
        private Infragistics.Win.Misc.UltraLabel lblAnteilSummeAltersvorsorgebeitraege;
        private Infragistics.Win.Misc.UltraPanel panel4;
        private Common_UI.Components.Input.CurrencyInput naArbeitgeberanteil;
        private Infragistics.Win.Misc.UltraLabel lblArbeitgeberanteil;
        private Infragistics.Win.Misc.UltraPanel panel5;
        private Common_UI.Components.Input.CurrencyInput naAbzugsfaehigeVorsorgeaufwendungen;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

    }
}
