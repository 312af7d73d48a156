namespace DrateMex.ApplicationControls
{
    partial class AVPCLStartseite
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
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblTitel = new Infragistics.Win.Misc.UltraLabel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.lnkbAVBeratung = new Infragistics.Win.Misc.UltraLabel();
            this.lnkEinmalanlagen = new Infragistics.Win.Misc.UltraLabel();
            this.pictureBox3 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.lnkSupport = new Infragistics.Win.Misc.UltraLabel();
            this.lnkRisiko = new Infragistics.Win.Misc.UltraLabel();
            this.lnkAV = new Infragistics.Win.Misc.UltraLabel();
            this.lnkBeratung = new Infragistics.Win.Misc.UltraLabel();
            this.lnkAngebot = new Infragistics.Win.Misc.UltraLabel();
            this.grpMain = new Infragistics.Win.Misc.UltraGroupBox();
            this.pbStartseite = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.picEIQFM = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pnlStartbild = new Infragistics.Win.Misc.UltraPanel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.panel1.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpMain)).BeginInit();
            this.panel3.SuspendLayout();
            this.pnlStartbild.SuspendLayout();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(204)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.panel1.ClientArea.Controls.Add(this.lblTitel);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1006, 37);
            this.panel1.TabIndex = 3;
            // 
            // lblTitel
            // 
            appearance1.FontData.BoldAsString = "True";
            appearance1.FontData.SizeInPoints = 18F;
            appearance1.ForeColor = System.Drawing.Color.White;
            appearance1.TextHAlignAsString = "Left";
            this.lblTitel.Appearance = appearance1;
            this.lblTitel.Font = new System.Drawing.Font("Arial", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblTitel.Location = new System.Drawing.Point(315, 3);
            this.lblTitel.Name = "lblTitel";
            this.lblTitel.Size = new System.Drawing.Size(240, 33);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "VorsorgePLANER";
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(117)))), ((int)(((byte)(106)))), ((int)(((byte)(100)))));
            this.panel2.ClientArea.Controls.Add(this.lnkbAVBeratung);
            this.panel2.ClientArea.Controls.Add(this.lnkEinmalanlagen);
            this.panel2.ClientArea.Controls.Add(this.pictureBox3);
            this.panel2.ClientArea.Controls.Add(this.lnkSupport);
            this.panel2.ClientArea.Controls.Add(this.lnkRisiko);
            this.panel2.ClientArea.Controls.Add(this.lnkAV);
            this.panel2.ClientArea.Controls.Add(this.lnkBeratung);
            this.panel2.ClientArea.Controls.Add(this.lnkAngebot);
            this.panel2.Location = new System.Drawing.Point(9, 46);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(293, 422);
            this.panel2.TabIndex = 5;
            // 
            // lnkbAVBeratung
            // 
            appearance2.ForeColor = System.Drawing.Color.White;
            appearance2.TextHAlignAsString = "Left";
            this.lnkbAVBeratung.Appearance = appearance2;
            this.lnkbAVBeratung.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lnkbAVBeratung.Font = new System.Drawing.Font("Arial", 16F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            appearance3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(1)))), ((int)(((byte)(14)))));
            this.lnkbAVBeratung.HotTrackAppearance = appearance3;
            this.lnkbAVBeratung.Location = new System.Drawing.Point(63, 120);
            this.lnkbAVBeratung.Name = "lnkbAVBeratung";
            this.lnkbAVBeratung.Size = new System.Drawing.Size(226, 30);
            this.lnkbAVBeratung.TabIndex = 8;
            this.lnkbAVBeratung.Text = "bAV-Beratung";
            this.lnkbAVBeratung.UseAppStyling = false;
            this.lnkbAVBeratung.UseHotTracking = Infragistics.Win.DefaultableBoolean.True;
            this.lnkbAVBeratung.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.lnkbAVBeratung.Click += new System.EventHandler(this.lnkbAVBeratung_Click);
            // 
            // lnkEinmalanlagen
            // 
            appearance4.ForeColor = System.Drawing.Color.White;
            appearance4.TextHAlignAsString = "Left";
            this.lnkEinmalanlagen.Appearance = appearance4;
            this.lnkEinmalanlagen.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lnkEinmalanlagen.Font = new System.Drawing.Font("Arial", 16F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            appearance5.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(1)))), ((int)(((byte)(14)))));
            this.lnkEinmalanlagen.HotTrackAppearance = appearance5;
            this.lnkEinmalanlagen.Location = new System.Drawing.Point(63, 192);
            this.lnkEinmalanlagen.Name = "lnkEinmalanlagen";
            this.lnkEinmalanlagen.Size = new System.Drawing.Size(226, 30);
            this.lnkEinmalanlagen.TabIndex = 7;
            this.lnkEinmalanlagen.Text = "Einmalanlagen";
            this.lnkEinmalanlagen.UseAppStyling = false;
            this.lnkEinmalanlagen.UseHotTracking = Infragistics.Win.DefaultableBoolean.True;
            this.lnkEinmalanlagen.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.lnkEinmalanlagen.Click += new System.EventHandler(this.lnkEinmalanlagen_Click);
            // 
            // pictureBox3
            // 
            this.pictureBox3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(117)))), ((int)(((byte)(106)))), ((int)(((byte)(100)))));
            this.pictureBox3.Cursor = System.Windows.Forms.Cursors.Hand;
            this.pictureBox3.Location = new System.Drawing.Point(3, 318);
            this.pictureBox3.Name = "pictureBox3";
            this.pictureBox3.Size = new System.Drawing.Size(271, 70);
            this.pictureBox3.TabIndex = 6;
            this.pictureBox3.TabStop = false;
            this.pictureBox3.Tag = "ignore";
            this.pictureBox3.Click += new System.EventHandler(this.pictureBox3_Click);
            // 
            // lnkSupport
            // 
            appearance6.ForeColor = System.Drawing.Color.White;
            appearance6.TextHAlignAsString = "Left";
            this.lnkSupport.Appearance = appearance6;
            this.lnkSupport.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lnkSupport.Font = new System.Drawing.Font("Arial", 16F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            appearance7.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(1)))), ((int)(((byte)(14)))));
            this.lnkSupport.HotTrackAppearance = appearance7;
            this.lnkSupport.Location = new System.Drawing.Point(63, 264);
            this.lnkSupport.Name = "lnkSupport";
            this.lnkSupport.Size = new System.Drawing.Size(226, 30);
            this.lnkSupport.TabIndex = 5;
            this.lnkSupport.Text = "Support";
            this.lnkSupport.UseAppStyling = false;
            this.lnkSupport.UseHotTracking = Infragistics.Win.DefaultableBoolean.True;
            this.lnkSupport.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.lnkSupport.Click += new System.EventHandler(this.lnkSupport_Click);
            // 
            // lnkRisiko
            // 
            appearance8.ForeColor = System.Drawing.Color.White;
            appearance8.TextHAlignAsString = "Left";
            this.lnkRisiko.Appearance = appearance8;
            this.lnkRisiko.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lnkRisiko.Font = new System.Drawing.Font("Arial", 16F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            appearance9.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(1)))), ((int)(((byte)(14)))));
            this.lnkRisiko.HotTrackAppearance = appearance9;
            this.lnkRisiko.Location = new System.Drawing.Point(63, 156);
            this.lnkRisiko.Name = "lnkRisiko";
            this.lnkRisiko.Size = new System.Drawing.Size(226, 30);
            this.lnkRisiko.TabIndex = 4;
            this.lnkRisiko.Text = "Risikovorsorge";
            this.lnkRisiko.UseAppStyling = false;
            this.lnkRisiko.UseHotTracking = Infragistics.Win.DefaultableBoolean.True;
            this.lnkRisiko.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.lnkRisiko.Click += new System.EventHandler(this.lnkRisiko_Click);
            // 
            // lnkAV
            // 
            appearance10.ForeColor = System.Drawing.Color.White;
            appearance10.TextHAlignAsString = "Left";
            this.lnkAV.Appearance = appearance10;
            this.lnkAV.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lnkAV.Font = new System.Drawing.Font("Arial", 16F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            appearance11.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(1)))), ((int)(((byte)(14)))));
            this.lnkAV.HotTrackAppearance = appearance11;
            this.lnkAV.Location = new System.Drawing.Point(64, 84);
            this.lnkAV.Name = "lnkAV";
            this.lnkAV.Size = new System.Drawing.Size(226, 30);
            this.lnkAV.TabIndex = 3;
            this.lnkAV.Text = "Altersvorsorge";
            this.lnkAV.UseAppStyling = false;
            this.lnkAV.UseHotTracking = Infragistics.Win.DefaultableBoolean.True;
            this.lnkAV.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.lnkAV.Click += new System.EventHandler(this.lnkAV_Click);
            // 
            // lnkBeratung
            // 
            appearance12.ForeColor = System.Drawing.Color.White;
            appearance12.TextHAlignAsString = "Left";
            this.lnkBeratung.Appearance = appearance12;
            this.lnkBeratung.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lnkBeratung.Font = new System.Drawing.Font("Arial", 16F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            appearance13.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(1)))), ((int)(((byte)(14)))));
            this.lnkBeratung.HotTrackAppearance = appearance13;
            this.lnkBeratung.Location = new System.Drawing.Point(63, 48);
            this.lnkBeratung.Name = "lnkBeratung";
            this.lnkBeratung.Size = new System.Drawing.Size(226, 30);
            this.lnkBeratung.TabIndex = 2;
            this.lnkBeratung.Text = "Beratungseinstieg";
            this.lnkBeratung.UseAppStyling = false;
            this.lnkBeratung.UseHotTracking = Infragistics.Win.DefaultableBoolean.True;
            this.lnkBeratung.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.lnkBeratung.Click += new System.EventHandler(this.lnkBeratung_Click);
            // 
            // lnkAngebot
            // 
            appearance14.ForeColor = System.Drawing.Color.White;
            appearance14.TextHAlignAsString = "Left";
            this.lnkAngebot.Appearance = appearance14;
            this.lnkAngebot.Cursor = System.Windows.Forms.Cursors.Hand;
            this.lnkAngebot.Font = new System.Drawing.Font("Arial", 16F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            appearance15.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(1)))), ((int)(((byte)(14)))));
            this.lnkAngebot.HotTrackAppearance = appearance15;
            this.lnkAngebot.Location = new System.Drawing.Point(63, 228);
            this.lnkAngebot.Name = "lnkAngebot";
            this.lnkAngebot.Size = new System.Drawing.Size(226, 30);
            this.lnkAngebot.TabIndex = 1;
            this.lnkAngebot.Text = "Berechnungssoftware";
            this.lnkAngebot.UseAppStyling = false;
            this.lnkAngebot.UseHotTracking = Infragistics.Win.DefaultableBoolean.True;
            this.lnkAngebot.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.lnkAngebot.Click += new System.EventHandler(this.lnkAngebot_Click);
            // 
            // grpMain
            // 
            appearance16.BackColor = System.Drawing.Color.Transparent;
            this.grpMain.Appearance = appearance16;
            this.grpMain.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid;
            appearance17.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(233)))), ((int)(((byte)(233)))), ((int)(((byte)(233)))));
            appearance17.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(120)))), ((int)(((byte)(105)))));
            this.grpMain.ContentAreaAppearance = appearance17;
            this.grpMain.ContentPadding.Top = 10;
            this.grpMain.Font = new System.Drawing.Font("Arial", 16F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            appearance18.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(233)))), ((int)(((byte)(233)))), ((int)(((byte)(233)))));
            appearance18.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(233)))), ((int)(((byte)(233)))), ((int)(((byte)(233)))));
            appearance18.FontData.BoldAsString = "True";
            appearance18.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(120)))), ((int)(((byte)(105)))));
            this.grpMain.HeaderAppearance = appearance18;
            this.grpMain.Location = new System.Drawing.Point(308, 46);
            this.grpMain.Name = "grpMain";
            this.grpMain.Size = new System.Drawing.Size(686, 497);
            this.grpMain.TabIndex = 6;
            this.grpMain.UseAppStyling = false;
            // 
            // pbStartseite
            // 
            this.pbStartseite.Location = new System.Drawing.Point(5, 45);
            this.pbStartseite.Name = "pbStartseite";
            this.pbStartseite.Size = new System.Drawing.Size(670, 377);
            this.pbStartseite.TabIndex = 0;
            this.pbStartseite.TabStop = false;
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(233)))), ((int)(((byte)(233)))), ((int)(((byte)(233)))));
            this.panel3.ClientArea.Controls.Add(this.picEIQFM);
            this.panel3.ClientArea.Controls.Add(this.pnlStartbild);
            this.panel3.ClientArea.Controls.Add(this.grpMain);
            this.panel3.ClientArea.Controls.Add(this.panel2);
            this.panel3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel3.Location = new System.Drawing.Point(0, 0);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(1006, 620);
            this.panel3.TabIndex = 7;
            this.panel3.Tag = "ignore";
            // 
            // picEIQFM
            // 
            this.picEIQFM.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(233)))), ((int)(((byte)(233)))), ((int)(((byte)(233)))));
            this.picEIQFM.Cursor = System.Windows.Forms.Cursors.Hand;
            this.picEIQFM.Location = new System.Drawing.Point(12, 474);
            this.picEIQFM.Name = "picEIQFM";
            this.picEIQFM.Size = new System.Drawing.Size(287, 88);
            this.picEIQFM.TabIndex = 8;
            this.picEIQFM.TabStop = false;
            this.picEIQFM.Tag = "ignore";
            this.picEIQFM.Click += new System.EventHandler(this.picEIQFM_Click);
            // 
            // pnlStartbild
            // 
            this.pnlStartbild.ClientArea.Controls.Add(this.ultraLabel1);
            this.pnlStartbild.ClientArea.Controls.Add(this.pbStartseite);
            this.pnlStartbild.Location = new System.Drawing.Point(304, 46);
            this.pnlStartbild.Name = "pnlStartbild";
            this.pnlStartbild.Size = new System.Drawing.Size(702, 574);
            this.pnlStartbild.TabIndex = 7;
            // 
            // ultraLabel1
            // 
            appearance19.FontData.BoldAsString = "True";
            appearance19.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(120)))), ((int)(((byte)(105)))));
            this.ultraLabel1.Appearance = appearance19;
            this.ultraLabel1.Font = new System.Drawing.Font("Arial", 16F, System.Drawing.FontStyle.Bold);
            this.ultraLabel1.Location = new System.Drawing.Point(11, 0);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(239, 26);
            this.ultraLabel1.TabIndex = 8;
            this.ultraLabel1.Tag = "ignore";
            this.ultraLabel1.Text = "Wir machen´s einfach!";
            // 
            // AVPCLStartseite
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(233)))), ((int)(((byte)(233)))), ((int)(((byte)(233)))));
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.panel3);
            this.Name = "AVPCLStartseite";
            this.Size = new System.Drawing.Size(1006, 620);
            this.Tag = "ignore";
            this.panel1.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpMain)).EndInit();
            this.panel3.ResumeLayout(false);
            this.pnlStartbild.ResumeLayout(false);
            this.pnlStartbild.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraLabel lnkSupport;
        private Infragistics.Win.Misc.UltraLabel lnkRisiko;
        private Infragistics.Win.Misc.UltraLabel lnkAV;
        private Infragistics.Win.Misc.UltraLabel lnkBeratung;
        private Infragistics.Win.Misc.UltraLabel lnkAngebot;
        private Infragistics.Win.Misc.UltraLabel lblTitel;
        private Infragistics.Win.Misc.UltraGroupBox grpMain;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox3;
        private Infragistics.Win.Misc.UltraLabel lnkEinmalanlagen;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pbStartseite;
        private Infragistics.Win.Misc.UltraPanel pnlStartbild;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Infragistics.Win.Misc.UltraLabel lnkbAVBeratung;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox picEIQFM;
    }
}
