namespace Tool_UI.RALNODOR.ApplicationControls
{
    partial class Lebenseinkommen {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent() {
            this.grpEinkommenVI = new Infragistics.Win.Misc.UltraGroupBox();
            this.grpEinkommenPA = new Infragistics.Win.Misc.UltraGroupBox();
            this.grpLebenseinkommenVI = new Infragistics.Win.Misc.UltraGroupBox();
            this.grpLebenseinkommenPA = new Infragistics.Win.Misc.UltraGroupBox();
            this.grpHinweisVI = new Infragistics.Win.Misc.UltraGroupBox();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.grpHinweisPA = new Infragistics.Win.Misc.UltraGroupBox();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.ucLebenseinkommenPA = new Tool_UI.RALNODOR.CustomControls.UCLebenseinkommen();
            this.ucLebenseinkommenVI = new Tool_UI.RALNODOR.CustomControls.UCLebenseinkommen();
            this.ucEinkommenPA = new Tool_UI.RALNODOR.CustomControls.UCAktuellesEinkommen();
            this.ucEinkommenVI = new Tool_UI.RALNODOR.CustomControls.UCAktuellesEinkommen();
            this.grpEinkommenVI.SuspendLayout();
            this.grpEinkommenPA.SuspendLayout();
            this.grpLebenseinkommenVI.SuspendLayout();
            this.grpLebenseinkommenPA.SuspendLayout();
            this.grpHinweisVI.SuspendLayout();
            this.grpHinweisPA.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpEinkommenVI
            // 
            this.grpEinkommenVI.Controls.Add(this.ucEinkommenVI);
            this.grpEinkommenVI.Location = new System.Drawing.Point(13, 3);
            this.grpEinkommenVI.Name = "grpEinkommenVI";
            this.grpEinkommenVI.Size = new System.Drawing.Size(387, 103);
            this.grpEinkommenVI.TabIndex = 0;
            this.grpEinkommenVI.TabStop = false;
            this.grpEinkommenVI.Text = "Aktuelles Einkommen - Interessent";
            // 
            // grpEinkommenPA
            // 
            this.grpEinkommenPA.Controls.Add(this.ucEinkommenPA);
            this.grpEinkommenPA.Location = new System.Drawing.Point(408, 3);
            this.grpEinkommenPA.Name = "grpEinkommenPA";
            this.grpEinkommenPA.Size = new System.Drawing.Size(387, 103);
            this.grpEinkommenPA.TabIndex = 2;
            this.grpEinkommenPA.TabStop = false;
            this.grpEinkommenPA.Text = "Aktuelles Einkommen - Partner";
            // 
            // grpLebenseinkommenVI
            // 
            this.grpLebenseinkommenVI.Controls.Add(this.ucLebenseinkommenVI);
            this.grpLebenseinkommenVI.Location = new System.Drawing.Point(13, 111);
            this.grpLebenseinkommenVI.Name = "grpLebenseinkommenVI";
            this.grpLebenseinkommenVI.Size = new System.Drawing.Size(387, 455);
            this.grpLebenseinkommenVI.TabIndex = 1;
            this.grpLebenseinkommenVI.TabStop = false;
            this.grpLebenseinkommenVI.Text = "Lebenseinkommen - Interessent";
            // 
            // grpLebenseinkommenPA
            // 
            this.grpLebenseinkommenPA.Controls.Add(this.ucLebenseinkommenPA);
            this.grpLebenseinkommenPA.Location = new System.Drawing.Point(408, 111);
            this.grpLebenseinkommenPA.Name = "grpLebenseinkommenPA";
            this.grpLebenseinkommenPA.Size = new System.Drawing.Size(387, 455);
            this.grpLebenseinkommenPA.TabIndex = 3;
            this.grpLebenseinkommenPA.TabStop = false;
            this.grpLebenseinkommenPA.Text = "Lebenseinkommen - Partner";
            // 
            // grpHinweisVI
            // 
            this.grpHinweisVI.Controls.Add(this.label1);
            this.grpHinweisVI.Location = new System.Drawing.Point(13, 3);
            this.grpHinweisVI.Name = "grpHinweisVI";
            this.grpHinweisVI.Size = new System.Drawing.Size(387, 100);
            this.grpHinweisVI.TabIndex = 1;
            this.grpHinweisVI.TabStop = false;
            this.grpHinweisVI.Text = "Interessent";
            this.grpHinweisVI.Visible = false;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(15, 19);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(348, 70);
            this.label1.TabIndex = 0;
            this.label1.Text = "Für Rentner, Pensionäre ist die Ermittlung des Lebenseinkommens und des Versorgung" +
                "sbedarfs nicht vorgesehen.";
            // 
            // grpHinweisPA
            // 
            this.grpHinweisPA.Controls.Add(this.label2);
            this.grpHinweisPA.Location = new System.Drawing.Point(408, 3);
            this.grpHinweisPA.Name = "grpHinweisPA";
            this.grpHinweisPA.Size = new System.Drawing.Size(387, 100);
            this.grpHinweisPA.TabIndex = 3;
            this.grpHinweisPA.TabStop = false;
            this.grpHinweisPA.Text = "Ehegatte";
            this.grpHinweisPA.Visible = false;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(15, 19);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(348, 70);
            this.label2.TabIndex = 0;
            this.label2.Text = "Für Rentner, Pensionäre ist die Ermittlung des Lebenseinkommens und des Versorgung" +
                "sbedarfs nicht vorgesehen.";
            // 
            // ucLebenseinkommenPA
            // 
            this.ucLebenseinkommenPA.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ucLebenseinkommenPA.Location = new System.Drawing.Point(4, 19);
            this.ucLebenseinkommenPA.Name = "ucLebenseinkommenPA";
            this.ucLebenseinkommenPA.Size = new System.Drawing.Size(381, 434);
            this.ucLebenseinkommenPA.TabIndex = 2;
            // 
            // ucLebenseinkommenVI
            // 
            this.ucLebenseinkommenVI.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ucLebenseinkommenVI.Location = new System.Drawing.Point(4, 19);
            this.ucLebenseinkommenVI.Name = "ucLebenseinkommenVI";
            this.ucLebenseinkommenVI.Size = new System.Drawing.Size(380, 434);
            this.ucLebenseinkommenVI.TabIndex = 0;
            // 
            // ucEinkommenPA
            // 
            this.ucEinkommenPA.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ucEinkommenPA.Location = new System.Drawing.Point(6, 19);
            this.ucEinkommenPA.Name = "ucEinkommenPA";
            this.ucEinkommenPA.Size = new System.Drawing.Size(379, 77);
            this.ucEinkommenPA.TabIndex = 0;
            // 
            // ucEinkommenVI
            // 
            this.ucEinkommenVI.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ucEinkommenVI.Location = new System.Drawing.Point(6, 19);
            this.ucEinkommenVI.Name = "ucEinkommenVI";
            this.ucEinkommenVI.Size = new System.Drawing.Size(378, 77);
            this.ucEinkommenVI.TabIndex = 0;
            // 
            // Lebenseinkommen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpLebenseinkommenPA);
            this.Controls.Add(this.grpLebenseinkommenVI);
            this.Controls.Add(this.grpEinkommenPA);
            this.Controls.Add(this.grpEinkommenVI);
            this.Controls.Add(this.grpHinweisPA);
            this.Controls.Add(this.grpHinweisVI);
            this.Name = "Lebenseinkommen";
            this.Size = new System.Drawing.Size(807, 596);
            this.grpEinkommenVI.ResumeLayout(false);
            this.grpEinkommenPA.ResumeLayout(false);
            this.grpLebenseinkommenVI.ResumeLayout(false);
            this.grpLebenseinkommenPA.ResumeLayout(false);
            this.grpHinweisVI.ResumeLayout(false);
            this.grpHinweisPA.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox grpEinkommenVI;
        private CustomControls.UCAktuellesEinkommen ucEinkommenVI;
        private Infragistics.Win.Misc.UltraGroupBox grpEinkommenPA;
        private CustomControls.UCAktuellesEinkommen ucEinkommenPA;
        private Infragistics.Win.Misc.UltraGroupBox grpLebenseinkommenVI;
        private Infragistics.Win.Misc.UltraGroupBox grpLebenseinkommenPA;
        private CustomControls.UCLebenseinkommen ucLebenseinkommenVI;
        private CustomControls.UCLebenseinkommen ucLebenseinkommenPA;
        private Infragistics.Win.Misc.UltraGroupBox grpHinweisVI;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraGroupBox grpHinweisPA;
        private Infragistics.Win.Misc.UltraLabel label2;
    }
}
