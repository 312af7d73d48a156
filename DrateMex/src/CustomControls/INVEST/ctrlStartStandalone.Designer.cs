namespace DrateMex.CustomControls.INVEST
{
    partial class ctrlStartStandalone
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
            this.rdbEFA = new System.Windows.Forms.RadioButton();
            this.rdbAPM = new System.Windows.Forms.RadioButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbFKP = new System.Windows.Forms.RadioButton();
            this.rdbXRP = new System.Windows.Forms.RadioButton();
            this.rdbGNR = new System.Windows.Forms.RadioButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblLaufzeitXRPWarning = new Infragistics.Win.Misc.UltraLabel();
            this.lblLaufzeitGNRWarning = new Infragistics.Win.Misc.UltraLabel();
            this.lblLaufzeitFKPWarning = new Infragistics.Win.Misc.UltraLabel();
            this.pictureBox1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.btnInfo = new Common_UI.ButtonControls.InfoButton();
            this.lblLaufzeitXRP = new Infragistics.Win.Misc.UltraLabel();
            this.lblLaufzeitGNR = new Infragistics.Win.Misc.UltraLabel();
            this.panel1.SuspendLayout();
            this.panel2.SuspendLayout();
            this.SuspendLayout();
            // 
            // rdbEFA
            // 
            this.rdbEFA.Location = new System.Drawing.Point(0, 0);
            this.rdbEFA.Name = "rdbEFA";
            this.rdbEFA.Size = new System.Drawing.Size(272, 22);
            this.rdbEFA.TabIndex = 0;
            this.rdbEFA.TabStop = true;
            this.rdbEFA.Text = "selbst gewählt";
            this.rdbEFA.CheckedChanged += new System.EventHandler(this.rdbEFAAPM_CheckedChanged);
            // 
            // rdbAPM
            // 
            this.rdbAPM.Location = new System.Drawing.Point(0, 26);
            this.rdbAPM.Name = "rdbAPM";
            this.rdbAPM.Size = new System.Drawing.Size(272, 22);
            this.rdbAPM.TabIndex = 1;
            this.rdbAPM.TabStop = true;
            this.rdbAPM.Text = "Automatisches Portfolio Management";
            this.rdbAPM.CheckedChanged += new System.EventHandler(this.rdbEFAAPM_CheckedChanged);
            // 
            // panel1
            // 
            this.panel1.ClientArea.Controls.Add(this.rdbEFA);
            this.panel1.ClientArea.Controls.Add(this.rdbAPM);
            this.panel1.Location = new System.Drawing.Point(3, 177);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(275, 55);
            this.panel1.TabIndex = 2;
            // 
            // panel2
            // 
            this.panel2.ClientArea.Controls.Add(this.rdbFKP);
            this.panel2.ClientArea.Controls.Add(this.rdbXRP);
            this.panel2.ClientArea.Controls.Add(this.rdbGNR);
            this.panel2.Location = new System.Drawing.Point(3, 56);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(383, 81);
            this.panel2.TabIndex = 3;
            // 
            // rdbFKP
            // 
            this.rdbFKP.Location = new System.Drawing.Point(0, 52);
            this.rdbFKP.Name = "rdbFKP";
            this.rdbFKP.Size = new System.Drawing.Size(209, 22);
            this.rdbFKP.TabIndex = 2;
            this.rdbFKP.TabStop = true;
            this.rdbFKP.Text = "Flexibler Kapitalplan";
            this.rdbFKP.CheckedChanged += new System.EventHandler(this.rdbRenten_CheckedChanged);
            // 
            // rdbXRP
            // 
            this.rdbXRP.Location = new System.Drawing.Point(0, 0);
            this.rdbXRP.Name = "rdbXRP";
            this.rdbXRP.Size = new System.Drawing.Size(209, 22);
            this.rdbXRP.TabIndex = 0;
            this.rdbXRP.TabStop = true;
            this.rdbXRP.Text = "GENERATION private plus";
            this.rdbXRP.CheckedChanged += new System.EventHandler(this.rdbRenten_CheckedChanged);
            // 
            // rdbGNR
            // 
            this.rdbGNR.Location = new System.Drawing.Point(0, 26);
            this.rdbGNR.Name = "rdbGNR";
            this.rdbGNR.Size = new System.Drawing.Size(209, 22);
            this.rdbGNR.TabIndex = 1;
            this.rdbGNR.TabStop = true;
            this.rdbGNR.Text = "GENERATION basic plus";
            this.rdbGNR.CheckedChanged += new System.EventHandler(this.rdbRenten_CheckedChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 152);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(790, 22);
            this.label1.TabIndex = 4;
            this.label1.Text = "Möchten Sie Ihre Fonds selbst auswählen oder bevorzugen Sie ein Automatisches Portfolio Management durch SyraNor?";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, 31);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(771, 22);
            this.label2.TabIndex = 5;
            this.label2.Text = "Bitte wählen Sie den Tarif, für den Sie sich eine mögliche Investmentstrategie vorschlagen lassen möchten:";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(0, 5);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(353, 22);
            this.label3.TabIndex = 6;
            this.label3.Text = "Bitte wählen Sie Ihr gewünschtes Rentenbeginnalter aus:";
            // 
            // cbRentenbeginn
            // 
            this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbRentenbeginn.Location = new System.Drawing.Point(335, 7);
            this.cbRentenbeginn.Name = "cbRentenbeginn";
            this.cbRentenbeginn.Size = new System.Drawing.Size(51, 21);
            this.cbRentenbeginn.TabIndex = 7;
            this.cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
            // 
            // lblLaufzeitXRPWarning
            // 
            this.lblLaufzeitXRPWarning.Location = new System.Drawing.Point(212, 56);
            this.lblLaufzeitXRPWarning.Name = "lblLaufzeitXRPWarning";
            this.lblLaufzeitXRPWarning.Size = new System.Drawing.Size(509, 22);
            this.lblLaufzeitXRPWarning.TabIndex = 8;
            this.lblLaufzeitXRPWarning.Tag = "labelWarning";
            this.lblLaufzeitXRPWarning.Text = "Für das gewählte Produkt wird eine Mindestaufschubdauer von 12 Jahren vorausgesetzt.";
            this.lblLaufzeitXRPWarning.Visible = false;
            // 
            // lblLaufzeitGNRWarning
            // 
            this.lblLaufzeitGNRWarning.Location = new System.Drawing.Point(212, 83);
            this.lblLaufzeitGNRWarning.Name = "lblLaufzeitGNRWarning";
            this.lblLaufzeitGNRWarning.Size = new System.Drawing.Size(509, 22);
            this.lblLaufzeitGNRWarning.TabIndex = 9;
            this.lblLaufzeitGNRWarning.Tag = "labelWarning";
            this.lblLaufzeitGNRWarning.Text = "Für das gewählte Produkt wird eine Mindestaufschubdauer von 12 Jahren vorausgesetzt.";
            this.lblLaufzeitGNRWarning.Visible = false;
            // 
            // lblLaufzeitFKPWarning
            // 
            this.lblLaufzeitFKPWarning.Location = new System.Drawing.Point(212, 109);
            this.lblLaufzeitFKPWarning.Name = "lblLaufzeitFKPWarning";
            this.lblLaufzeitFKPWarning.Size = new System.Drawing.Size(509, 22);
            this.lblLaufzeitFKPWarning.TabIndex = 10;
            this.lblLaufzeitFKPWarning.Tag = "labelWarning";
            this.lblLaufzeitFKPWarning.Text = "Für das gewählte Produkt wird eine Mindestaufschubdauer von 5 Jahren vorausgesetzt.";
            this.lblLaufzeitFKPWarning.Visible = false;
            // 
            // pictureBox1
            // 
            this.pictureBox1.BackColor = System.Drawing.Color.Transparent;
            this.pictureBox1.Location = new System.Drawing.Point(6, 230);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(784, 290);
            this.pictureBox1.TabIndex = 11;
            this.pictureBox1.TabStop = false;
            this.pictureBox1.Tag = "ignore";
            // 
            // btnInfo
            // 
            this.btnInfo.BackColor = System.Drawing.Color.Red;
            this.btnInfo.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Location = new System.Drawing.Point(712, 152);
            this.btnInfo.Name = "btnInfo";
            this.btnInfo.Size = new System.Drawing.Size(22, 22);
            this.btnInfo.TabIndex = 50;
            this.btnInfo.TabStop = false;
            this.btnInfo.Tag = "infoButton";
            this.btnInfo.Click += new System.EventHandler(this.btnInfo_Click);
            // 
            // lblLaufzeitXRP
            // 
            this.lblLaufzeitXRP.Location = new System.Drawing.Point(212, 56);
            this.lblLaufzeitXRP.Name = "lblLaufzeitXRP";
            this.lblLaufzeitXRP.Size = new System.Drawing.Size(509, 22);
            this.lblLaufzeitXRP.TabIndex = 51;
            this.lblLaufzeitXRP.Tag = "";
            this.lblLaufzeitXRP.Text = "Für das gewählte Produkt wird eine Mindestaufschubdauer von 12 Jahren vorausgesetzt.";
            this.lblLaufzeitXRP.Visible = false;
            // 
            // lblLaufzeitGNR
            // 
            this.lblLaufzeitGNR.Location = new System.Drawing.Point(212, 83);
            this.lblLaufzeitGNR.Name = "lblLaufzeitGNR";
            this.lblLaufzeitGNR.Size = new System.Drawing.Size(509, 22);
            this.lblLaufzeitGNR.TabIndex = 52;
            this.lblLaufzeitGNR.Tag = "";
            this.lblLaufzeitGNR.Text = "Für das gewählte Produkt wird eine Mindestaufschubdauer von 12 Jahren vorausgesetzt.";
            this.lblLaufzeitGNR.Visible = false;
            // 
            // ctrlStartStandalone
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblLaufzeitGNR);
            this.Controls.Add(this.lblLaufzeitXRP);
            this.Controls.Add(this.btnInfo);
            this.Controls.Add(this.pictureBox1);
            this.Controls.Add(this.lblLaufzeitFKPWarning);
            this.Controls.Add(this.lblLaufzeitXRPWarning);
            this.Controls.Add(this.lblLaufzeitGNRWarning);
            this.Controls.Add(this.cbRentenbeginn);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.panel1);
            this.Name = "ctrlStartStandalone";
            this.Size = new System.Drawing.Size(798, 528);
            this.panel1.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion

        private System.Windows.Forms.RadioButton rdbEFA;
        private System.Windows.Forms.RadioButton rdbAPM;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private System.Windows.Forms.RadioButton rdbFKP;
        private System.Windows.Forms.RadioButton rdbXRP;
        private System.Windows.Forms.RadioButton rdbGNR;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label3;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginn;
        private Infragistics.Win.Misc.UltraLabel lblLaufzeitXRPWarning;
        private Infragistics.Win.Misc.UltraLabel lblLaufzeitGNRWarning;
        private Infragistics.Win.Misc.UltraLabel lblLaufzeitFKPWarning;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox1;
        private Common_UI.ButtonControls.InfoButton btnInfo;
        private Infragistics.Win.Misc.UltraLabel lblLaufzeitXRP;
        private Infragistics.Win.Misc.UltraLabel lblLaufzeitGNR;
    }
}
