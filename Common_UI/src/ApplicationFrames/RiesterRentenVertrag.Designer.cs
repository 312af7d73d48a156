namespace Common_UI.ApplicationFrames
{
  partial class RiesterRentenVertrag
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

    #region Windows Form Designer generierter Code

    /// <summary>
    /// Required method for Designer support - do not modify
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent()
    {
      this.chkRiesterRentenVertrag = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
      this.pnlHeader.SuspendLayout();
      this.SuspendLayout();
      // 
      // pnlHeader
      // 
      this.pnlHeader.Size = new System.Drawing.Size(374, 32);
      // 
      // lblTitel
      // 
      this.lblTitel.Size = new System.Drawing.Size(112, 13);
      this.lblTitel.Text = "Rieser-Renten-Vertrag";
      // 
      // btnAbbrechen
      // 
      this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      this.btnAbbrechen.Location = new System.Drawing.Point(203, 101);
      this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
      // 
      // btnOk
      // 
      this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
      this.btnOk.Location = new System.Drawing.Point(77, 101);
      this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
      // 
      // chkRiesterRentenVertrag
      // 
      this.chkRiesterRentenVertrag.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
      this.chkRiesterRentenVertrag.Location = new System.Drawing.Point(12, 53);
      this.chkRiesterRentenVertrag.Name = "chkRiesterRentenVertrag";
      this.chkRiesterRentenVertrag.Size = new System.Drawing.Size(238, 20);
      this.chkRiesterRentenVertrag.TabIndex = 11;
      this.chkRiesterRentenVertrag.Text = "Riester-Renten-Vertrag berücksichtigen";
      this.chkRiesterRentenVertrag.CheckedChanged += new System.EventHandler(this.chkRiesterRentenVertrag_CheckedChanged);
      // 
      // RiesterRentenVertrag
      // 
      this.ClientSize = new System.Drawing.Size(374, 133);
      this.Controls.Add(this.chkRiesterRentenVertrag);
      this.Name = "RiesterRentenVertrag";
      this.Titel = "Rieser-Renten-Vertrag";
      this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.RiesterRentenVertrag_FormClosing);
      this.Controls.SetChildIndex(this.pnlHeader, 0);
      this.Controls.SetChildIndex(this.btnAbbrechen, 0);
      this.Controls.SetChildIndex(this.btnOk, 0);
      this.Controls.SetChildIndex(this.chkRiesterRentenVertrag, 0);
      this.pnlHeader.ResumeLayout(false);
      this.pnlHeader.PerformLayout();
      this.ResumeLayout(false);
    }

    #endregion

    private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiesterRentenVertrag;
  }
}
