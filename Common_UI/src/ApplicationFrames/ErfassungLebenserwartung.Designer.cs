namespace Common_UI.ApplicationFrames
{
    partial class ErfassungLebenserwartung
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

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbLebenserwartungVIJa = new System.Windows.Forms.RadioButton();
            this.cbRentenbeginnVI = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.cbLebenserwartungVI = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.rdbLebenserwartungVINein = new System.Windows.Forms.RadioButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlUeberschrift = new Infragistics.Win.Misc.UltraPanel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlVI = new Infragistics.Win.Misc.UltraPanel();
            this.infoLebenserwartungVI = new Common_UI.ButtonControls.InfoButton();
            this.pnlPA = new Infragistics.Win.Misc.UltraPanel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbRentenbeginnPAJa = new System.Windows.Forms.RadioButton();
            this.rdbRentenbeginnPANein = new System.Windows.Forms.RadioButton();
            this.infoLebenserwartungPA = new Common_UI.ButtonControls.InfoButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbLebenserwartungPAJa = new System.Windows.Forms.RadioButton();
            this.rdbLebenserwartungPANein = new System.Windows.Forms.RadioButton();
            this.cbRentenbeginnPA = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbLebenserwartungPA = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblRentenbeginnAendern = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbLebenserwartungVI)).BeginInit();
            this.pnlUeberschrift.ClientArea.SuspendLayout();
            this.pnlUeberschrift.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlVI.ClientArea.SuspendLayout();
            this.pnlVI.SuspendLayout();
            this.pnlPA.ClientArea.SuspendLayout();
            this.pnlPA.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbLebenserwartungPA)).BeginInit();
            this.panel4.ClientArea.SuspendLayout();
            this.panel4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(550, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(165, 14);
            this.lblTitel.Text = "Rentenbeginn/Lebenserwartung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(293, 239);
            this.btnAbbrechen.TabIndex = 23;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(173, 239);
            this.btnOk.TabIndex = 22;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(8, 53);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(183, 23);
            this.label1.TabIndex = 25;
            this.label1.Text = "Rentenbeginn/Auszahlung mit:";
            // 
            // rdbLebenserwartungVIJa
            // 
            this.rdbLebenserwartungVIJa.Location = new System.Drawing.Point(29, 102);
            this.rdbLebenserwartungVIJa.Name = "rdbLebenserwartungVIJa";
            this.rdbLebenserwartungVIJa.Size = new System.Drawing.Size(35, 23);
            this.rdbLebenserwartungVIJa.TabIndex = 26;
            this.rdbLebenserwartungVIJa.TabStop = true;
            this.rdbLebenserwartungVIJa.Text = "ja";
            this.rdbLebenserwartungVIJa.CheckedChanged += new System.EventHandler(this.rdbLebenserwartungVIJa_CheckedChanged);
            // 
            // cbRentenbeginnVI
            // 
            this.cbRentenbeginnVI.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenbeginnVI.Location = new System.Drawing.Point(27, 3);
            this.cbRentenbeginnVI.Name = "cbRentenbeginnVI";
            this.cbRentenbeginnVI.Size = new System.Drawing.Size(85, 21);
            this.cbRentenbeginnVI.TabIndex = 27;
            this.cbRentenbeginnVI.ValueChanged += new System.EventHandler(this.cbRentenbeginnVI_SelectedIndexChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(8, 119);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(183, 23);
            this.label2.TabIndex = 28;
            this.label2.Text = "statistische Lebenserwartung:";
            // 
            // cbLebenserwartungVI
            // 
            this.cbLebenserwartungVI.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbLebenserwartungVI.Location = new System.Drawing.Point(27, 69);
            this.cbLebenserwartungVI.Name = "cbLebenserwartungVI";
            this.cbLebenserwartungVI.Size = new System.Drawing.Size(85, 21);
            this.cbLebenserwartungVI.TabIndex = 29;
            this.cbLebenserwartungVI.ValueChanged += new System.EventHandler(this.cbLebenserwartungVI_SelectedIndexChanged);
            // 
            // rdbLebenserwartungVINein
            // 
            this.rdbLebenserwartungVINein.Location = new System.Drawing.Point(66, 102);
            this.rdbLebenserwartungVINein.Name = "rdbLebenserwartungVINein";
            this.rdbLebenserwartungVINein.Size = new System.Drawing.Size(49, 23);
            this.rdbLebenserwartungVINein.TabIndex = 30;
            this.rdbLebenserwartungVINein.TabStop = true;
            this.rdbLebenserwartungVINein.Text = "nein";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(8, 152);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(183, 23);
            this.label3.TabIndex = 31;
            this.label3.Text = "Lebenserwartung anpassen?";
            // 
            // pnlUeberschrift
            // 
            this.pnlUeberschrift.ClientArea.Controls.Add(this.label5);
            this.pnlUeberschrift.ClientArea.Controls.Add(this.label4);
            this.pnlUeberschrift.Location = new System.Drawing.Point(208, 20);
            this.pnlUeberschrift.Name = "pnlUeberschrift";
            this.pnlUeberschrift.Size = new System.Drawing.Size(298, 23);
            this.pnlUeberschrift.TabIndex = 32;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(159, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(97, 23);
            this.label5.TabIndex = 27;
            this.label5.Text = "Partner";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(24, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(97, 23);
            this.label4.TabIndex = 26;
            this.label4.Text = "Interessent";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlVI);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPA);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel4);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(193, 48);
            this.flowLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(327, 135);
            this.flowLayoutPanel1.TabIndex = 33;
            // 
            // pnlVI
            // 
            // 
            // pnlVI.ClientArea
            // 
            this.pnlVI.ClientArea.Controls.Add(this.cbRentenbeginnVI);
            this.pnlVI.ClientArea.Controls.Add(this.rdbLebenserwartungVIJa);
            this.pnlVI.ClientArea.Controls.Add(this.cbLebenserwartungVI);
            this.pnlVI.ClientArea.Controls.Add(this.infoLebenserwartungVI);
            this.pnlVI.ClientArea.Controls.Add(this.rdbLebenserwartungVINein);
            this.pnlVI.Location = new System.Drawing.Point(5, 4);
            this.pnlVI.Name = "pnlVI";
            this.pnlVI.Size = new System.Drawing.Size(119, 127);
            this.pnlVI.TabIndex = 0;
            // 
            // infoLebenserwartungVI
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoLebenserwartungVI.Appearance = appearance1;
            this.infoLebenserwartungVI.BackColorInternal = System.Drawing.Color.Red;
            this.infoLebenserwartungVI.ForeColor = System.Drawing.Color.Red;
            this.infoLebenserwartungVI.Location = new System.Drawing.Point(2, 69);
            this.infoLebenserwartungVI.Name = "infoLebenserwartungVI";
            this.infoLebenserwartungVI.Size = new System.Drawing.Size(22, 22);
            this.infoLebenserwartungVI.TabIndex = 32;
            this.infoLebenserwartungVI.TabStop = false;
            this.infoLebenserwartungVI.Tag = "infoButton";
            this.infoLebenserwartungVI.Click += new System.EventHandler(this.infoLebenserwartungVI_Click);
            // 
            // pnlPA
            // 
            // 
            // pnlPA.ClientArea
            // 
            this.pnlPA.ClientArea.Controls.Add(this.panel2);
            this.pnlPA.ClientArea.Controls.Add(this.infoLebenserwartungPA);
            this.pnlPA.ClientArea.Controls.Add(this.panel1);
            this.pnlPA.ClientArea.Controls.Add(this.cbRentenbeginnPA);
            this.pnlPA.ClientArea.Controls.Add(this.cbLebenserwartungPA);
            this.pnlPA.Location = new System.Drawing.Point(129, 4);
            this.pnlPA.Margin = new System.Windows.Forms.Padding(11, 3, 3, 3);
            this.pnlPA.Name = "pnlPA";
            this.pnlPA.Size = new System.Drawing.Size(119, 127);
            this.pnlPA.TabIndex = 1;
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.rdbRentenbeginnPAJa);
            this.panel2.ClientArea.Controls.Add(this.rdbRentenbeginnPANein);
            this.panel2.Location = new System.Drawing.Point(29, 36);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(87, 22);
            this.panel2.TabIndex = 36;
            // 
            // rdbRentenbeginnPAJa
            // 
            this.rdbRentenbeginnPAJa.Location = new System.Drawing.Point(0, 0);
            this.rdbRentenbeginnPAJa.Name = "rdbRentenbeginnPAJa";
            this.rdbRentenbeginnPAJa.Size = new System.Drawing.Size(35, 23);
            this.rdbRentenbeginnPAJa.TabIndex = 26;
            this.rdbRentenbeginnPAJa.TabStop = true;
            this.rdbRentenbeginnPAJa.Text = "ja";
            this.rdbRentenbeginnPAJa.CheckedChanged += new System.EventHandler(this.rdbRentenbeginnPAJa_CheckedChanged);
            // 
            // rdbRentenbeginnPANein
            // 
            this.rdbRentenbeginnPANein.Location = new System.Drawing.Point(37, 0);
            this.rdbRentenbeginnPANein.Name = "rdbRentenbeginnPANein";
            this.rdbRentenbeginnPANein.Size = new System.Drawing.Size(49, 23);
            this.rdbRentenbeginnPANein.TabIndex = 30;
            this.rdbRentenbeginnPANein.TabStop = true;
            this.rdbRentenbeginnPANein.Text = "nein";
            // 
            // infoLebenserwartungPA
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.infoLebenserwartungPA.Appearance = appearance2;
            this.infoLebenserwartungPA.BackColorInternal = System.Drawing.Color.Red;
            this.infoLebenserwartungPA.ForeColor = System.Drawing.Color.Red;
            this.infoLebenserwartungPA.Location = new System.Drawing.Point(2, 69);
            this.infoLebenserwartungPA.Name = "infoLebenserwartungPA";
            this.infoLebenserwartungPA.Size = new System.Drawing.Size(22, 22);
            this.infoLebenserwartungPA.TabIndex = 33;
            this.infoLebenserwartungPA.TabStop = false;
            this.infoLebenserwartungPA.Tag = "infoButton";
            this.infoLebenserwartungPA.Click += new System.EventHandler(this.infoLebenserwartungPA_Click);
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.rdbLebenserwartungPAJa);
            this.panel1.ClientArea.Controls.Add(this.rdbLebenserwartungPANein);
            this.panel1.Location = new System.Drawing.Point(29, 102);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(87, 22);
            this.panel1.TabIndex = 35;
            // 
            // rdbLebenserwartungPAJa
            // 
            this.rdbLebenserwartungPAJa.Location = new System.Drawing.Point(0, 0);
            this.rdbLebenserwartungPAJa.Name = "rdbLebenserwartungPAJa";
            this.rdbLebenserwartungPAJa.Size = new System.Drawing.Size(35, 23);
            this.rdbLebenserwartungPAJa.TabIndex = 26;
            this.rdbLebenserwartungPAJa.TabStop = true;
            this.rdbLebenserwartungPAJa.Text = "ja";
            this.rdbLebenserwartungPAJa.CheckedChanged += new System.EventHandler(this.rdbLebenserwartungPAJa_CheckedChanged);
            // 
            // rdbLebenserwartungPANein
            // 
            this.rdbLebenserwartungPANein.Location = new System.Drawing.Point(37, 0);
            this.rdbLebenserwartungPANein.Name = "rdbLebenserwartungPANein";
            this.rdbLebenserwartungPANein.Size = new System.Drawing.Size(49, 23);
            this.rdbLebenserwartungPANein.TabIndex = 30;
            this.rdbLebenserwartungPANein.TabStop = true;
            this.rdbLebenserwartungPANein.Text = "nein";
            // 
            // cbRentenbeginnPA
            // 
            this.cbRentenbeginnPA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenbeginnPA.Location = new System.Drawing.Point(27, 3);
            this.cbRentenbeginnPA.Name = "cbRentenbeginnPA";
            this.cbRentenbeginnPA.Size = new System.Drawing.Size(85, 21);
            this.cbRentenbeginnPA.TabIndex = 27;
            this.cbRentenbeginnPA.ValueChanged += new System.EventHandler(this.cbRentenbeginnPA_SelectedIndexChanged);
            // 
            // cbLebenserwartungPA
            // 
            this.cbLebenserwartungPA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbLebenserwartungPA.Location = new System.Drawing.Point(27, 69);
            this.cbLebenserwartungPA.Name = "cbLebenserwartungPA";
            this.cbLebenserwartungPA.Size = new System.Drawing.Size(85, 21);
            this.cbLebenserwartungPA.TabIndex = 29;
            this.cbLebenserwartungPA.ValueChanged += new System.EventHandler(this.cbLebenserwartungPA_SelectedIndexChanged);
            // 
            // panel4
            // 
            // 
            // panel4.ClientArea
            // 
            this.panel4.ClientArea.Controls.Add(this.label7);
            this.panel4.ClientArea.Controls.Add(this.label6);
            this.panel4.Location = new System.Drawing.Point(253, 4);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(58, 103);
            this.panel4.TabIndex = 31;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(3, 68);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(54, 23);
            this.label7.TabIndex = 27;
            this.label7.Text = "Jahre";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(3, 3);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(54, 23);
            this.label6.TabIndex = 26;
            this.label6.Text = "Jahren";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.lblRentenbeginnAendern);
            this.groupBox1.Controls.Add(this.pnlUeberschrift);
            this.groupBox1.Controls.Add(this.flowLayoutPanel1);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Location = new System.Drawing.Point(12, 40);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(526, 191);
            this.groupBox1.TabIndex = 34;
            this.groupBox1.Text = "Rentenbeginn/Lebenserwartung anpassen";
            // 
            // lblRentenbeginnAendern
            // 
            this.lblRentenbeginnAendern.Location = new System.Drawing.Point(8, 86);
            this.lblRentenbeginnAendern.Name = "lblRentenbeginnAendern";
            this.lblRentenbeginnAendern.Size = new System.Drawing.Size(183, 23);
            this.lblRentenbeginnAendern.TabIndex = 34;
            this.lblRentenbeginnAendern.Text = "Rentenbeginn anpassen?";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // ErfassungLebenserwartung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(550, 271);
            this.Controls.Add(this.groupBox1);
            this.Name = "ErfassungLebenserwartung";
            this.Text = "ErfassungLebenswartung";
            this.Titel = "Rentenbeginn/Lebenserwartung";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.ErfassungLebenserwartung_FormClosing);
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbLebenserwartungVI)).EndInit();
            this.pnlUeberschrift.ClientArea.ResumeLayout(false);
            this.pnlUeberschrift.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlVI.ClientArea.ResumeLayout(false);
            this.pnlVI.ClientArea.PerformLayout();
            this.pnlVI.ResumeLayout(false);
            this.pnlPA.ClientArea.ResumeLayout(false);
            this.pnlPA.ClientArea.PerformLayout();
            this.pnlPA.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbLebenserwartungPA)).EndInit();
            this.panel4.ClientArea.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel label1;
        private System.Windows.Forms.RadioButton rdbLebenserwartungVIJa;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginnVI;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbLebenserwartungVI;
        private System.Windows.Forms.RadioButton rdbLebenserwartungVINein;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraPanel pnlUeberschrift;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraPanel pnlVI;
        private Infragistics.Win.Misc.UltraPanel pnlPA;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginnPA;
        private System.Windows.Forms.RadioButton rdbLebenserwartungPAJa;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbLebenserwartungPA;
        private System.Windows.Forms.RadioButton rdbLebenserwartungPANein;
        private Infragistics.Win.Misc.UltraPanel panel4;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Common_UI.ButtonControls.InfoButton infoLebenserwartungVI;
        private Common_UI.ButtonControls.InfoButton infoLebenserwartungPA;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private System.Windows.Forms.RadioButton rdbRentenbeginnPAJa;
        private System.Windows.Forms.RadioButton rdbRentenbeginnPANein;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraLabel lblRentenbeginnAendern;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
    }
}
