namespace Tool_UI.WELDEBEX.ApplicationControls
{
    partial class VorauszahlungKVPV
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
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            this.ultraGroupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblBeitragVI = new Infragistics.Win.Misc.UltraLabel();
            this.chkJ2_VI = new System.Windows.Forms.CheckBox();
            this.chkJ1_VI = new System.Windows.Forms.CheckBox();
            this.lblVorauszahlungRabatt = new Infragistics.Win.Misc.UltraLabel();
            this.lblVorauszahlungVI = new Infragistics.Win.Misc.UltraLabel();
            this.lblJahr2 = new Infragistics.Win.Misc.UltraLabel();
            this.lbJahr1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.panelPA = new System.Windows.Forms.Panel();
            this.lblBeitragPA = new Infragistics.Win.Misc.UltraLabel();
            this.chkJ2_PA = new System.Windows.Forms.CheckBox();
            this.chkJ1_PA = new System.Windows.Forms.CheckBox();
            this.lblVorauszahlungPA = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.detailSteuervorteil = new Common_UI.ButtonControls.DetailButton();
            this.lblGesamtvorteil = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel8 = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.lblSteuerersparnis = new Infragistics.Win.Misc.UltraLabel();
            this.lblRabattGesamt = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel6 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel5 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new System.Windows.Forms.Label();
            this.lblRendite = new System.Windows.Forms.Label();
            this.lblRenditeFestgeld = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox3)).BeginInit();
            this.ultraGroupBox3.SuspendLayout();
            this.panelPA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraGroupBox3
            // 
            this.ultraGroupBox3.Controls.Add(this.lblBeitragVI);
            this.ultraGroupBox3.Controls.Add(this.chkJ2_VI);
            this.ultraGroupBox3.Controls.Add(this.chkJ1_VI);
            this.ultraGroupBox3.Controls.Add(this.lblVorauszahlungRabatt);
            this.ultraGroupBox3.Controls.Add(this.lblVorauszahlungVI);
            this.ultraGroupBox3.Controls.Add(this.lblJahr2);
            this.ultraGroupBox3.Controls.Add(this.lbJahr1);
            this.ultraGroupBox3.Controls.Add(this.ultraLabel4);
            this.ultraGroupBox3.Controls.Add(this.ultraLabel3);
            this.ultraGroupBox3.Controls.Add(this.panelPA);
            this.ultraGroupBox3.Controls.Add(this.ultraLabel1);
            this.ultraGroupBox3.Location = new System.Drawing.Point(9, 14);
            this.ultraGroupBox3.Name = "ultraGroupBox3";
            this.ultraGroupBox3.Padding = new System.Windows.Forms.Padding(3, 6, 3, 3);
            this.ultraGroupBox3.Size = new System.Drawing.Size(685, 208);
            this.ultraGroupBox3.TabIndex = 6;
            this.ultraGroupBox3.Text = "Vorauszahlung Kranken- und Pflegeversicherung";
            // 
            // lblBeitragVI
            // 
            this.lblBeitragVI.Location = new System.Drawing.Point(398, 58);
            this.lblBeitragVI.Name = "lblBeitragVI";
            this.lblBeitragVI.Size = new System.Drawing.Size(65, 22);
            this.lblBeitragVI.TabIndex = 22;
            this.lblBeitragVI.Text = "2017";
            // 
            // chkJ2_VI
            // 
            this.chkJ2_VI.AutoSize = true;
            this.chkJ2_VI.Checked = true;
            this.chkJ2_VI.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkJ2_VI.Location = new System.Drawing.Point(406, 114);
            this.chkJ2_VI.Name = "chkJ2_VI";
            this.chkJ2_VI.Size = new System.Drawing.Size(15, 14);
            this.chkJ2_VI.TabIndex = 21;
            this.chkJ2_VI.UseVisualStyleBackColor = true;
            this.chkJ2_VI.CheckedChanged += new System.EventHandler(this.chkJ2_VI_CheckedChanged);
            // 
            // chkJ1_VI
            // 
            this.chkJ1_VI.AutoSize = true;
            this.chkJ1_VI.Checked = true;
            this.chkJ1_VI.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkJ1_VI.Enabled = false;
            this.chkJ1_VI.Location = new System.Drawing.Point(406, 86);
            this.chkJ1_VI.Name = "chkJ1_VI";
            this.chkJ1_VI.Size = new System.Drawing.Size(15, 14);
            this.chkJ1_VI.TabIndex = 20;
            this.chkJ1_VI.UseVisualStyleBackColor = true;
            this.chkJ1_VI.CheckedChanged += new System.EventHandler(this.chkJ1_VI_CheckedChanged);
            // 
            // lblVorauszahlungRabatt
            // 
            this.lblVorauszahlungRabatt.Location = new System.Drawing.Point(14, 142);
            this.lblVorauszahlungRabatt.Name = "lblVorauszahlungRabatt";
            this.lblVorauszahlungRabatt.Size = new System.Drawing.Size(365, 22);
            this.lblVorauszahlungRabatt.TabIndex = 19;
            this.lblVorauszahlungRabatt.Text = "Höhe der Vorauszahlung in € (abzgl. 360 € Rabatt)";
            // 
            // lblVorauszahlungVI
            // 
            this.lblVorauszahlungVI.Location = new System.Drawing.Point(385, 142);
            this.lblVorauszahlungVI.Name = "lblVorauszahlungVI";
            this.lblVorauszahlungVI.Size = new System.Drawing.Size(107, 22);
            this.lblVorauszahlungVI.TabIndex = 18;
            this.lblVorauszahlungVI.Text = "Vorauszahlung VI";
            // 
            // lblJahr2
            // 
            this.lblJahr2.Location = new System.Drawing.Point(314, 114);
            this.lblJahr2.Name = "lblJahr2";
            this.lblJahr2.Size = new System.Drawing.Size(65, 22);
            this.lblJahr2.TabIndex = 16;
            this.lblJahr2.Text = "2018";
            // 
            // lbJahr1
            // 
            this.lbJahr1.Location = new System.Drawing.Point(314, 86);
            this.lbJahr1.Name = "lbJahr1";
            this.lbJahr1.Size = new System.Drawing.Size(65, 22);
            this.lbJahr1.TabIndex = 15;
            this.lbJahr1.Text = "2017";
            // 
            // ultraLabel4
            // 
            this.ultraLabel4.Location = new System.Drawing.Point(14, 86);
            this.ultraLabel4.Name = "ultraLabel4";
            this.ultraLabel4.Size = new System.Drawing.Size(245, 22);
            this.ultraLabel4.TabIndex = 13;
            this.ultraLabel4.Text = "Vorauszahlung";
            // 
            // ultraLabel3
            // 
            this.ultraLabel3.Location = new System.Drawing.Point(14, 58);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(245, 22);
            this.ultraLabel3.TabIndex = 12;
            this.ultraLabel3.Text = "aktueller KV/PV Beitrag pro Monat";
            // 
            // panelPA
            // 
            this.panelPA.Controls.Add(this.lblBeitragPA);
            this.panelPA.Controls.Add(this.chkJ2_PA);
            this.panelPA.Controls.Add(this.chkJ1_PA);
            this.panelPA.Controls.Add(this.lblVorauszahlungPA);
            this.panelPA.Controls.Add(this.ultraLabel2);
            this.panelPA.Location = new System.Drawing.Point(495, 16);
            this.panelPA.Name = "panelPA";
            this.panelPA.Size = new System.Drawing.Size(151, 174);
            this.panelPA.TabIndex = 11;
            this.panelPA.Visible = false;
            // 
            // lblBeitragPA
            // 
            this.lblBeitragPA.Location = new System.Drawing.Point(36, 42);
            this.lblBeitragPA.Name = "lblBeitragPA";
            this.lblBeitragPA.Size = new System.Drawing.Size(65, 22);
            this.lblBeitragPA.TabIndex = 23;
            this.lblBeitragPA.Text = "2017";
            // 
            // chkJ2_PA
            // 
            this.chkJ2_PA.AutoSize = true;
            this.chkJ2_PA.Location = new System.Drawing.Point(48, 98);
            this.chkJ2_PA.Name = "chkJ2_PA";
            this.chkJ2_PA.Size = new System.Drawing.Size(15, 14);
            this.chkJ2_PA.TabIndex = 22;
            this.chkJ2_PA.UseVisualStyleBackColor = true;
            this.chkJ2_PA.CheckedChanged += new System.EventHandler(this.chkJ2_PA_CheckedChanged);
            // 
            // chkJ1_PA
            // 
            this.chkJ1_PA.AutoSize = true;
            this.chkJ1_PA.Location = new System.Drawing.Point(48, 70);
            this.chkJ1_PA.Name = "chkJ1_PA";
            this.chkJ1_PA.Size = new System.Drawing.Size(15, 14);
            this.chkJ1_PA.TabIndex = 21;
            this.chkJ1_PA.UseVisualStyleBackColor = true;
            this.chkJ1_PA.CheckedChanged += new System.EventHandler(this.chkJ1_PA_CheckedChanged);
            // 
            // lblVorauszahlungPA
            // 
            appearance1.TextHAlignAsString = "Left";
            this.lblVorauszahlungPA.Appearance = appearance1;
            this.lblVorauszahlungPA.Location = new System.Drawing.Point(15, 126);
            this.lblVorauszahlungPA.Name = "lblVorauszahlungPA";
            this.lblVorauszahlungPA.Size = new System.Drawing.Size(124, 22);
            this.lblVorauszahlungPA.TabIndex = 19;
            this.lblVorauszahlungPA.Text = "Vorauszahlung PA";
            // 
            // ultraLabel2
            // 
            appearance2.TextHAlignAsString = "Left";
            this.ultraLabel2.Appearance = appearance2;
            this.ultraLabel2.Location = new System.Drawing.Point(36, 14);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(137, 22);
            this.ultraLabel2.TabIndex = 10;
            this.ultraLabel2.Text = "Partner";
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(385, 30);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(137, 22);
            this.ultraLabel1.TabIndex = 9;
            this.ultraLabel1.Text = "Interessent";
            // 
            // ultraGroupBox1
            // 
            this.ultraGroupBox1.Controls.Add(this.detailSteuervorteil);
            this.ultraGroupBox1.Controls.Add(this.lblGesamtvorteil);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel8);
            this.ultraGroupBox1.Controls.Add(this.panel1);
            this.ultraGroupBox1.Controls.Add(this.lblSteuerersparnis);
            this.ultraGroupBox1.Controls.Add(this.lblRabattGesamt);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel6);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel5);
            this.ultraGroupBox1.Location = new System.Drawing.Point(9, 228);
            this.ultraGroupBox1.Name = "ultraGroupBox1";
            this.ultraGroupBox1.Padding = new System.Windows.Forms.Padding(3, 6, 3, 3);
            this.ultraGroupBox1.Size = new System.Drawing.Size(685, 144);
            this.ultraGroupBox1.TabIndex = 16;
            this.ultraGroupBox1.Text = "Vorteil der Vorauszahlung";
            // 
            // detailSteuervorteil
            // 
            appearance3.BackColor = System.Drawing.Color.Green;
            appearance3.ForeColor = System.Drawing.Color.Green;
            this.detailSteuervorteil.Appearance = appearance3;
            this.detailSteuervorteil.BackColorInternal = System.Drawing.Color.Green;
            this.detailSteuervorteil.ForeColor = System.Drawing.Color.Green;
            this.detailSteuervorteil.Location = new System.Drawing.Point(515, 55);
            this.detailSteuervorteil.Name = "detailSteuervorteil";
            this.detailSteuervorteil.Size = new System.Drawing.Size(22, 22);
            this.detailSteuervorteil.TabIndex = 305;
            this.detailSteuervorteil.TabStop = false;
            this.detailSteuervorteil.Tag = "detailButton";
            this.detailSteuervorteil.Click += new System.EventHandler(this.cmdDetails_Click);
            // 
            // lblGesamtvorteil
            // 
            appearance4.TextHAlignAsString = "Right";
            this.lblGesamtvorteil.Appearance = appearance4;
            this.lblGesamtvorteil.Location = new System.Drawing.Point(543, 94);
            this.lblGesamtvorteil.Name = "lblGesamtvorteil";
            this.lblGesamtvorteil.Size = new System.Drawing.Size(125, 22);
            this.lblGesamtvorteil.TabIndex = 19;
            this.lblGesamtvorteil.Text = "0,00 €";
            // 
            // ultraLabel8
            // 
            this.ultraLabel8.Location = new System.Drawing.Point(14, 94);
            this.ultraLabel8.Name = "ultraLabel8";
            this.ultraLabel8.Size = new System.Drawing.Size(331, 22);
            this.ultraLabel8.TabIndex = 18;
            this.ultraLabel8.Text = "Gesamtvorteil";
            // 
            // panel1
            // 
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Location = new System.Drawing.Point(14, 87);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(664, 1);
            this.panel1.TabIndex = 17;
            // 
            // lblSteuerersparnis
            // 
            appearance5.TextHAlignAsString = "Right";
            this.lblSteuerersparnis.Appearance = appearance5;
            this.lblSteuerersparnis.Location = new System.Drawing.Point(543, 59);
            this.lblSteuerersparnis.Name = "lblSteuerersparnis";
            this.lblSteuerersparnis.Size = new System.Drawing.Size(125, 22);
            this.lblSteuerersparnis.TabIndex = 16;
            this.lblSteuerersparnis.Text = "Steuerersparnis";
            // 
            // lblRabattGesamt
            // 
            appearance6.TextHAlignAsString = "Right";
            this.lblRabattGesamt.Appearance = appearance6;
            this.lblRabattGesamt.Location = new System.Drawing.Point(543, 31);
            this.lblRabattGesamt.Name = "lblRabattGesamt";
            this.lblRabattGesamt.Size = new System.Drawing.Size(125, 22);
            this.lblRabattGesamt.TabIndex = 15;
            this.lblRabattGesamt.Text = "Rabatt";
            // 
            // ultraLabel6
            // 
            this.ultraLabel6.Location = new System.Drawing.Point(14, 59);
            this.ultraLabel6.Name = "ultraLabel6";
            this.ultraLabel6.Size = new System.Drawing.Size(331, 22);
            this.ultraLabel6.TabIndex = 14;
            this.ultraLabel6.Text = "zzgl. Steuerersparnis durch Vorauszahlung 2017-2019";
            // 
            // ultraLabel5
            // 
            this.ultraLabel5.Location = new System.Drawing.Point(14, 31);
            this.ultraLabel5.Name = "ultraLabel5";
            this.ultraLabel5.Size = new System.Drawing.Size(245, 22);
            this.ultraLabel5.TabIndex = 13;
            this.ultraLabel5.Text = "Rabatt durch Vorauszahlung";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(20, 395);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(150, 13);
            this.label1.TabIndex = 17;
            this.label1.Text = "Rendite durch Vorauszahlung:";
            // 
            // lblRendite
            // 
            this.lblRendite.AutoSize = true;
            this.lblRendite.Location = new System.Drawing.Point(204, 395);
            this.lblRendite.Name = "lblRendite";
            this.lblRendite.Size = new System.Drawing.Size(169, 13);
            this.lblRendite.TabIndex = 18;
            this.lblRendite.Text = "Rendite durch Vorauszahlung in %";
            // 
            // lblRenditeFestgeld
            // 
            this.lblRenditeFestgeld.AutoSize = true;
            this.lblRenditeFestgeld.Location = new System.Drawing.Point(204, 417);
            this.lblRenditeFestgeld.Name = "lblRenditeFestgeld";
            this.lblRenditeFestgeld.Size = new System.Drawing.Size(94, 13);
            this.lblRenditeFestgeld.TabIndex = 20;
            this.lblRenditeFestgeld.Text = "lblRenditeFestgeld";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(20, 417);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(90, 13);
            this.label3.TabIndex = 19;
            this.label3.Text = "Rendite Festgeld:";
            // 
            // VorauszahlungKVPV
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.lblRenditeFestgeld);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.lblRendite);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.ultraGroupBox1);
            this.Controls.Add(this.ultraGroupBox3);
            this.Name = "VorauszahlungKVPV";
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox3)).EndInit();
            this.ultraGroupBox3.ResumeLayout(false);
            this.ultraGroupBox3.PerformLayout();
            this.panelPA.ResumeLayout(false);
            this.panelPA.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        protected Infragistics.Win.Misc.UltraGroupBox ultraGroupBox3;
        private System.Windows.Forms.CheckBox chkJ2_VI;
        private System.Windows.Forms.CheckBox chkJ1_VI;
        private Infragistics.Win.Misc.UltraLabel lblVorauszahlungRabatt;
        private Infragistics.Win.Misc.UltraLabel lblVorauszahlungVI;
        private Infragistics.Win.Misc.UltraLabel lblJahr2;
        private Infragistics.Win.Misc.UltraLabel lbJahr1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel4;
        private Infragistics.Win.Misc.UltraLabel ultraLabel3;
        private System.Windows.Forms.Panel panelPA;
        private System.Windows.Forms.CheckBox chkJ2_PA;
        private System.Windows.Forms.CheckBox chkJ1_PA;
        private Infragistics.Win.Misc.UltraLabel lblVorauszahlungPA;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        protected Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel6;
        private Infragistics.Win.Misc.UltraLabel ultraLabel5;
        private Infragistics.Win.Misc.UltraLabel lblBeitragVI;
        private Infragistics.Win.Misc.UltraLabel lblBeitragPA;
        private Infragistics.Win.Misc.UltraLabel lblRabattGesamt;
        private Infragistics.Win.Misc.UltraLabel lblGesamtvorteil;
        private Infragistics.Win.Misc.UltraLabel ultraLabel8;
        private System.Windows.Forms.Panel panel1;
        private Infragistics.Win.Misc.UltraLabel lblSteuerersparnis;
        private Common_UI.ButtonControls.DetailButton detailSteuervorteil;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label lblRendite;
        private System.Windows.Forms.Label lblRenditeFestgeld;
        private System.Windows.Forms.Label label3;
    }
}
