namespace Common_UI.ApplicationFrames
{
  partial class KundenImExport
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
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(KundenImExport));
      this.btnVerschieben = new Infragistics.Win.Misc.UltraButton();
      this.btnKopieren = new Infragistics.Win.Misc.UltraButton();
      this.treeViewFolderBrowser1 = new Raccoom.Windows.Forms.TreeViewFolderBrowser();
      this.treeKunden = new System.Windows.Forms.TreeView();
      this.lblFolderTitel = new Infragistics.Win.Misc.UltraLabel();
      this.lblKundenTitel = new Infragistics.Win.Misc.UltraLabel();
      this.btnSelectAll = new Infragistics.Win.Misc.UltraButton();
      this.btnDeselectAll = new Infragistics.Win.Misc.UltraButton();
      this.pnlHeader.SuspendLayout();
      this.SuspendLayout();
      // 
      // pnlHeader
      // 
      this.pnlHeader.Size = new System.Drawing.Size(765, 32);
      // 
      // lblTitel
      // 
      this.lblTitel.Text = "Kundenexport";
      // 
      // btnAbbrechen
      // 
      this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      this.btnAbbrechen.Location = new System.Drawing.Point(650, 479);
      this.btnAbbrechen.Text = "Schließen";
      this.btnAbbrechen.Visible = false;
      // 
      // btnOk
      // 
      this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
      this.btnOk.Location = new System.Drawing.Point(474, 479);
      this.btnOk.Size = new System.Drawing.Size(128, 25);
      this.btnOk.Text = "Schließen";
      this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
      // 
      // btnVerschieben
      // 
      this.btnVerschieben.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
      this.btnVerschieben.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      this.btnVerschieben.BackColor = System.Drawing.Color.White;
      this.btnVerschieben.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
      this.btnVerschieben.ForeColor = System.Drawing.Color.Black;
      this.btnVerschieben.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
      this.btnVerschieben.Location = new System.Drawing.Point(340, 479);
      this.btnVerschieben.Name = "btnVerschieben";
      this.btnVerschieben.Size = new System.Drawing.Size(128, 25);
      this.btnVerschieben.TabIndex = 32;
      this.btnVerschieben.Tag = "buttonDefault";
      this.btnVerschieben.Text = "Verschieben";
      this.btnVerschieben.Click += new System.EventHandler(this.btnVerschieben_Click);
      // 
      // btnKopieren
      // 
      this.btnKopieren.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
      this.btnKopieren.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      this.btnKopieren.BackColor = System.Drawing.Color.White;
      this.btnKopieren.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
      this.btnKopieren.ForeColor = System.Drawing.Color.Black;
      this.btnKopieren.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
      this.btnKopieren.Appearance.ImageHAlign = Infragistics.Win.HAlign.Left;
      this.btnKopieren.Appearance.ImageVAlign = Infragistics.Win.VAlign.Bottom;
      this.btnKopieren.Location = new System.Drawing.Point(206, 479);
      this.btnKopieren.Name = "btnKopieren";
      this.btnKopieren.Size = new System.Drawing.Size(128, 25);
      this.btnKopieren.TabIndex = 33;
      this.btnKopieren.Tag = "buttonDefault";
      this.btnKopieren.Text = "Kopieren";
      this.btnKopieren.Click += new System.EventHandler(this.btnKopieren_Click);
      // 
      // treeViewFolderBrowser1
      // 
      this.treeViewFolderBrowser1.CheckboxBehaviorMode = Raccoom.Windows.Forms.CheckboxBehaviorMode.None;
      this.treeViewFolderBrowser1.DataSource = null;
      this.treeViewFolderBrowser1.HideSelection = false;
      this.treeViewFolderBrowser1.Location = new System.Drawing.Point(15, 102);
      this.treeViewFolderBrowser1.Name = "treeViewFolderBrowser1";
      this.treeViewFolderBrowser1.RootFolder = System.Environment.SpecialFolder.Desktop;
      this.treeViewFolderBrowser1.SelectedDirectories = ((System.Collections.Specialized.StringCollection)(resources.GetObject("treeViewFolderBrowser1.SelectedDirectories")));
      this.treeViewFolderBrowser1.Size = new System.Drawing.Size(258, 371);
      this.treeViewFolderBrowser1.TabIndex = 34;
      this.treeViewFolderBrowser1.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.treeViewFolderBrowser1_AfterSelect);
      // 
      // treeKunden
      // 
      this.treeKunden.CheckBoxes = true;
      this.treeKunden.Location = new System.Drawing.Point(296, 102);
      this.treeKunden.Name = "treeKunden";
      this.treeKunden.ShowRootLines = false;
      this.treeKunden.Size = new System.Drawing.Size(428, 312);
      this.treeKunden.TabIndex = 35;
      this.treeKunden.Tag = "useParentBackColor";
      // 
      // lblFolderTitel
      // 
      this.lblFolderTitel.Location = new System.Drawing.Point(15, 62);
      this.lblFolderTitel.Name = "lblFolderTitel";
      this.lblFolderTitel.Size = new System.Drawing.Size(258, 30);
      this.lblFolderTitel.TabIndex = 36;
      this.lblFolderTitel.Text = "Bitte wählen Sie das Verzeichnis aus,\r\nin dem Ihre Kunden gespeichert sind:";
      // 
      // lblKundenTitel
      // 
      this.lblKundenTitel.Location = new System.Drawing.Point(296, 74);
      this.lblKundenTitel.Name = "lblKundenTitel";
      this.lblKundenTitel.Size = new System.Drawing.Size(428, 22);
      this.lblKundenTitel.TabIndex = 37;
      this.lblKundenTitel.Text = "Bitte wählen Sie die Kunden aus, die Sie importieren möchten:";
      // 
      // btnSelectAll
      // 
      this.btnSelectAll.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
      this.btnSelectAll.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      this.btnSelectAll.BackColor = System.Drawing.Color.White;
      this.btnSelectAll.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
      this.btnSelectAll.ForeColor = System.Drawing.Color.Black;
      this.btnSelectAll.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
      this.btnSelectAll.Appearance.ImageHAlign = Infragistics.Win.HAlign.Left;
      this.btnSelectAll.Appearance.ImageVAlign = Infragistics.Win.VAlign.Bottom;
      this.btnSelectAll.Location = new System.Drawing.Point(296, 420);
      this.btnSelectAll.Name = "btnSelectAll";
      this.btnSelectAll.Size = new System.Drawing.Size(191, 25);
      this.btnSelectAll.TabIndex = 38;
      this.btnSelectAll.Tag = "buttonDefault";
      this.btnSelectAll.Text = "Alle Kunden auswählen";
      this.btnSelectAll.Click += new System.EventHandler(this.btnSelectAll_Click);
      // 
      // btnDeselectAll
      // 
      this.btnDeselectAll.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
      this.btnDeselectAll.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      this.btnDeselectAll.BackColor = System.Drawing.Color.White;
      this.btnDeselectAll.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
      this.btnDeselectAll.ForeColor = System.Drawing.Color.Black;
      this.btnDeselectAll.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
      this.btnDeselectAll.Appearance.ImageHAlign = Infragistics.Win.HAlign.Left;
      this.btnDeselectAll.Appearance.ImageVAlign = Infragistics.Win.VAlign.Bottom;
      this.btnDeselectAll.Location = new System.Drawing.Point(533, 420);
      this.btnDeselectAll.Name = "btnDeselectAll";
      this.btnDeselectAll.Size = new System.Drawing.Size(191, 25);
      this.btnDeselectAll.TabIndex = 39;
      this.btnDeselectAll.Tag = "buttonDefault";
      this.btnDeselectAll.Text = "Auswahl zurücksetzen";
      this.btnDeselectAll.Click += new System.EventHandler(this.btnDeselectAll_Click);
      // 
      // KundenImExport
      // 
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
      this.ClientSize = new System.Drawing.Size(765, 515);
      this.Controls.Add(this.btnDeselectAll);
      this.Controls.Add(this.btnSelectAll);
      this.Controls.Add(this.lblKundenTitel);
      this.Controls.Add(this.lblFolderTitel);
      this.Controls.Add(this.treeKunden);
      this.Controls.Add(this.btnVerschieben);
      this.Controls.Add(this.btnKopieren);
      this.Controls.Add(this.treeViewFolderBrowser1);
      this.Name = "KundenImExport";
      this.Titel = "Kundenexport";
      this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.KundenImExport_FormClosing);
      this.Controls.SetChildIndex(this.treeViewFolderBrowser1, 0);
      this.Controls.SetChildIndex(this.btnKopieren, 0);
      this.Controls.SetChildIndex(this.btnVerschieben, 0);
      this.Controls.SetChildIndex(this.btnOk, 0);
      this.Controls.SetChildIndex(this.btnAbbrechen, 0);
      this.Controls.SetChildIndex(this.pnlHeader, 0);
      this.Controls.SetChildIndex(this.treeKunden, 0);
      this.Controls.SetChildIndex(this.lblFolderTitel, 0);
      this.Controls.SetChildIndex(this.lblKundenTitel, 0);
      this.Controls.SetChildIndex(this.btnSelectAll, 0);
      this.Controls.SetChildIndex(this.btnDeselectAll, 0);
      this.pnlHeader.ResumeLayout(false);
      this.pnlHeader.PerformLayout();
      this.ResumeLayout(false);

    }

    #endregion

    private Infragistics.Win.Misc.UltraButton btnVerschieben;
    private Infragistics.Win.Misc.UltraButton btnKopieren;
    private Raccoom.Windows.Forms.TreeViewFolderBrowser treeViewFolderBrowser1;
    private System.Windows.Forms.TreeView treeKunden;
    private Infragistics.Win.Misc.UltraLabel lblFolderTitel;
    private Infragistics.Win.Misc.UltraLabel lblKundenTitel;
    private Infragistics.Win.Misc.UltraButton btnSelectAll;
    private Infragistics.Win.Misc.UltraButton btnDeselectAll;
  }
}
