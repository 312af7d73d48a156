namespace DrateMex.CustomControls.INVEST
{
    partial class ctrlProduktauswahl
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            this.rdbAPM = new System.Windows.Forms.RadioButton();
            this.rdbEFA = new System.Windows.Forms.RadioButton();
            this.lblProdukt = new Infragistics.Win.Misc.UltraLabel();
            this.rdbNone = new System.Windows.Forms.RadioButton();
            this.btnStrategie = new Infragistics.Win.Misc.UltraButton();
            this.pcbStatus = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.rdb100FENTATIA = new System.Windows.Forms.RadioButton();
            this.pnlGNR = new System.Windows.Forms.Panel();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.ddlFreierFond = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblAnteilFreierFond = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.lblAnteilFENTATIA = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlGNR.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ddlFreierFond)).BeginInit();
            this.SuspendLayout();
            // 
            // rdbAPM
            // 
            this.rdbAPM.Location = new System.Drawing.Point(311, 0);
            this.rdbAPM.Name = "rdbAPM";
            this.rdbAPM.Size = new System.Drawing.Size(232, 25);
            this.rdbAPM.TabIndex = 5;
            this.rdbAPM.TabStop = true;
            this.rdbAPM.Text = "Automatisches Portfolio Management";
            this.rdbAPM.CheckedChanged += new System.EventHandler(this.rdbAPM_CheckedChanged);
            // 
            // rdbEFA
            // 
            this.rdbEFA.Location = new System.Drawing.Point(208, 0);
            this.rdbEFA.Name = "rdbEFA";
            this.rdbEFA.Size = new System.Drawing.Size(114, 25);
            this.rdbEFA.TabIndex = 4;
            this.rdbEFA.TabStop = true;
            this.rdbEFA.Text = "selbst gewählt";
            this.rdbEFA.CheckedChanged += new System.EventHandler(this.rdbAPM_CheckedChanged);
            // 
            // lblProdukt
            // 
            this.lblProdukt.Location = new System.Drawing.Point(0, 0);
            this.lblProdukt.Name = "lblProdukt";
            this.lblProdukt.Size = new System.Drawing.Size(188, 25);
            this.lblProdukt.TabIndex = 6;
            this.lblProdukt.Text = "GENERATION private plus";
            // 
            // rdbNone
            // 
            this.rdbNone.Location = new System.Drawing.Point(156, 0);
            this.rdbNone.Name = "rdbNone";
            this.rdbNone.Size = new System.Drawing.Size(59, 25);
            this.rdbNone.TabIndex = 7;
            this.rdbNone.TabStop = true;
            this.rdbNone.Text = "nein";
            this.rdbNone.CheckedChanged += new System.EventHandler(this.rdbAPM_CheckedChanged);
            // 
            // btnStrategie
            // 
            appearance16.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnStrategie.Appearance = appearance16;
            this.btnStrategie.BackColorInternal = System.Drawing.Color.White;
            this.btnStrategie.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button;
            this.btnStrategie.ForeColor = System.Drawing.Color.Black;
            this.btnStrategie.Location = new System.Drawing.Point(677, 0);
            this.btnStrategie.Margin = new System.Windows.Forms.Padding(0);
            this.btnStrategie.Name = "btnStrategie";
            this.btnStrategie.Size = new System.Drawing.Size(80, 25);
            this.btnStrategie.TabIndex = 45;
            this.btnStrategie.Tag = "buttonDefault";
            this.btnStrategie.Text = "Strategie";
            this.btnStrategie.Click += new System.EventHandler(this.btnStrategie_Click);
            // 
            // pcbStatus
            // 
            this.pcbStatus.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbStatus.Location = new System.Drawing.Point(760, 0);
            this.pcbStatus.Name = "pcbStatus";
            this.pcbStatus.Size = new System.Drawing.Size(25, 25);
            this.pcbStatus.TabIndex = 46;
            // 
            // rdb100FENTATIA
            // 
            this.rdb100FENTATIA.Location = new System.Drawing.Point(546, 0);
            this.rdb100FENTATIA.Name = "rdb100FENTATIA";
            this.rdb100FENTATIA.Size = new System.Drawing.Size(161, 25);
            this.rdb100FENTATIA.TabIndex = 47;
            this.rdb100FENTATIA.TabStop = true;
            this.rdb100FENTATIA.Text = "100% FENTATIA-Fonds";
            this.rdb100FENTATIA.CheckedChanged += new System.EventHandler(this.rdbAPM_CheckedChanged);
            // 
            // pnlGNR
            // 
            this.pnlGNR.Controls.Add(this.ultraLabel2);
            this.pnlGNR.Controls.Add(this.ddlFreierFond);
            this.pnlGNR.Controls.Add(this.lblAnteilFreierFond);
            this.pnlGNR.Controls.Add(this.ultraLabel3);
            this.pnlGNR.Controls.Add(this.lblAnteilFENTATIA);
            this.pnlGNR.Controls.Add(this.ultraLabel1);
            this.pnlGNR.Location = new System.Drawing.Point(1, 26);
            this.pnlGNR.Name = "pnlGNR";
            this.pnlGNR.Size = new System.Drawing.Size(783, 51);
            this.pnlGNR.TabIndex = 48;
            this.pnlGNR.Visible = false;
            // 
            // ultraLabel2
            // 
            this.ultraLabel2.Location = new System.Drawing.Point(-1, 5);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(784, 21);
            this.ultraLabel2.TabIndex = 12;
            this.ultraLabel2.Text = "Da Sie keine bzw. nicht vollständige Investmentwahl getroffen haben, werden für d" +
    "ie Angebotsberechnung folgende Fonds berücksichtigt:";
            // 
            // ddlFreierFond
            // 
            this.ddlFreierFond.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.ddlFreierFond.Location = new System.Drawing.Point(385, 28);
            this.ddlFreierFond.Name = "ddlFreierFond";
            this.ddlFreierFond.Size = new System.Drawing.Size(249, 21);
            this.ddlFreierFond.TabIndex = 11;
            this.ddlFreierFond.ValueChanged += new System.EventHandler(this.ddlFreierFond_ValueChanged);
            // 
            // lblAnteilFreierFond
            // 
            this.lblAnteilFreierFond.Location = new System.Drawing.Point(301, 28);
            this.lblAnteilFreierFond.Name = "lblAnteilFreierFond";
            this.lblAnteilFreierFond.Size = new System.Drawing.Size(76, 25);
            this.lblAnteilFreierFond.TabIndex = 10;
            this.lblAnteilFreierFond.Text = "50 %";
            // 
            // ultraLabel3
            // 
            this.ultraLabel3.Location = new System.Drawing.Point(190, 28);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(105, 25);
            this.ultraLabel3.TabIndex = 9;
            this.ultraLabel3.Text = "Freier Fonds";
            // 
            // lblAnteilFENTATIA
            // 
            this.lblAnteilFENTATIA.Location = new System.Drawing.Point(110, 28);
            this.lblAnteilFENTATIA.Name = "lblAnteilFENTATIA";
            this.lblAnteilFENTATIA.Size = new System.Drawing.Size(52, 25);
            this.lblAnteilFENTATIA.TabIndex = 8;
            this.lblAnteilFENTATIA.Text = "50 %";
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(-1, 28);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(105, 25);
            this.ultraLabel1.TabIndex = 7;
            this.ultraLabel1.Text = "FENTATIA- Fonds";
            // 
            // ctrlProduktauswahl
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.pnlGNR);
            this.Controls.Add(this.btnStrategie);
            this.Controls.Add(this.rdb100FENTATIA);
            this.Controls.Add(this.rdbAPM);
            this.Controls.Add(this.rdbEFA);
            this.Controls.Add(this.pcbStatus);
            this.Controls.Add(this.rdbNone);
            this.Controls.Add(this.lblProdukt);
            this.Name = "ctrlProduktauswahl";
            this.Size = new System.Drawing.Size(787, 80);
            this.pnlGNR.ResumeLayout(false);
            this.pnlGNR.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ddlFreierFond)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.RadioButton rdbAPM;
        private System.Windows.Forms.RadioButton rdbEFA;
        private Infragistics.Win.Misc.UltraLabel lblProdukt;
        private System.Windows.Forms.RadioButton rdbNone;
        private Infragistics.Win.Misc.UltraButton btnStrategie;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbStatus;
        private System.Windows.Forms.RadioButton rdb100FENTATIA;
        private System.Windows.Forms.Panel pnlGNR;
        private Infragistics.Win.Misc.UltraLabel lblAnteilFreierFond;
        private Infragistics.Win.Misc.UltraLabel ultraLabel3;
        private Infragistics.Win.Misc.UltraLabel lblAnteilFENTATIA;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor ddlFreierFond;
    }
}
