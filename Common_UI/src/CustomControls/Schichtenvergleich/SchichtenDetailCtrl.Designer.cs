namespace Common_UI.CustomControls.Schichtenvergleich {
    partial class SchichtenDetailCtrl {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            this.lblFrage1 = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblFrage2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFrage3 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFrage4 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFrage5 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFrage6 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFrage7 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.pcbPrivatFrage1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbPrivatFrage2 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbPrivatFrage3 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbPrivatFrage4 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbPrivatFrage5 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbPrivatFrage6 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbPrivatFrage7 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbRiesterFrage1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbRiesterFrage2 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbRiesterFrage3 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbRiesterFrage4 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbRiesterFrage5 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbRiesterFrage6 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbRiesterFrage7 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbbAVFrage1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbbAVFrage2 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbbAVFrage7 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBasisFrage6 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbbAVFrage6 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbbAVFrage5 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBasisFrage5 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbbAVFrage4 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBasisFrage4 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbbAVFrage3 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBasisFrage3 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBasisFrage2 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBasisFrage1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBasisFrage7 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBasisErgebnis = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbbAVErgebnis = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbRiesterErgebnis = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbPrivatErgebnis = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.infoPrivateRente = new Common_UI.ButtonControls.InfoButton();
            this.infoRiester = new Common_UI.ButtonControls.InfoButton();
            this.infoBAV = new Common_UI.ButtonControls.InfoButton();
            this.infoBasisrente = new Common_UI.ButtonControls.InfoButton();
            this.pcbGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBedingtgeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbUngeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlRiester = new Infragistics.Win.Misc.UltraPanel();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.panel5 = new Infragistics.Win.Misc.UltraPanel();
            this.infoGesamtergebnis = new Common_UI.ButtonControls.InfoButton();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.panel1.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            this.pnlRiester.ClientArea.SuspendLayout();
            this.pnlRiester.SuspendLayout();
            this.panel4.ClientArea.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel5.ClientArea.SuspendLayout();
            this.panel5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // lblFrage1
            // 
            this.lblFrage1.Location = new System.Drawing.Point(6, 50);
            this.lblFrage1.Name = "lblFrage1";
            this.lblFrage1.Size = new System.Drawing.Size(243, 40);
            this.lblFrage1.TabIndex = 11;
            this.lblFrage1.Text = "bevorzugte Leistung im\r\nRuhestand";
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(6, 361);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(754, 1);
            this.panel1.TabIndex = 106;
            // 
            // lblFrage2
            // 
            this.lblFrage2.Location = new System.Drawing.Point(6, 94);
            this.lblFrage2.Name = "lblFrage2";
            this.lblFrage2.Size = new System.Drawing.Size(243, 40);
            this.lblFrage2.TabIndex = 107;
            this.lblFrage2.Text = "Kapitalrückfluss im Todesfall";
            // 
            // lblFrage3
            // 
            this.lblFrage3.Location = new System.Drawing.Point(6, 138);
            this.lblFrage3.Name = "lblFrage3";
            this.lblFrage3.Size = new System.Drawing.Size(243, 40);
            this.lblFrage3.TabIndex = 108;
            this.lblFrage3.Text = "Vererbbarkeit außerhalb\r\ndes Familienkreises";
            // 
            // lblFrage4
            // 
            this.lblFrage4.Location = new System.Drawing.Point(6, 182);
            this.lblFrage4.Name = "lblFrage4";
            this.lblFrage4.Size = new System.Drawing.Size(243, 40);
            this.lblFrage4.TabIndex = 109;
            this.lblFrage4.Text = "vorzeitige freie Verfügbarkeit";
            // 
            // lblFrage5
            // 
            this.lblFrage5.Location = new System.Drawing.Point(6, 226);
            this.lblFrage5.Name = "lblFrage5";
            this.lblFrage5.Size = new System.Drawing.Size(243, 40);
            this.lblFrage5.TabIndex = 110;
            this.lblFrage5.Text = "Schutz der Altersvorsorge\r\nbei Arbeitslosigkeit";
            // 
            // lblFrage6
            // 
            this.lblFrage6.Location = new System.Drawing.Point(6, 270);
            this.lblFrage6.Name = "lblFrage6";
            this.lblFrage6.Size = new System.Drawing.Size(243, 40);
            this.lblFrage6.TabIndex = 111;
            this.lblFrage6.Text = "staatliche Förderungen nutzen";
            // 
            // lblFrage7
            // 
            this.lblFrage7.Location = new System.Drawing.Point(6, 314);
            this.lblFrage7.Name = "lblFrage7";
            this.lblFrage7.Size = new System.Drawing.Size(243, 40);
            this.lblFrage7.TabIndex = 112;
            this.lblFrage7.Text = "Altersvorsorge unabhängig\r\nvom Arbeitgeber";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(6, 371);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(117, 24);
            this.label8.TabIndex = 113;
            this.label8.Text = "Gesamtergebnis";
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(21, 8);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(116, 22);
            this.label9.TabIndex = 114;
            this.label9.Text = "Private Versorgung";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(31, 8);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(95, 22);
            this.label10.TabIndex = 115;
            this.label10.Text = "Riester-Rente";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(48, 8);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(57, 22);
            this.label11.TabIndex = 116;
            this.label11.Text = "bAV";
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(38, 8);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(82, 22);
            this.label12.TabIndex = 117;
            this.label12.Text = "Basisrente";
            // 
            // pcbPrivatFrage1
            // 
            this.pcbPrivatFrage1.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbPrivatFrage1.Location = new System.Drawing.Point(55, 56);
            this.pcbPrivatFrage1.Name = "pcbPrivatFrage1";
            this.pcbPrivatFrage1.Size = new System.Drawing.Size(24, 24);
            this.pcbPrivatFrage1.TabIndex = 118;
            // 
            // pcbPrivatFrage2
            // 
            this.pcbPrivatFrage2.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbPrivatFrage2.Location = new System.Drawing.Point(55, 100);
            this.pcbPrivatFrage2.Name = "pcbPrivatFrage2";
            this.pcbPrivatFrage2.Size = new System.Drawing.Size(24, 24);
            this.pcbPrivatFrage2.TabIndex = 119;
            // 
            // pcbPrivatFrage3
            // 
            this.pcbPrivatFrage3.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbPrivatFrage3.Location = new System.Drawing.Point(55, 144);
            this.pcbPrivatFrage3.Name = "pcbPrivatFrage3";
            this.pcbPrivatFrage3.Size = new System.Drawing.Size(24, 24);
            this.pcbPrivatFrage3.TabIndex = 120;
            // 
            // pcbPrivatFrage4
            // 
            this.pcbPrivatFrage4.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbPrivatFrage4.Location = new System.Drawing.Point(55, 188);
            this.pcbPrivatFrage4.Name = "pcbPrivatFrage4";
            this.pcbPrivatFrage4.Size = new System.Drawing.Size(24, 24);
            this.pcbPrivatFrage4.TabIndex = 121;
            // 
            // pcbPrivatFrage5
            // 
            this.pcbPrivatFrage5.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbPrivatFrage5.Location = new System.Drawing.Point(55, 232);
            this.pcbPrivatFrage5.Name = "pcbPrivatFrage5";
            this.pcbPrivatFrage5.Size = new System.Drawing.Size(24, 24);
            this.pcbPrivatFrage5.TabIndex = 122;
            // 
            // pcbPrivatFrage6
            // 
            this.pcbPrivatFrage6.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbPrivatFrage6.Location = new System.Drawing.Point(55, 276);
            this.pcbPrivatFrage6.Name = "pcbPrivatFrage6";
            this.pcbPrivatFrage6.Size = new System.Drawing.Size(24, 24);
            this.pcbPrivatFrage6.TabIndex = 123;
            // 
            // pcbPrivatFrage7
            // 
            this.pcbPrivatFrage7.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbPrivatFrage7.Location = new System.Drawing.Point(55, 320);
            this.pcbPrivatFrage7.Name = "pcbPrivatFrage7";
            this.pcbPrivatFrage7.Size = new System.Drawing.Size(24, 24);
            this.pcbPrivatFrage7.TabIndex = 124;
            // 
            // pcbRiesterFrage1
            // 
            this.pcbRiesterFrage1.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbRiesterFrage1.Location = new System.Drawing.Point(53, 56);
            this.pcbRiesterFrage1.Name = "pcbRiesterFrage1";
            this.pcbRiesterFrage1.Size = new System.Drawing.Size(24, 24);
            this.pcbRiesterFrage1.TabIndex = 125;
            // 
            // pcbRiesterFrage2
            // 
            this.pcbRiesterFrage2.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbRiesterFrage2.Location = new System.Drawing.Point(53, 100);
            this.pcbRiesterFrage2.Name = "pcbRiesterFrage2";
            this.pcbRiesterFrage2.Size = new System.Drawing.Size(24, 24);
            this.pcbRiesterFrage2.TabIndex = 126;
            // 
            // pcbRiesterFrage3
            // 
            this.pcbRiesterFrage3.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbRiesterFrage3.Location = new System.Drawing.Point(53, 144);
            this.pcbRiesterFrage3.Name = "pcbRiesterFrage3";
            this.pcbRiesterFrage3.Size = new System.Drawing.Size(24, 24);
            this.pcbRiesterFrage3.TabIndex = 127;
            // 
            // pcbRiesterFrage4
            // 
            this.pcbRiesterFrage4.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbRiesterFrage4.Location = new System.Drawing.Point(53, 188);
            this.pcbRiesterFrage4.Name = "pcbRiesterFrage4";
            this.pcbRiesterFrage4.Size = new System.Drawing.Size(24, 24);
            this.pcbRiesterFrage4.TabIndex = 128;
            // 
            // pcbRiesterFrage5
            // 
            this.pcbRiesterFrage5.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbRiesterFrage5.Location = new System.Drawing.Point(53, 232);
            this.pcbRiesterFrage5.Name = "pcbRiesterFrage5";
            this.pcbRiesterFrage5.Size = new System.Drawing.Size(24, 24);
            this.pcbRiesterFrage5.TabIndex = 129;
            // 
            // pcbRiesterFrage6
            // 
            this.pcbRiesterFrage6.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbRiesterFrage6.Location = new System.Drawing.Point(53, 276);
            this.pcbRiesterFrage6.Name = "pcbRiesterFrage6";
            this.pcbRiesterFrage6.Size = new System.Drawing.Size(24, 24);
            this.pcbRiesterFrage6.TabIndex = 130;
            // 
            // pcbRiesterFrage7
            // 
            this.pcbRiesterFrage7.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbRiesterFrage7.Location = new System.Drawing.Point(53, 320);
            this.pcbRiesterFrage7.Name = "pcbRiesterFrage7";
            this.pcbRiesterFrage7.Size = new System.Drawing.Size(24, 24);
            this.pcbRiesterFrage7.TabIndex = 131;
            // 
            // pcbbAVFrage1
            // 
            this.pcbbAVFrage1.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbbAVFrage1.Location = new System.Drawing.Point(50, 56);
            this.pcbbAVFrage1.Name = "pcbbAVFrage1";
            this.pcbbAVFrage1.Size = new System.Drawing.Size(24, 24);
            this.pcbbAVFrage1.TabIndex = 132;
            // 
            // pcbbAVFrage2
            // 
            this.pcbbAVFrage2.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbbAVFrage2.Location = new System.Drawing.Point(50, 100);
            this.pcbbAVFrage2.Name = "pcbbAVFrage2";
            this.pcbbAVFrage2.Size = new System.Drawing.Size(24, 24);
            this.pcbbAVFrage2.TabIndex = 133;
            // 
            // pcbbAVFrage7
            // 
            this.pcbbAVFrage7.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbbAVFrage7.Location = new System.Drawing.Point(50, 320);
            this.pcbbAVFrage7.Name = "pcbbAVFrage7";
            this.pcbbAVFrage7.Size = new System.Drawing.Size(24, 24);
            this.pcbbAVFrage7.TabIndex = 134;
            // 
            // pcbBasisFrage6
            // 
            this.pcbBasisFrage6.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBasisFrage6.Location = new System.Drawing.Point(53, 276);
            this.pcbBasisFrage6.Name = "pcbBasisFrage6";
            this.pcbBasisFrage6.Size = new System.Drawing.Size(24, 24);
            this.pcbBasisFrage6.TabIndex = 135;
            // 
            // pcbbAVFrage6
            // 
            this.pcbbAVFrage6.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbbAVFrage6.Location = new System.Drawing.Point(50, 276);
            this.pcbbAVFrage6.Name = "pcbbAVFrage6";
            this.pcbbAVFrage6.Size = new System.Drawing.Size(24, 24);
            this.pcbbAVFrage6.TabIndex = 136;
            // 
            // pcbbAVFrage5
            // 
            this.pcbbAVFrage5.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbbAVFrage5.Location = new System.Drawing.Point(50, 232);
            this.pcbbAVFrage5.Name = "pcbbAVFrage5";
            this.pcbbAVFrage5.Size = new System.Drawing.Size(24, 24);
            this.pcbbAVFrage5.TabIndex = 137;
            // 
            // pcbBasisFrage5
            // 
            this.pcbBasisFrage5.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBasisFrage5.Location = new System.Drawing.Point(53, 232);
            this.pcbBasisFrage5.Name = "pcbBasisFrage5";
            this.pcbBasisFrage5.Size = new System.Drawing.Size(24, 24);
            this.pcbBasisFrage5.TabIndex = 138;
            // 
            // pcbbAVFrage4
            // 
            this.pcbbAVFrage4.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbbAVFrage4.Location = new System.Drawing.Point(50, 188);
            this.pcbbAVFrage4.Name = "pcbbAVFrage4";
            this.pcbbAVFrage4.Size = new System.Drawing.Size(24, 24);
            this.pcbbAVFrage4.TabIndex = 139;
            // 
            // pcbBasisFrage4
            // 
            this.pcbBasisFrage4.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBasisFrage4.Location = new System.Drawing.Point(53, 188);
            this.pcbBasisFrage4.Name = "pcbBasisFrage4";
            this.pcbBasisFrage4.Size = new System.Drawing.Size(24, 24);
            this.pcbBasisFrage4.TabIndex = 140;
            // 
            // pcbbAVFrage3
            // 
            this.pcbbAVFrage3.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbbAVFrage3.Location = new System.Drawing.Point(50, 144);
            this.pcbbAVFrage3.Name = "pcbbAVFrage3";
            this.pcbbAVFrage3.Size = new System.Drawing.Size(24, 24);
            this.pcbbAVFrage3.TabIndex = 141;
            // 
            // pcbBasisFrage3
            // 
            this.pcbBasisFrage3.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBasisFrage3.Location = new System.Drawing.Point(53, 144);
            this.pcbBasisFrage3.Name = "pcbBasisFrage3";
            this.pcbBasisFrage3.Size = new System.Drawing.Size(24, 24);
            this.pcbBasisFrage3.TabIndex = 142;
            // 
            // pcbBasisFrage2
            // 
            this.pcbBasisFrage2.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBasisFrage2.Location = new System.Drawing.Point(53, 100);
            this.pcbBasisFrage2.Name = "pcbBasisFrage2";
            this.pcbBasisFrage2.Size = new System.Drawing.Size(24, 24);
            this.pcbBasisFrage2.TabIndex = 143;
            // 
            // pcbBasisFrage1
            // 
            this.pcbBasisFrage1.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBasisFrage1.Location = new System.Drawing.Point(53, 56);
            this.pcbBasisFrage1.Name = "pcbBasisFrage1";
            this.pcbBasisFrage1.Size = new System.Drawing.Size(24, 24);
            this.pcbBasisFrage1.TabIndex = 144;
            // 
            // pcbBasisFrage7
            // 
            this.pcbBasisFrage7.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBasisFrage7.Location = new System.Drawing.Point(53, 320);
            this.pcbBasisFrage7.Name = "pcbBasisFrage7";
            this.pcbBasisFrage7.Size = new System.Drawing.Size(24, 24);
            this.pcbBasisFrage7.TabIndex = 145;
            // 
            // pcbBasisErgebnis
            // 
            this.pcbBasisErgebnis.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBasisErgebnis.Location = new System.Drawing.Point(53, 370);
            this.pcbBasisErgebnis.Name = "pcbBasisErgebnis";
            this.pcbBasisErgebnis.Size = new System.Drawing.Size(24, 24);
            this.pcbBasisErgebnis.TabIndex = 146;
            // 
            // pcbbAVErgebnis
            // 
            this.pcbbAVErgebnis.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbbAVErgebnis.Location = new System.Drawing.Point(50, 370);
            this.pcbbAVErgebnis.Name = "pcbbAVErgebnis";
            this.pcbbAVErgebnis.Size = new System.Drawing.Size(24, 24);
            this.pcbbAVErgebnis.TabIndex = 147;
            // 
            // pcbRiesterErgebnis
            // 
            this.pcbRiesterErgebnis.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbRiesterErgebnis.Location = new System.Drawing.Point(53, 370);
            this.pcbRiesterErgebnis.Name = "pcbRiesterErgebnis";
            this.pcbRiesterErgebnis.Size = new System.Drawing.Size(24, 24);
            this.pcbRiesterErgebnis.TabIndex = 148;
            // 
            // pcbPrivatErgebnis
            // 
            this.pcbPrivatErgebnis.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbPrivatErgebnis.Location = new System.Drawing.Point(55, 370);
            this.pcbPrivatErgebnis.Name = "pcbPrivatErgebnis";
            this.pcbPrivatErgebnis.Size = new System.Drawing.Size(24, 24);
            this.pcbPrivatErgebnis.TabIndex = 149;
            // 
            // infoPrivateRente
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoPrivateRente.Appearance = appearance1;
            this.infoPrivateRente.BackColorInternal = System.Drawing.Color.Red;
            this.infoPrivateRente.ForeColor = System.Drawing.Color.Red;
            this.infoPrivateRente.Location = new System.Drawing.Point(0, 8);
            this.infoPrivateRente.Name = "infoPrivateRente";
            this.infoPrivateRente.Size = new System.Drawing.Size(22, 22);
            this.infoPrivateRente.TabIndex = 150;
            this.infoPrivateRente.TabStop = false;
            this.infoPrivateRente.Tag = "infoButton";
            this.infoPrivateRente.Click += new System.EventHandler(this.infoPrivateRente_Click);
            // 
            // infoRiester
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.infoRiester.Appearance = appearance2;
            this.infoRiester.BackColorInternal = System.Drawing.Color.Red;
            this.infoRiester.ForeColor = System.Drawing.Color.Red;
            this.infoRiester.Location = new System.Drawing.Point(5, 8);
            this.infoRiester.Name = "infoRiester";
            this.infoRiester.Size = new System.Drawing.Size(22, 22);
            this.infoRiester.TabIndex = 151;
            this.infoRiester.TabStop = false;
            this.infoRiester.Tag = "infoButton";
            this.infoRiester.Click += new System.EventHandler(this.infoRiester_Click);
            // 
            // infoBAV
            // 
            appearance3.BackColor = System.Drawing.Color.Red;
            appearance3.ForeColor = System.Drawing.Color.Red;
            this.infoBAV.Appearance = appearance3;
            this.infoBAV.BackColorInternal = System.Drawing.Color.Red;
            this.infoBAV.ForeColor = System.Drawing.Color.Red;
            this.infoBAV.Location = new System.Drawing.Point(20, 8);
            this.infoBAV.Name = "infoBAV";
            this.infoBAV.Size = new System.Drawing.Size(22, 22);
            this.infoBAV.TabIndex = 152;
            this.infoBAV.TabStop = false;
            this.infoBAV.Tag = "infoButton";
            this.infoBAV.Click += new System.EventHandler(this.infoBAV_Click);
            // 
            // infoBasisrente
            // 
            appearance4.BackColor = System.Drawing.Color.Red;
            appearance4.ForeColor = System.Drawing.Color.Red;
            this.infoBasisrente.Appearance = appearance4;
            this.infoBasisrente.BackColorInternal = System.Drawing.Color.Red;
            this.infoBasisrente.ForeColor = System.Drawing.Color.Red;
            this.infoBasisrente.Location = new System.Drawing.Point(10, 8);
            this.infoBasisrente.Name = "infoBasisrente";
            this.infoBasisrente.Size = new System.Drawing.Size(22, 22);
            this.infoBasisrente.TabIndex = 153;
            this.infoBasisrente.TabStop = false;
            this.infoBasisrente.Tag = "infoButton";
            this.infoBasisrente.Click += new System.EventHandler(this.infoBasisrente_Click);
            // 
            // pcbGeeignet
            // 
            this.pcbGeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbGeeignet.Location = new System.Drawing.Point(9, 504);
            this.pcbGeeignet.Name = "pcbGeeignet";
            this.pcbGeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbGeeignet.TabIndex = 156;
            // 
            // pcbBedingtgeeignet
            // 
            this.pcbBedingtgeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBedingtgeeignet.Location = new System.Drawing.Point(9, 472);
            this.pcbBedingtgeeignet.Name = "pcbBedingtgeeignet";
            this.pcbBedingtgeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbBedingtgeeignet.TabIndex = 155;
            // 
            // pcbUngeeignet
            // 
            this.pcbUngeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbUngeeignet.Location = new System.Drawing.Point(9, 439);
            this.pcbUngeeignet.Name = "pcbUngeeignet";
            this.pcbUngeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbUngeeignet.TabIndex = 154;
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(53, 502);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(206, 24);
            this.label13.TabIndex = 159;
            this.label13.Text = "empfehlenswert";
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(53, 470);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(206, 24);
            this.label14.TabIndex = 158;
            this.label14.Text = "eingeschränkt empfehlenswert";
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(53, 437);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(206, 24);
            this.label15.TabIndex = 157;
            this.label15.Text = "nicht empfehlenswert";
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(387, 460);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(352, 54);
            this.lblHinweis.TabIndex = 175;
            this.lblHinweis.Text = "Bitte beantworten Sie alle Fragen zu den Anlagewünschen, damit eine Empfehlung a" +
    "usgesprochen werden kann.";
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel2);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlRiester);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel4);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel5);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(226, 3);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(545, 426);
            this.flowLayoutPanel1.TabIndex = 176;
            // 
            // panel2
            // 
            this.panel2.ClientArea.Controls.Add(this.label9);
            this.panel2.ClientArea.Controls.Add(this.pcbPrivatFrage1);
            this.panel2.ClientArea.Controls.Add(this.pcbPrivatFrage2);
            this.panel2.ClientArea.Controls.Add(this.pcbPrivatFrage3);
            this.panel2.ClientArea.Controls.Add(this.pcbPrivatFrage4);
            this.panel2.ClientArea.Controls.Add(this.pcbPrivatFrage5);
            this.panel2.ClientArea.Controls.Add(this.pcbPrivatFrage6);
            this.panel2.ClientArea.Controls.Add(this.pcbPrivatFrage7);
            this.panel2.ClientArea.Controls.Add(this.pcbPrivatErgebnis);
            this.panel2.ClientArea.Controls.Add(this.infoPrivateRente);
            this.panel2.Location = new System.Drawing.Point(5, 0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(135, 420);
            this.panel2.TabIndex = 177;
            // 
            // pnlRiester
            // 
            this.pnlRiester.ClientArea.Controls.Add(this.infoRiester);
            this.pnlRiester.ClientArea.Controls.Add(this.label10);
            this.pnlRiester.ClientArea.Controls.Add(this.pcbRiesterFrage1);
            this.pnlRiester.ClientArea.Controls.Add(this.pcbRiesterFrage2);
            this.pnlRiester.ClientArea.Controls.Add(this.pcbRiesterFrage3);
            this.pnlRiester.ClientArea.Controls.Add(this.pcbRiesterFrage4);
            this.pnlRiester.ClientArea.Controls.Add(this.pcbRiesterFrage5);
            this.pnlRiester.ClientArea.Controls.Add(this.pcbRiesterFrage6);
            this.pnlRiester.ClientArea.Controls.Add(this.pcbRiesterFrage7);
            this.pnlRiester.ClientArea.Controls.Add(this.pcbRiesterErgebnis);
            this.pnlRiester.Location = new System.Drawing.Point(145, 0);
            this.pnlRiester.Name = "pnlRiester";
            this.pnlRiester.Size = new System.Drawing.Size(130, 420);
            this.pnlRiester.TabIndex = 178;
            // 
            // panel4
            // 
            this.panel4.ClientArea.Controls.Add(this.infoBAV);
            this.panel4.ClientArea.Controls.Add(this.label11);
            this.panel4.ClientArea.Controls.Add(this.pcbbAVFrage1);
            this.panel4.ClientArea.Controls.Add(this.pcbbAVFrage2);
            this.panel4.ClientArea.Controls.Add(this.pcbbAVFrage7);
            this.panel4.ClientArea.Controls.Add(this.pcbbAVFrage6);
            this.panel4.ClientArea.Controls.Add(this.pcbbAVFrage5);
            this.panel4.ClientArea.Controls.Add(this.pcbbAVFrage4);
            this.panel4.ClientArea.Controls.Add(this.pcbbAVFrage3);
            this.panel4.ClientArea.Controls.Add(this.pcbbAVErgebnis);
            this.panel4.Location = new System.Drawing.Point(280, 0);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(125, 420);
            this.panel4.TabIndex = 179;
            // 
            // panel5
            // 
            this.panel5.ClientArea.Controls.Add(this.infoBasisrente);
            this.panel5.ClientArea.Controls.Add(this.label12);
            this.panel5.ClientArea.Controls.Add(this.pcbBasisFrage6);
            this.panel5.ClientArea.Controls.Add(this.pcbBasisFrage5);
            this.panel5.ClientArea.Controls.Add(this.pcbBasisFrage4);
            this.panel5.ClientArea.Controls.Add(this.pcbBasisFrage3);
            this.panel5.ClientArea.Controls.Add(this.pcbBasisFrage2);
            this.panel5.ClientArea.Controls.Add(this.pcbBasisFrage1);
            this.panel5.ClientArea.Controls.Add(this.pcbBasisFrage7);
            this.panel5.ClientArea.Controls.Add(this.pcbBasisErgebnis);
            this.panel5.Location = new System.Drawing.Point(410, 0);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(130, 420);
            this.panel5.TabIndex = 180;
            // 
            // infoGesamtergebnis
            // 
            appearance5.BackColor = System.Drawing.Color.Red;
            appearance5.ForeColor = System.Drawing.Color.Red;
            this.infoGesamtergebnis.Appearance = appearance5;
            this.infoGesamtergebnis.BackColorInternal = System.Drawing.Color.Red;
            this.infoGesamtergebnis.ForeColor = System.Drawing.Color.Red;
            this.infoGesamtergebnis.Location = new System.Drawing.Point(130, 371);
            this.infoGesamtergebnis.Name = "infoGesamtergebnis";
            this.infoGesamtergebnis.Size = new System.Drawing.Size(22, 22);
            this.infoGesamtergebnis.TabIndex = 151;
            this.infoGesamtergebnis.TabStop = false;
            this.infoGesamtergebnis.Tag = "infoButton";
            this.infoGesamtergebnis.Click += new System.EventHandler(this.infoGesamtergebnis_Click);
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 0;
            // 
            // SchichtenDetailCtrl
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblFrage7);
            this.Controls.Add(this.lblFrage6);
            this.Controls.Add(this.lblFrage5);
            this.Controls.Add(this.lblFrage4);
            this.Controls.Add(this.lblFrage3);
            this.Controls.Add(this.lblFrage2);
            this.Controls.Add(this.lblFrage1);
            this.Controls.Add(this.infoGesamtergebnis);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.flowLayoutPanel1);
            this.Controls.Add(this.lblHinweis);
            this.Controls.Add(this.label13);
            this.Controls.Add(this.label14);
            this.Controls.Add(this.label15);
            this.Controls.Add(this.pcbGeeignet);
            this.Controls.Add(this.pcbBedingtgeeignet);
            this.Controls.Add(this.pcbUngeeignet);
            this.Controls.Add(this.label8);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "SchichtenDetailCtrl";
            this.Size = new System.Drawing.Size(799, 539);
            this.Tag = "transparent";
            this.panel1.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.pnlRiester.ClientArea.ResumeLayout(false);
            this.pnlRiester.ResumeLayout(false);
            this.panel4.ClientArea.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            this.panel5.ClientArea.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Infragistics.Win.Misc.UltraLabel label11;
        private Infragistics.Win.Misc.UltraLabel label12;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbPrivatFrage1;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbPrivatFrage2;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbPrivatFrage3;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbPrivatFrage4;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbPrivatFrage5;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbPrivatFrage6;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbPrivatFrage7;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbRiesterFrage1;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbRiesterFrage2;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbRiesterFrage3;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbRiesterFrage4;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbRiesterFrage5;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbRiesterFrage6;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbRiesterFrage7;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbbAVFrage1;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbbAVFrage2;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbbAVFrage7;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBasisFrage6;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbbAVFrage6;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbbAVFrage5;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBasisFrage5;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbbAVFrage4;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBasisFrage4;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbbAVFrage3;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBasisFrage3;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBasisFrage2;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBasisFrage1;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBasisFrage7;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBasisErgebnis;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbbAVErgebnis;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbRiesterErgebnis;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbPrivatErgebnis;
        private Common_UI.ButtonControls.InfoButton infoPrivateRente;
        private Common_UI.ButtonControls.InfoButton infoRiester;
        private Common_UI.ButtonControls.InfoButton infoBAV;
        private Common_UI.ButtonControls.InfoButton infoBasisrente;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbGeeignet;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBedingtgeeignet;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbUngeeignet;
        private Infragistics.Win.Misc.UltraLabel label13;
        private Infragistics.Win.Misc.UltraLabel label14;
        private Infragistics.Win.Misc.UltraLabel label15;
        protected Infragistics.Win.Misc.UltraLabel lblHinweis;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraPanel pnlRiester;
        private Infragistics.Win.Misc.UltraPanel panel4;
        private Infragistics.Win.Misc.UltraPanel panel5;
        protected Infragistics.Win.Misc.UltraLabel lblFrage1;
        protected Infragistics.Win.Misc.UltraLabel lblFrage2;
        protected Infragistics.Win.Misc.UltraLabel lblFrage3;
        protected Infragistics.Win.Misc.UltraLabel lblFrage4;
        protected Infragistics.Win.Misc.UltraLabel lblFrage5;
        protected Infragistics.Win.Misc.UltraLabel lblFrage6;
        protected Infragistics.Win.Misc.UltraLabel lblFrage7;
        private Common_UI.ButtonControls.InfoButton infoGesamtergebnis;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        #endregion
    }
}
