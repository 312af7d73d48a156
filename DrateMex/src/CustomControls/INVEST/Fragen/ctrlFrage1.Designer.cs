namespace DrateMex.CustomControls.INVEST.Fragen {
    partial class ctrlFrage1 {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing) {
            if(disposing && (components != null)) {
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
            this.grpFrage1.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpFrage1
            // 
            this.grpFrage1.Size = new System.Drawing.Size(630, 226);
            // 
            // rdbAW1
            // 
            this.rdbAW1.Enabled = false;
            this.rdbAW1.Text = "bis 25 Jahre";
            this.rdbAW1.Visible = true;
            // 
            // rdbAW2
            // 
            this.rdbAW2.Enabled = false;
            this.rdbAW2.Text = "26 - 35 Jahre";
            this.rdbAW2.Visible = true;
            // 
            // rdbAW3
            // 
            this.rdbAW3.Enabled = false;
            this.rdbAW3.Text = "36 - 45 Jahre";
            this.rdbAW3.Visible = true;
            // 
            // rdbAW4
            // 
            this.rdbAW4.Enabled = false;
            this.rdbAW4.Text = "46 - 55 Jahre";
            this.rdbAW4.Visible = true;
            // 
            // rdbAW5
            // 
            this.rdbAW5.Enabled = false;
            this.rdbAW5.Text = "56 - 65 Jahre";
            this.rdbAW5.Visible = true;
            // 
            // rdbAW6
            // 
            this.rdbAW6.Enabled = false;
            this.rdbAW6.Text = "66 - 75 Jahre";
            this.rdbAW6.Visible = true;
            // 
            // rdbAW7
            // 
            this.rdbAW7.Enabled = false;
            this.rdbAW7.Text = "76 - 85 Jahre";
            this.rdbAW7.Visible = true;
            // 
            // rdbAW8
            // 
            this.rdbAW8.Enabled = false;
            this.rdbAW8.Text = "über 85 Jahre";
            this.rdbAW8.Visible = true;
            // 
            // label1
            // 
            this.label1.Visible = false;
            // 
            // ctrlFrage1
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Name = "ctrlFrage1";
            this.Size = new System.Drawing.Size(630, 226);
            this.grpFrage1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}
