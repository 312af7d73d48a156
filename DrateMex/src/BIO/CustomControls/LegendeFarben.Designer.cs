namespace DrateMex.BIO.CustomControls
{
    partial class LegendeFarben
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
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.pbDunkelrot = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbRot = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.pbGelb = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.pbGruen = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.SuspendLayout();
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(29, 2);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(218, 24);
            this.label2.TabIndex = 191;
            this.label2.Text = "sehr hoher Absicherungsbedarf";
            // 
            // pbDunkelrot
            // 
            this.pbDunkelrot.Location = new System.Drawing.Point(3, 3);
            this.pbDunkelrot.Name = "pbDunkelrot";
            this.pbDunkelrot.Size = new System.Drawing.Size(24, 24);
            this.pbDunkelrot.TabIndex = 190;
            this.pbDunkelrot.TabStop = false;
            // 
            // pbRot
            // 
            this.pbRot.Location = new System.Drawing.Point(3, 33);
            this.pbRot.Name = "pbRot";
            this.pbRot.Size = new System.Drawing.Size(24, 24);
            this.pbRot.TabIndex = 184;
            this.pbRot.TabStop = false;
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(29, 91);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(392, 24);
            this.label13.TabIndex = 189;
            this.label13.Text = "niedriger oder kein Absicherungsbedarf";
            // 
            // pbGelb
            // 
            this.pbGelb.Location = new System.Drawing.Point(3, 62);
            this.pbGelb.Name = "pbGelb";
            this.pbGelb.Size = new System.Drawing.Size(24, 24);
            this.pbGelb.TabIndex = 185;
            this.pbGelb.TabStop = false;
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(29, 60);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(218, 24);
            this.label14.TabIndex = 188;
            this.label14.Text = "mittlerer Absicherungsbedarf";
            // 
            // pbGruen
            // 
            this.pbGruen.Location = new System.Drawing.Point(3, 92);
            this.pbGruen.Name = "pbGruen";
            this.pbGruen.Size = new System.Drawing.Size(24, 24);
            this.pbGruen.TabIndex = 186;
            this.pbGruen.TabStop = false;
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(29, 32);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(218, 24);
            this.label15.TabIndex = 187;
            this.label15.Text = "hoher Absicherungsbedarf";
            // 
            // LegendeFarben
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.Transparent;
            this.Controls.Add(this.label2);
            this.Controls.Add(this.pbDunkelrot);
            this.Controls.Add(this.pbRot);
            this.Controls.Add(this.label13);
            this.Controls.Add(this.pbGelb);
            this.Controls.Add(this.label14);
            this.Controls.Add(this.pbGruen);
            this.Controls.Add(this.label15);
            this.Name = "LegendeFarben";
            this.Size = new System.Drawing.Size(250, 118);
            this.ResumeLayout(false);

        }

        #endregion
        private Infragistics.Win.Misc.UltraLabel label2;
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox pbDunkelrot;
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox pbRot;
        private Infragistics.Win.Misc.UltraLabel label13;
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox pbGelb;
        private Infragistics.Win.Misc.UltraLabel label14;
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox pbGruen;
        private Infragistics.Win.Misc.UltraLabel label15;
    }
}
