namespace Common_UI.ApplicationFrames
{
    partial class UnternehmensUebersicht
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

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(UnternehmensUebersicht));
            this.rdbAlleKundenAnzeigen = new System.Windows.Forms.RadioButton();
            this.rdbKundenSuchen = new System.Windows.Forms.RadioButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.txtSuchstring = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.btnSuchen = new Infragistics.Win.Misc.UltraButton();
            this.treeKunden = new System.Windows.Forms.TreeView();
            this.flexGridcontextMenu = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.oeffnenToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmLoeschen = new System.Windows.Forms.ToolStripMenuItem();
            this.pnlHeader.SuspendLayout();
            this.flexGridcontextMenu.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(731, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(119, 13);
            this.lblTitel.Text = "Unternehmensübersicht";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(381, 403);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(243, 403);
            this.btnOk.Text = "Öffnen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // rdbAlleKundenAnzeigen
            // 
            this.rdbAlleKundenAnzeigen.AutoSize = true;
            this.rdbAlleKundenAnzeigen.Checked = true;
            this.rdbAlleKundenAnzeigen.Location = new System.Drawing.Point(22, 59);
            this.rdbAlleKundenAnzeigen.Name = "rdbAlleKundenAnzeigen";
            this.rdbAlleKundenAnzeigen.Size = new System.Drawing.Size(201, 17);
            this.rdbAlleKundenAnzeigen.TabIndex = 6;
            this.rdbAlleKundenAnzeigen.TabStop = true;
            this.rdbAlleKundenAnzeigen.Text = "Alle erfassten Unternehmen anzeigen";
            this.rdbAlleKundenAnzeigen.CheckedChanged += new System.EventHandler(this.rdbAlleKundenAnzeigen_CheckedChanged);
            // 
            // rdbKundenSuchen
            // 
            this.rdbKundenSuchen.AutoSize = true;
            this.rdbKundenSuchen.Location = new System.Drawing.Point(22, 83);
            this.rdbKundenSuchen.Name = "rdbKundenSuchen";
            this.rdbKundenSuchen.Size = new System.Drawing.Size(200, 17);
            this.rdbKundenSuchen.TabIndex = 7;
            this.rdbKundenSuchen.Text = "Ein bestimmtes Unternehmen suchen";
            this.rdbKundenSuchen.CheckedChanged += new System.EventHandler(this.rdbKundenSuchen_CheckedChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(19, 114);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(246, 39);
            this.label1.TabIndex = 8;
            this.label1.Text = "Bitte geben Sie den Namen des Unternehmens ein:";
            // 
            // txtSuchstring
            // 
            this.txtSuchstring.Enabled = false;
            this.txtSuchstring.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtSuchstring.Location = new System.Drawing.Point(21, 160);
            this.txtSuchstring.Name = "txtSuchstring";
            this.txtSuchstring.Size = new System.Drawing.Size(145, 21);
            this.txtSuchstring.TabIndex = 9;
            this.txtSuchstring.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtSuchstring_KeyDown);
            // 
            // btnSuchen
            // 
            this.btnSuchen.BackColor = System.Drawing.Color.White;
            this.btnSuchen.Enabled = false;
            this.btnSuchen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnSuchen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnSuchen.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnSuchen.Location = new System.Drawing.Point(179, 158);
            this.btnSuchen.Name = "btnSuchen";
            this.btnSuchen.Size = new System.Drawing.Size(85, 25);
            this.btnSuchen.TabIndex = 10;
            this.btnSuchen.Tag = "buttonDefault";
            this.btnSuchen.Text = "Suchen";
            this.btnSuchen.Click += new System.EventHandler(this.btnSuchen_Click);
            // 
            // treeKunden
            // 
            this.treeKunden.ContextMenuStrip = this.flexGridcontextMenu;
            this.treeKunden.Location = new System.Drawing.Point(277, 54);
            this.treeKunden.Name = "treeKunden";
            this.treeKunden.Size = new System.Drawing.Size(428, 332);
            this.treeKunden.TabIndex = 11;
            this.treeKunden.Tag = "useParentBackColor";
            this.treeKunden.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.treeKunden_AfterSelect);
            this.treeKunden.NodeMouseClick += new System.Windows.Forms.TreeNodeMouseClickEventHandler(this.treeKunden_NodeMouseClick);
            this.treeKunden.DoubleClick += new System.EventHandler(this.treeKunden_DoubleClick);
            // 
            // flexGridcontextMenu
            // 
            this.flexGridcontextMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.oeffnenToolStripMenuItem,
            this.tsmLoeschen});
            this.flexGridcontextMenu.Name = "flexGridcontextMenu";
            this.flexGridcontextMenu.Size = new System.Drawing.Size(114, 48);
            this.flexGridcontextMenu.Opening += new System.ComponentModel.CancelEventHandler(this.flexGridcontextMenu_Opening);
            // 
            // oeffnenToolStripMenuItem
            // 
            this.oeffnenToolStripMenuItem.Name = "oeffnenToolStripMenuItem";
            this.oeffnenToolStripMenuItem.Size = new System.Drawing.Size(113, 22);
            this.oeffnenToolStripMenuItem.Text = "Öffnen";
            this.oeffnenToolStripMenuItem.Click += new System.EventHandler(this.oeffnenToolStripMenuItem_Click);
            // 
            // tsmLoeschen
            // 
            this.tsmLoeschen.Name = "tsmLoeschen";
            this.tsmLoeschen.Size = new System.Drawing.Size(113, 22);
            this.tsmLoeschen.Text = "Löschen";
            this.tsmLoeschen.Click += new System.EventHandler(this.tsmLoeschen_Click);
            // 
            // UnternehmensUebersicht
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(731, 434);
            this.Controls.Add(this.btnSuchen);
            this.Controls.Add(this.txtSuchstring);
            this.Controls.Add(this.rdbKundenSuchen);
            this.Controls.Add(this.rdbAlleKundenAnzeigen);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.treeKunden);
            this.Name = "UnternehmensUebersicht";
            this.Titel = "Unternehmensübersicht";
            this.Controls.SetChildIndex(this.treeKunden, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.rdbAlleKundenAnzeigen, 0);
            this.Controls.SetChildIndex(this.rdbKundenSuchen, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.txtSuchstring, 0);
            this.Controls.SetChildIndex(this.btnSuchen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.flexGridcontextMenu.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.RadioButton rdbAlleKundenAnzeigen;
        private System.Windows.Forms.RadioButton rdbKundenSuchen;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtSuchstring;
        private Infragistics.Win.Misc.UltraButton btnSuchen;
        private System.Windows.Forms.TreeView treeKunden;
        private System.Windows.Forms.ContextMenuStrip flexGridcontextMenu;
        private System.Windows.Forms.ToolStripMenuItem tsmLoeschen;
        private System.Windows.Forms.ToolStripMenuItem oeffnenToolStripMenuItem;
       
    }
}
