namespace Common_UI.ApplicationFrames
{
  partial class RTFInfoBox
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

    #region Windows Form Designer generated code

    /// <summary>
    /// Required method for Designer support - do not modify
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent()
    {
      this.richTextBox1 = new System.Windows.Forms.RichTextBox();
      this.pnlHeader.SuspendLayout();
      this.SuspendLayout();
      // 
      // pnlHeader
      // 
      this.pnlHeader.Size = new System.Drawing.Size(443, 32);
      // 
      // lblTitel
      // 
      this.lblTitel.Size = new System.Drawing.Size(59, 13);
      this.lblTitel.Text = "Information";
      // 
      // btnAbbrechen
      // 
      this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      this.btnAbbrechen.Location = new System.Drawing.Point(280, 353);
      this.btnAbbrechen.Visible = false;
      // 
      // btnOk
      // 
      this.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel;
      this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
      this.btnOk.Location = new System.Drawing.Point(170, 353);
      this.btnOk.Size = new System.Drawing.Size(105, 25);
      this.btnOk.Text = "Schließen";
      this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
      // 
      // richTextBox1
      // 
      this.richTextBox1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left 
                                                                       | System.Windows.Forms.AnchorStyles.Right;
      this.richTextBox1.Location = new System.Drawing.Point(9, 38);
      this.richTextBox1.Name = "richTextBox1";
      this.richTextBox1.ReadOnly = true;
      this.richTextBox1.Size = new System.Drawing.Size(428, 309);
      this.richTextBox1.TabIndex = 32;
      this.richTextBox1.Text = "";
      this.richTextBox1.LinkClicked += new System.Windows.Forms.LinkClickedEventHandler(this.richTextBox1_LinkClicked);
      // 
      // RTFInfoBox
      // 
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
      this.CancelButton = this.btnOk;
      this.ClientSize = new System.Drawing.Size(443, 381);
      this.Controls.Add(this.richTextBox1);
      this.Name = "RTFInfoBox";
      this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
      this.Text = "Information";
      this.Titel = "Information";
      this.Load += new System.EventHandler(this.RTFInfoBox_Load);
      this.Controls.SetChildIndex(this.richTextBox1, 0);
      this.Controls.SetChildIndex(this.btnAbbrechen, 0);
      this.Controls.SetChildIndex(this.pnlHeader, 0);
      this.Controls.SetChildIndex(this.btnOk, 0);
      this.pnlHeader.ResumeLayout(false);
      this.pnlHeader.PerformLayout();
      this.ResumeLayout(false);
    }

    #endregion

    protected string mIdentifier = string.Empty;
    protected string mPath = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath();

    private System.Windows.Forms.RichTextBox richTextBox1;
  }
}
