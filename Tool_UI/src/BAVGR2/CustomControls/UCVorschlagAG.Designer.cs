namespace Tool_UI.BAVGR2.CustomControls
{
    partial class UCVorschlagAG
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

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
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlGehalt = new Infragistics.Win.Misc.UltraPanel();
            this.naBruttogehalt = new Common_UI.Components.Input.CurrencyInput();
            this.pnlVLAGZuschuss = new Infragistics.Win.Misc.UltraPanel();
            this.naVLUmwandlungArbeitgeberZuschuss = new Common_UI.Components.Input.CurrencyInput();
            this.pnlBAVAGZuschuss = new Infragistics.Win.Misc.UltraPanel();
            this.naArbeitgeberFoerderung = new Common_UI.Components.Input.CurrencyInput();
            this.pnlBAVGesamtbeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.naGesamtsummeSparleistung = new Common_UI.Components.Input.CurrencyInput();
            this.pnlSonstigeBezuegeGB = new Infragistics.Win.Misc.UltraPanel();
            this.naSonstigeBezuegeGB = new Common_UI.Components.Input.CurrencyInput();
            this.pnlSVBrutto = new Infragistics.Win.Misc.UltraPanel();
            this.naSozialpflichtigesBruttogehalt = new Common_UI.Components.Input.CurrencyInput();
            this.pnlRV = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragRV = new Common_UI.Components.Input.CurrencyInput();
            this.pnlAV = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragAV = new Common_UI.Components.Input.CurrencyInput();
            this.pnlKrankversicherung = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragKV = new Common_UI.Components.Input.CurrencyInput();
            this.pnlPflege = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragPV = new Common_UI.Components.Input.CurrencyInput();
            this.pnlSV = new Infragistics.Win.Misc.UltraPanel();
            this.naGesamtSV = new Common_UI.Components.Input.CurrencyInput();
            this.pnlNettobezuege = new Infragistics.Win.Misc.UltraPanel();
            this.naNettobezuege = new Common_UI.Components.Input.CurrencyInput();
            this.pnlPauschal = new Infragistics.Win.Misc.UltraPanel();
            this.naPauschalsteuer = new Common_UI.Components.Input.CurrencyInput();
            this.pnlAGKosten = new Infragistics.Win.Misc.UltraPanel();
            this.naArbeitgeberkosten = new Common_UI.Components.Input.CurrencyInput();
            this.pnlAGErsparnis = new Infragistics.Win.Misc.UltraPanel();
            this.naAGErsparnis = new Common_UI.Components.Input.CurrencyInput();
            this.naBAVArbeitnehmerbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlGehalt.ClientArea.SuspendLayout();
            this.pnlGehalt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBruttogehalt)).BeginInit();
            this.pnlVLAGZuschuss.ClientArea.SuspendLayout();
            this.pnlVLAGZuschuss.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naVLUmwandlungArbeitgeberZuschuss)).BeginInit();
            this.pnlBAVAGZuschuss.ClientArea.SuspendLayout();
            this.pnlBAVAGZuschuss.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naArbeitgeberFoerderung)).BeginInit();
            this.pnlBAVGesamtbeitrag.ClientArea.SuspendLayout();
            this.pnlBAVGesamtbeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtsummeSparleistung)).BeginInit();
            this.pnlSonstigeBezuegeGB.ClientArea.SuspendLayout();
            this.pnlSonstigeBezuegeGB.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeBezuegeGB)).BeginInit();
            this.pnlSVBrutto.ClientArea.SuspendLayout();
            this.pnlSVBrutto.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSozialpflichtigesBruttogehalt)).BeginInit();
            this.pnlRV.ClientArea.SuspendLayout();
            this.pnlRV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragRV)).BeginInit();
            this.pnlAV.ClientArea.SuspendLayout();
            this.pnlAV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragAV)).BeginInit();
            this.pnlKrankversicherung.ClientArea.SuspendLayout();
            this.pnlKrankversicherung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKV)).BeginInit();
            this.pnlPflege.ClientArea.SuspendLayout();
            this.pnlPflege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPV)).BeginInit();
            this.pnlSV.ClientArea.SuspendLayout();
            this.pnlSV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtSV)).BeginInit();
            this.pnlNettobezuege.ClientArea.SuspendLayout();
            this.pnlNettobezuege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naNettobezuege)).BeginInit();
            this.pnlPauschal.ClientArea.SuspendLayout();
            this.pnlPauschal.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naPauschalsteuer)).BeginInit();
            this.pnlAGKosten.ClientArea.SuspendLayout();
            this.pnlAGKosten.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naArbeitgeberkosten)).BeginInit();
            this.pnlAGErsparnis.ClientArea.SuspendLayout();
            this.pnlAGErsparnis.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naAGErsparnis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitnehmerbeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlGehalt);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlVLAGZuschuss);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBAVAGZuschuss);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBAVGesamtbeitrag);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlSonstigeBezuegeGB);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlSVBrutto);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlRV);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlAV);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlKrankversicherung);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPflege);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlSV);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlNettobezuege);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPauschal);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlAGKosten);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlAGErsparnis);
            this.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(107, 402);
            this.flowLayoutPanel1.TabIndex = 68;
            // 
            // pnlGehalt
            // 
            // 
            // pnlGehalt.ClientArea
            // 
            this.pnlGehalt.ClientArea.Controls.Add(this.naBruttogehalt);
            this.pnlGehalt.Location = new System.Drawing.Point(0, 4);
            this.pnlGehalt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlGehalt.Name = "pnlGehalt";
            this.pnlGehalt.Size = new System.Drawing.Size(107, 22);
            this.pnlGehalt.TabIndex = 1;
            // 
            // naBruttogehalt
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBruttogehalt.Appearance = appearance1;
            this.naBruttogehalt.AutoSize = false;
            this.naBruttogehalt.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBruttogehalt.MaskInput = "{currency:-9.2}";
            this.naBruttogehalt.Location = new System.Drawing.Point(10, 0);
            this.naBruttogehalt.Name = "naBruttogehalt";
            this.naBruttogehalt.PromptChar = ' ';
            this.naBruttogehalt.ReadOnly = true;
            this.naBruttogehalt.Size = new System.Drawing.Size(88, 22);
            this.naBruttogehalt.TabIndex = 13;
            this.naBruttogehalt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naBruttogehalt.TabStop = false;
            this.naBruttogehalt.Tag = "inputfieldBoldFont";
            // 
            // pnlVLAGZuschuss
            // 
            // 
            // pnlVLAGZuschuss.ClientArea
            // 
            this.pnlVLAGZuschuss.ClientArea.Controls.Add(this.naVLUmwandlungArbeitgeberZuschuss);
            this.pnlVLAGZuschuss.Location = new System.Drawing.Point(0, 30);
            this.pnlVLAGZuschuss.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlVLAGZuschuss.Name = "pnlVLAGZuschuss";
            this.pnlVLAGZuschuss.Size = new System.Drawing.Size(107, 22);
            this.pnlVLAGZuschuss.TabIndex = 0;
            // 
            // naVLUmwandlungArbeitgeberZuschuss
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naVLUmwandlungArbeitgeberZuschuss.Appearance = appearance2;
            this.naVLUmwandlungArbeitgeberZuschuss.AutoSize = false;
            this.naVLUmwandlungArbeitgeberZuschuss.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVLUmwandlungArbeitgeberZuschuss.MaskInput = "{currency:-9.2}";
            this.naVLUmwandlungArbeitgeberZuschuss.Location = new System.Drawing.Point(10, 0);
            this.naVLUmwandlungArbeitgeberZuschuss.Name = "naVLUmwandlungArbeitgeberZuschuss";
            this.naVLUmwandlungArbeitgeberZuschuss.PromptChar = ' ';
            this.naVLUmwandlungArbeitgeberZuschuss.ReadOnly = true;
            this.naVLUmwandlungArbeitgeberZuschuss.Size = new System.Drawing.Size(88, 22);
            this.naVLUmwandlungArbeitgeberZuschuss.TabIndex = 20;
            this.naVLUmwandlungArbeitgeberZuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naVLUmwandlungArbeitgeberZuschuss.TabStop = false;
            // 
            // pnlBAVAGZuschuss
            // 
            // 
            // pnlBAVAGZuschuss.ClientArea
            // 
            this.pnlBAVAGZuschuss.ClientArea.Controls.Add(this.naArbeitgeberFoerderung);
            this.pnlBAVAGZuschuss.Location = new System.Drawing.Point(0, 56);
            this.pnlBAVAGZuschuss.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlBAVAGZuschuss.Name = "pnlBAVAGZuschuss";
            this.pnlBAVAGZuschuss.Size = new System.Drawing.Size(107, 22);
            this.pnlBAVAGZuschuss.TabIndex = 1;
            // 
            // naArbeitgeberFoerderung
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naArbeitgeberFoerderung.Appearance = appearance3;
            this.naArbeitgeberFoerderung.AutoSize = false;
            this.naArbeitgeberFoerderung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naArbeitgeberFoerderung.MaskInput = "{currency:-9.2}";
            this.naArbeitgeberFoerderung.Location = new System.Drawing.Point(10, 0);
            this.naArbeitgeberFoerderung.Name = "naArbeitgeberFoerderung";
            this.naArbeitgeberFoerderung.PromptChar = ' ';
            this.naArbeitgeberFoerderung.ReadOnly = true;
            this.naArbeitgeberFoerderung.Size = new System.Drawing.Size(88, 22);
            this.naArbeitgeberFoerderung.TabIndex = 24;
            this.naArbeitgeberFoerderung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naArbeitgeberFoerderung.TabStop = false;
            // 
            // pnlBAVGesamtbeitrag
            // 
            // 
            // pnlBAVGesamtbeitrag.ClientArea
            // 
            this.pnlBAVGesamtbeitrag.ClientArea.Controls.Add(this.naGesamtsummeSparleistung);
            this.pnlBAVGesamtbeitrag.Location = new System.Drawing.Point(0, 82);
            this.pnlBAVGesamtbeitrag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlBAVGesamtbeitrag.Name = "pnlBAVGesamtbeitrag";
            this.pnlBAVGesamtbeitrag.Size = new System.Drawing.Size(107, 22);
            this.pnlBAVGesamtbeitrag.TabIndex = 2;
            // 
            // naGesamtsummeSparleistung
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naGesamtsummeSparleistung.Appearance = appearance4;
            this.naGesamtsummeSparleistung.AutoSize = false;
            this.naGesamtsummeSparleistung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naGesamtsummeSparleistung.MaskInput = "{currency:-9.2}";
            this.naGesamtsummeSparleistung.Location = new System.Drawing.Point(10, 0);
            this.naGesamtsummeSparleistung.Name = "naGesamtsummeSparleistung";
            this.naGesamtsummeSparleistung.PromptChar = ' ';
            this.naGesamtsummeSparleistung.ReadOnly = true;
            this.naGesamtsummeSparleistung.Size = new System.Drawing.Size(88, 22);
            this.naGesamtsummeSparleistung.TabIndex = 28;
            this.naGesamtsummeSparleistung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naGesamtsummeSparleistung.TabStop = false;
            // 
            // pnlSonstigeBezuegeGB
            // 
            // 
            // pnlSonstigeBezuegeGB.ClientArea
            // 
            this.pnlSonstigeBezuegeGB.ClientArea.Controls.Add(this.naSonstigeBezuegeGB);
            this.pnlSonstigeBezuegeGB.Location = new System.Drawing.Point(0, 108);
            this.pnlSonstigeBezuegeGB.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlSonstigeBezuegeGB.Name = "pnlSonstigeBezuegeGB";
            this.pnlSonstigeBezuegeGB.Size = new System.Drawing.Size(107, 22);
            this.pnlSonstigeBezuegeGB.TabIndex = 70;
            // 
            // naSonstigeBezuegeGB
            // 
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSonstigeBezuegeGB.Appearance = appearance5;
            this.naSonstigeBezuegeGB.AutoSize = false;
            this.naSonstigeBezuegeGB.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSonstigeBezuegeGB.MaskInput = "{currency:-9.2}";
            this.naSonstigeBezuegeGB.Location = new System.Drawing.Point(10, 0);
            this.naSonstigeBezuegeGB.Name = "naSonstigeBezuegeGB";
            this.naSonstigeBezuegeGB.PromptChar = ' ';
            this.naSonstigeBezuegeGB.ReadOnly = true;
            this.naSonstigeBezuegeGB.Size = new System.Drawing.Size(88, 22);
            this.naSonstigeBezuegeGB.TabIndex = 69;
            this.naSonstigeBezuegeGB.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naSonstigeBezuegeGB.TabStop = false;
            // 
            // pnlSVBrutto
            // 
            // 
            // pnlSVBrutto.ClientArea
            // 
            this.pnlSVBrutto.ClientArea.Controls.Add(this.naSozialpflichtigesBruttogehalt);
            this.pnlSVBrutto.Location = new System.Drawing.Point(0, 134);
            this.pnlSVBrutto.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlSVBrutto.Name = "pnlSVBrutto";
            this.pnlSVBrutto.Size = new System.Drawing.Size(107, 22);
            this.pnlSVBrutto.TabIndex = 3;
            // 
            // naSozialpflichtigesBruttogehalt
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSozialpflichtigesBruttogehalt.Appearance = appearance6;
            this.naSozialpflichtigesBruttogehalt.AutoSize = false;
            this.naSozialpflichtigesBruttogehalt.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSozialpflichtigesBruttogehalt.MaskInput = "{currency:-9.2}";
            this.naSozialpflichtigesBruttogehalt.Location = new System.Drawing.Point(10, 0);
            this.naSozialpflichtigesBruttogehalt.Name = "naSozialpflichtigesBruttogehalt";
            this.naSozialpflichtigesBruttogehalt.PromptChar = ' ';
            this.naSozialpflichtigesBruttogehalt.ReadOnly = true;
            this.naSozialpflichtigesBruttogehalt.Size = new System.Drawing.Size(88, 22);
            this.naSozialpflichtigesBruttogehalt.TabIndex = 32;
            this.naSozialpflichtigesBruttogehalt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naSozialpflichtigesBruttogehalt.TabStop = false;
            this.naSozialpflichtigesBruttogehalt.Tag = "inputfieldBoldFont";
            // 
            // pnlRV
            // 
            // 
            // pnlRV.ClientArea
            // 
            this.pnlRV.ClientArea.Controls.Add(this.naBeitragRV);
            this.pnlRV.Location = new System.Drawing.Point(0, 160);
            this.pnlRV.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlRV.Name = "pnlRV";
            this.pnlRV.Size = new System.Drawing.Size(107, 22);
            this.pnlRV.TabIndex = 4;
            // 
            // naBeitragRV
            // 
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitragRV.Appearance = appearance7;
            this.naBeitragRV.AutoSize = false;
            this.naBeitragRV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragRV.MaskInput = "{currency:-9.2}";
            this.naBeitragRV.Location = new System.Drawing.Point(10, 0);
            this.naBeitragRV.Name = "naBeitragRV";
            this.naBeitragRV.PromptChar = ' ';
            this.naBeitragRV.ReadOnly = true;
            this.naBeitragRV.Size = new System.Drawing.Size(88, 22);
            this.naBeitragRV.TabIndex = 36;
            this.naBeitragRV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naBeitragRV.TabStop = false;
            // 
            // pnlAV
            // 
            // 
            // pnlAV.ClientArea
            // 
            this.pnlAV.ClientArea.Controls.Add(this.naBeitragAV);
            this.pnlAV.Location = new System.Drawing.Point(0, 186);
            this.pnlAV.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlAV.Name = "pnlAV";
            this.pnlAV.Size = new System.Drawing.Size(107, 22);
            this.pnlAV.TabIndex = 56;
            // 
            // naBeitragAV
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitragAV.Appearance = appearance8;
            this.naBeitragAV.AutoSize = false;
            this.naBeitragAV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragAV.MaskInput = "{currency:-9.2}";
            this.naBeitragAV.Location = new System.Drawing.Point(10, 0);
            this.naBeitragAV.Name = "naBeitragAV";
            this.naBeitragAV.PromptChar = ' ';
            this.naBeitragAV.ReadOnly = true;
            this.naBeitragAV.Size = new System.Drawing.Size(88, 22);
            this.naBeitragAV.TabIndex = 40;
            this.naBeitragAV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naBeitragAV.TabStop = false;
            // 
            // pnlKrankversicherung
            // 
            // 
            // pnlKrankversicherung.ClientArea
            // 
            this.pnlKrankversicherung.ClientArea.Controls.Add(this.naBeitragKV);
            this.pnlKrankversicherung.Location = new System.Drawing.Point(0, 212);
            this.pnlKrankversicherung.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlKrankversicherung.Name = "pnlKrankversicherung";
            this.pnlKrankversicherung.Size = new System.Drawing.Size(107, 22);
            this.pnlKrankversicherung.TabIndex = 57;
            // 
            // naBeitragKV
            // 
            appearance9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitragKV.Appearance = appearance9;
            this.naBeitragKV.AutoSize = false;
            this.naBeitragKV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragKV.MaskInput = "{currency:-9.2}";
            this.naBeitragKV.Location = new System.Drawing.Point(10, 0);
            this.naBeitragKV.Name = "naBeitragKV";
            this.naBeitragKV.PromptChar = ' ';
            this.naBeitragKV.ReadOnly = true;
            this.naBeitragKV.Size = new System.Drawing.Size(88, 22);
            this.naBeitragKV.TabIndex = 43;
            this.naBeitragKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naBeitragKV.TabStop = false;
            // 
            // pnlPflege
            // 
            // 
            // pnlPflege.ClientArea
            // 
            this.pnlPflege.ClientArea.Controls.Add(this.naBeitragPV);
            this.pnlPflege.Location = new System.Drawing.Point(0, 238);
            this.pnlPflege.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlPflege.Name = "pnlPflege";
            this.pnlPflege.Size = new System.Drawing.Size(107, 22);
            this.pnlPflege.TabIndex = 70;
            // 
            // naBeitragPV
            // 
            appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitragPV.Appearance = appearance10;
            this.naBeitragPV.AutoSize = false;
            this.naBeitragPV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragPV.MaskInput = "{currency:-9.2}";
            this.naBeitragPV.Location = new System.Drawing.Point(10, 0);
            this.naBeitragPV.Name = "naBeitragPV";
            this.naBeitragPV.PromptChar = ' ';
            this.naBeitragPV.ReadOnly = true;
            this.naBeitragPV.Size = new System.Drawing.Size(88, 22);
            this.naBeitragPV.TabIndex = 52;
            this.naBeitragPV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naBeitragPV.TabStop = false;
            // 
            // pnlSV
            // 
            // 
            // pnlSV.ClientArea
            // 
            this.pnlSV.ClientArea.Controls.Add(this.naGesamtSV);
            this.pnlSV.Location = new System.Drawing.Point(0, 264);
            this.pnlSV.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlSV.Name = "pnlSV";
            this.pnlSV.Size = new System.Drawing.Size(107, 22);
            this.pnlSV.TabIndex = 58;
            // 
            // naGesamtSV
            // 
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naGesamtSV.Appearance = appearance11;
            this.naGesamtSV.AutoSize = false;
            this.naGesamtSV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naGesamtSV.MaskInput = "{currency:-9.2}";
            this.naGesamtSV.Location = new System.Drawing.Point(10, 0);
            this.naGesamtSV.Name = "naGesamtSV";
            this.naGesamtSV.PromptChar = ' ';
            this.naGesamtSV.ReadOnly = true;
            this.naGesamtSV.Size = new System.Drawing.Size(88, 22);
            this.naGesamtSV.TabIndex = 63;
            this.naGesamtSV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naGesamtSV.TabStop = false;
            this.naGesamtSV.Tag = "inputfieldBoldFont";
            // 
            // pnlNettobezuege
            // 
            // 
            // pnlNettobezuege.ClientArea
            // 
            this.pnlNettobezuege.ClientArea.Controls.Add(this.naNettobezuege);
            this.pnlNettobezuege.Location = new System.Drawing.Point(0, 290);
            this.pnlNettobezuege.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlNettobezuege.Name = "pnlNettobezuege";
            this.pnlNettobezuege.Size = new System.Drawing.Size(107, 22);
            this.pnlNettobezuege.TabIndex = 70;
            // 
            // naNettobezuege
            // 
            appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naNettobezuege.Appearance = appearance12;
            this.naNettobezuege.AutoSize = false;
            this.naNettobezuege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naNettobezuege.MaskInput = "{currency:-9.2}";
            this.naNettobezuege.Location = new System.Drawing.Point(10, 0);
            this.naNettobezuege.Name = "naNettobezuege";
            this.naNettobezuege.PromptChar = ' ';
            this.naNettobezuege.ReadOnly = true;
            this.naNettobezuege.Size = new System.Drawing.Size(88, 22);
            this.naNettobezuege.TabIndex = 69;
            this.naNettobezuege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naNettobezuege.TabStop = false;
            // 
            // pnlPauschal
            // 
            // 
            // pnlPauschal.ClientArea
            // 
            this.pnlPauschal.ClientArea.Controls.Add(this.naPauschalsteuer);
            this.pnlPauschal.Location = new System.Drawing.Point(0, 316);
            this.pnlPauschal.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlPauschal.Name = "pnlPauschal";
            this.pnlPauschal.Size = new System.Drawing.Size(107, 22);
            this.pnlPauschal.TabIndex = 59;
            // 
            // naPauschalsteuer
            // 
            appearance13.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naPauschalsteuer.Appearance = appearance13;
            this.naPauschalsteuer.AutoSize = false;
            this.naPauschalsteuer.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naPauschalsteuer.MaskInput = "{currency:-9.2}";
            this.naPauschalsteuer.Location = new System.Drawing.Point(10, 0);
            this.naPauschalsteuer.Name = "naPauschalsteuer";
            this.naPauschalsteuer.PromptChar = ' ';
            this.naPauschalsteuer.ReadOnly = true;
            this.naPauschalsteuer.Size = new System.Drawing.Size(88, 22);
            this.naPauschalsteuer.TabIndex = 63;
            this.naPauschalsteuer.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naPauschalsteuer.TabStop = false;
            // 
            // pnlAGKosten
            // 
            // 
            // pnlAGKosten.ClientArea
            // 
            this.pnlAGKosten.ClientArea.Controls.Add(this.naArbeitgeberkosten);
            this.pnlAGKosten.Location = new System.Drawing.Point(0, 342);
            this.pnlAGKosten.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlAGKosten.Name = "pnlAGKosten";
            this.pnlAGKosten.Size = new System.Drawing.Size(107, 22);
            this.pnlAGKosten.TabIndex = 60;
            // 
            // naArbeitgeberkosten
            // 
            appearance14.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance14.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naArbeitgeberkosten.Appearance = appearance14;
            this.naArbeitgeberkosten.AutoSize = false;
            this.naArbeitgeberkosten.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naArbeitgeberkosten.MaskInput = "{currency:-9.2}";
            this.naArbeitgeberkosten.Location = new System.Drawing.Point(10, 0);
            this.naArbeitgeberkosten.Name = "naArbeitgeberkosten";
            this.naArbeitgeberkosten.PromptChar = ' ';
            this.naArbeitgeberkosten.ReadOnly = true;
            this.naArbeitgeberkosten.Size = new System.Drawing.Size(88, 22);
            this.naArbeitgeberkosten.TabIndex = 68;
            this.naArbeitgeberkosten.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naArbeitgeberkosten.TabStop = false;
            this.naArbeitgeberkosten.Tag = "inputfieldBoldFont";
            // 
            // pnlAGErsparnis
            // 
            // 
            // pnlAGErsparnis.ClientArea
            // 
            this.pnlAGErsparnis.ClientArea.Controls.Add(this.naAGErsparnis);
            this.pnlAGErsparnis.Location = new System.Drawing.Point(0, 368);
            this.pnlAGErsparnis.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlAGErsparnis.Name = "pnlAGErsparnis";
            this.pnlAGErsparnis.Size = new System.Drawing.Size(107, 22);
            this.pnlAGErsparnis.TabIndex = 61;
            // 
            // naAGErsparnis
            // 
            appearance15.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance15.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naAGErsparnis.Appearance = appearance15;
            this.naAGErsparnis.AutoSize = false;
            this.naAGErsparnis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naAGErsparnis.MaskInput = "{currency:-9.2}";
            this.naAGErsparnis.Location = new System.Drawing.Point(10, 0);
            this.naAGErsparnis.Name = "naAGErsparnis";
            this.naAGErsparnis.PromptChar = ' ';
            this.naAGErsparnis.ReadOnly = true;
            this.naAGErsparnis.Size = new System.Drawing.Size(88, 22);
            this.naAGErsparnis.TabIndex = 69;
            this.naAGErsparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naAGErsparnis.TabStop = false;
            this.naAGErsparnis.Tag = "inputfieldBoldFont";
            // 
            // naBAVArbeitnehmerbeitrag
            // 
            appearance16.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance16.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBAVArbeitnehmerbeitrag.Appearance = appearance16;
            this.naBAVArbeitnehmerbeitrag.AutoSize = false;
            this.naBAVArbeitnehmerbeitrag.Location = new System.Drawing.Point(27, 0);
            this.naBAVArbeitnehmerbeitrag.Name = "naBAVArbeitnehmerbeitrag";
            this.naBAVArbeitnehmerbeitrag.PromptChar = ' ';
            this.naBAVArbeitnehmerbeitrag.ReadOnly = true;
            this.naBAVArbeitnehmerbeitrag.Size = new System.Drawing.Size(88, 20);
            this.naBAVArbeitnehmerbeitrag.TabIndex = 26;
            this.naBAVArbeitnehmerbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naBAVArbeitnehmerbeitrag.TabStop = false;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // UCVorschlagAG
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.flowLayoutPanel1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCVorschlagAG";
            this.Size = new System.Drawing.Size(107, 402);
            this.Tag = "transparent";
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlGehalt.ClientArea.ResumeLayout(false);
            this.pnlGehalt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBruttogehalt)).EndInit();
            this.pnlVLAGZuschuss.ClientArea.ResumeLayout(false);
            this.pnlVLAGZuschuss.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naVLUmwandlungArbeitgeberZuschuss)).EndInit();
            this.pnlBAVAGZuschuss.ClientArea.ResumeLayout(false);
            this.pnlBAVAGZuschuss.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naArbeitgeberFoerderung)).EndInit();
            this.pnlBAVGesamtbeitrag.ClientArea.ResumeLayout(false);
            this.pnlBAVGesamtbeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtsummeSparleistung)).EndInit();
            this.pnlSonstigeBezuegeGB.ClientArea.ResumeLayout(false);
            this.pnlSonstigeBezuegeGB.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeBezuegeGB)).EndInit();
            this.pnlSVBrutto.ClientArea.ResumeLayout(false);
            this.pnlSVBrutto.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSozialpflichtigesBruttogehalt)).EndInit();
            this.pnlRV.ClientArea.ResumeLayout(false);
            this.pnlRV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragRV)).EndInit();
            this.pnlAV.ClientArea.ResumeLayout(false);
            this.pnlAV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragAV)).EndInit();
            this.pnlKrankversicherung.ClientArea.ResumeLayout(false);
            this.pnlKrankversicherung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKV)).EndInit();
            this.pnlPflege.ClientArea.ResumeLayout(false);
            this.pnlPflege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPV)).EndInit();
            this.pnlSV.ClientArea.ResumeLayout(false);
            this.pnlSV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtSV)).EndInit();
            this.pnlNettobezuege.ClientArea.ResumeLayout(false);
            this.pnlNettobezuege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naNettobezuege)).EndInit();
            this.pnlPauschal.ClientArea.ResumeLayout(false);
            this.pnlPauschal.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naPauschalsteuer)).EndInit();
            this.pnlAGKosten.ClientArea.ResumeLayout(false);
            this.pnlAGKosten.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naArbeitgeberkosten)).EndInit();
            this.pnlAGErsparnis.ClientArea.ResumeLayout(false);
            this.pnlAGErsparnis.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naAGErsparnis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVArbeitnehmerbeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraPanel pnlGehalt;
        private Common_UI.Components.Input.CurrencyInput naBruttogehalt;
        private Infragistics.Win.Misc.UltraPanel pnlVLAGZuschuss;
        private Infragistics.Win.Misc.UltraPanel pnlBAVAGZuschuss;
        private Infragistics.Win.Misc.UltraPanel pnlSVBrutto;
        private Infragistics.Win.Misc.UltraPanel pnlRV;
        private Infragistics.Win.Misc.UltraPanel pnlAV;
        private Infragistics.Win.Misc.UltraPanel pnlKrankversicherung;
        private Infragistics.Win.Misc.UltraPanel pnlSV;
        private Infragistics.Win.Misc.UltraPanel pnlPauschal;
        private Infragistics.Win.Misc.UltraPanel pnlAGKosten;
        private Infragistics.Win.Misc.UltraPanel pnlAGErsparnis;

        private Infragistics.Win.Misc.UltraPanel pnlPflege;
        private Infragistics.Win.Misc.UltraPanel pnlBAVGesamtbeitrag;
        private Common_UI.Components.Input.CurrencyInput naBAVArbeitnehmerbeitrag;

        private Common_UI.Components.Input.CurrencyInput naVLUmwandlungArbeitgeberZuschuss;
        private Common_UI.Components.Input.CurrencyInput naArbeitgeberFoerderung;
        private Common_UI.Components.Input.CurrencyInput naGesamtsummeSparleistung;
        private Common_UI.Components.Input.CurrencyInput naSozialpflichtigesBruttogehalt;
        private Common_UI.Components.Input.CurrencyInput naBeitragRV;
        private Common_UI.Components.Input.CurrencyInput naBeitragAV;
        private Common_UI.Components.Input.CurrencyInput naBeitragKV;
        private Common_UI.Components.Input.CurrencyInput naBeitragPV;
        private Common_UI.Components.Input.CurrencyInput naGesamtSV;
        private Common_UI.Components.Input.CurrencyInput naPauschalsteuer;
        private Common_UI.Components.Input.CurrencyInput naArbeitgeberkosten;
        private Common_UI.Components.Input.CurrencyInput naAGErsparnis;

        private Infragistics.Win.Misc.UltraPanel pnlSonstigeBezuegeGB;
        private Common_UI.Components.Input.CurrencyInput naSonstigeBezuegeGB;
        private Infragistics.Win.Misc.UltraPanel pnlNettobezuege;
        private Common_UI.Components.Input.CurrencyInput naNettobezuege;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
    }
}
