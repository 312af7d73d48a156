namespace Tool_UI.WELDEBEX.CustomControls.Einkommen
{
    partial class ErfassungKV
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        Tool_UI.WELDEBEX.CustomControls.Einkommen.KVSituationen.SituationKV situationKV1;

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

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.situationKV1 = new Tool_UI.WELDEBEX.CustomControls.Einkommen.KVSituationen.SituationKV();
            this.SuspendLayout();
            // 
            // situationKV1
            // 
            this.situationKV1.Location = new System.Drawing.Point(3, 3);
            this.situationKV1.Name = "situationKV1";
            this.situationKV1.Size = new System.Drawing.Size(385, 166);
            this.situationKV1.Style = null;
            this.situationKV1.TabIndex = 0;
            // 
            // ErfassungKV
            //             
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.situationKV1);
            this.Name = "ErfassungKV";
            this.Size = new System.Drawing.Size(397, 171);
            this.ResumeLayout(false);
        }

        #endregion

       
    }
}
