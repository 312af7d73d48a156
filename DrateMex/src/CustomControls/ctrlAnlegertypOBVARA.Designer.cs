namespace DrateMex.CustomControls
{
    partial class ctrlAnlegertypOBVARA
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
            this.grpRisikofragen = new Infragistics.Win.Misc.UltraGroupBox();
            this.pictureBox1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.lblFrage1 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbRendite = new System.Windows.Forms.RadioButton();
            this.rdbSicherheit = new System.Windows.Forms.RadioButton();
            this.grpRisikofragen.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpRisikofragen
            // 
            this.grpRisikofragen.Controls.Add(this.pictureBox1);
            this.grpRisikofragen.Controls.Add(this.lblHinweis);
            this.grpRisikofragen.Controls.Add(this.lblFrage1);
            this.grpRisikofragen.Controls.Add(this.rdbRendite);
            this.grpRisikofragen.Controls.Add(this.rdbSicherheit);
            this.grpRisikofragen.Location = new System.Drawing.Point(3, 3);
            this.grpRisikofragen.Name = "grpRisikofragen";
            this.grpRisikofragen.Size = new System.Drawing.Size(668, 289);
            this.grpRisikofragen.TabIndex = 16;
            this.grpRisikofragen.TabStop = false;
            this.grpRisikofragen.Text = "Produktempfehlung";
            // 
            // pictureBox1
            // 
            this.pictureBox1.Location = new System.Drawing.Point(22, 52);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(164, 129);
            this.pictureBox1.TabIndex = 4;
            this.pictureBox1.TabStop = false;
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(19, 198);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(527, 73);
            this.lblHinweis.TabIndex = 3;
            this.lblHinweis.Text = "Anlagetyp: Wie würden Sie sich einschätzen? Legen Sie mehr Wert auf Sicherheit (S" +
    ") oder Rendite (R)?";
            // 
            // lblFrage1
            // 
            this.lblFrage1.Location = new System.Drawing.Point(19, 27);
            this.lblFrage1.Name = "lblFrage1";
            this.lblFrage1.Size = new System.Drawing.Size(643, 22);
            this.lblFrage1.TabIndex = 0;
            this.lblFrage1.Text = "Anlagetyp: Wie würden Sie sich einschätzen? Legen Sie mehr Wert auf Sicherheit (S" +
    ") oder Rendite (R)?";
            // 
            // rdbRendite
            // 
            this.rdbRendite.Location = new System.Drawing.Point(240, 67);
            this.rdbRendite.Name = "rdbRendite";
            this.rdbRendite.Size = new System.Drawing.Size(117, 22);
            this.rdbRendite.TabIndex = 1;
            this.rdbRendite.TabStop = true;
            this.rdbRendite.Text = "renditeorientiert";
            // 
            // rdbSicherheit
            // 
            this.rdbSicherheit.Location = new System.Drawing.Point(240, 121);
            this.rdbSicherheit.Name = "rdbSicherheit";
            this.rdbSicherheit.Size = new System.Drawing.Size(135, 22);
            this.rdbSicherheit.TabIndex = 2;
            this.rdbSicherheit.TabStop = true;
            this.rdbSicherheit.Text = "sicherheitsorientiert";
            this.rdbSicherheit.CheckedChanged += new System.EventHandler(this.rdbSicherheit_CheckedChanged);
            // 
            // ctrlAnlegertypOBVARA
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpRisikofragen);
            this.Name = "ctrlAnlegertypOBVARA";
            this.Size = new System.Drawing.Size(802, 534);
            this.grpRisikofragen.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox grpRisikofragen;
        private System.Windows.Forms.RadioButton rdbSicherheit;
        private System.Windows.Forms.RadioButton rdbRendite;
        private Infragistics.Win.Misc.UltraLabel lblFrage1;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox1;
    }
}
