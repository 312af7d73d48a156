namespace Tool_UI.DRAMEVAN.ApplicationControls
{
    partial class VersorgungsAuswertungTabelle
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

        #region Vom Komponenten-Designer generierter Code

        private void InitializeComponent()
        {
            this.SuspendLayout();
            // 
            // VersorgungsAuswertungTabelle
            // 
            this.Name = "VersorgungsAuswertungTabelle";
            this.Size = new System.Drawing.Size(777, 284);
            this.ResumeLayout(false);
        }

        #endregion
    }
}
