namespace Common_UI.ApplicationFrames
{
  partial class HTMLInfoBox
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

    #region Windows Form Designer generated code

    private void InitializeComponent()
    {
      this.webBrowser1 = new System.Windows.Forms.RichTextBox();
      this.pnlHeader.SuspendLayout();
      this.SuspendLayout();
      this.pnlHeader.Size = new System.Drawing.Size(443, 32);
      this.lblTitel.Text = "Information";
      this.btnAbbrechen.Location = new System.Drawing.Point(280, 353);
      this.btnAbbrechen.Visible = false;
      this.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel;
      this.btnOk.Location = new System.Drawing.Point(170, 353);
      this.btnOk.Size = new System.Drawing.Size(105, 25);
      this.btnOk.Text = "Schließen";
      this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
      this.webBrowser1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom
                                | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
      this.webBrowser1.BackColor = System.Drawing.Color.White;
      this.webBrowser1.BorderStyle = System.Windows.Forms.BorderStyle.None;
      this.webBrowser1.Location = new System.Drawing.Point(9, 38);
      this.webBrowser1.Name = "webBrowser1";
      this.webBrowser1.ReadOnly = true;
      this.webBrowser1.Size = new System.Drawing.Size(428, 309);
      this.webBrowser1.TabIndex = 32;
      this.webBrowser1.Text = "";
      this.webBrowser1.LinkClicked += new System.Windows.Forms.LinkClickedEventHandler(this.webBrowser1_LinkClicked);
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
      this.CancelButton = this.btnOk;
      this.ClientSize = new System.Drawing.Size(443, 381);
      this.Controls.Add(this.webBrowser1);
      this.Name = "HTMLInfoBox";
      this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
      this.Text = "Information";
      this.Titel = "Information";
      this.Load += new System.EventHandler(this.HTMLInfoBox_Load);
      this.Controls.SetChildIndex(this.webBrowser1, 0);
      this.Controls.SetChildIndex(this.btnAbbrechen, 0);
      this.Controls.SetChildIndex(this.pnlHeader, 0);
      this.Controls.SetChildIndex(this.btnOk, 0);
      this.pnlHeader.ResumeLayout(false);
      this.pnlHeader.PerformLayout();
      this.ResumeLayout(false);
    }

    #endregion

    /// <summary>
    /// The page's text view; it keeps the browser's name, under which subclasses size it.
    /// </summary>
    public System.Windows.Forms.RichTextBox webBrowser1;
  }
}
