using Common_UI.CustomControls;

namespace Common_UI.ApplicationFrames
{
    partial class CopyMessageBox : Common_UI.ApplicationImplementation.Base.UIDetailmasken
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        #region Pro-Mostro :  .
        protected System.Windows.Forms.RichTextBox richTextMessage;
        private Infragistics.Win.Misc.UltraButton btnAll;
        private Infragistics.Win.Misc.UltraButton btnNein;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox1;
        #endregion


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

        #region Vom Windows Form-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.richTextMessage = new System.Windows.Forms.RichTextBox();
            this.btnAll = new Infragistics.Win.Misc.UltraButton();
            this.btnNein = new Infragistics.Win.Misc.UltraButton();
            this.pictureBox1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(538, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(44, 13);
            this.lblTitel.Text = "Hinweis";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(417, 137);
            this.btnAbbrechen.Size = new System.Drawing.Size(109, 25);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(25, 137);
            this.btnOk.Size = new System.Drawing.Size(109, 25);
            this.btnOk.Text = "Ja";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // richTextMessage
            // 
            this.richTextMessage.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.richTextMessage.BackColor = System.Drawing.SystemColors.Control;
            this.richTextMessage.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.richTextMessage.Location = new System.Drawing.Point(68, 41);
            this.richTextMessage.Name = "richTextMessage";
            this.richTextMessage.ReadOnly = true;
            this.richTextMessage.Size = new System.Drawing.Size(458, 65);
            this.richTextMessage.TabIndex = 7;
            this.richTextMessage.TabStop = false;
            this.richTextMessage.Tag = "useParentBackColor";
            this.richTextMessage.Text = "MessageBox-Text";
            // 
            // btnAll
            // 
            this.btnAll.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom)));
            this.btnAll.BackColor = System.Drawing.Color.White;
            this.btnAll.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAll.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnAll.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button;
            this.btnAll.ForeColor = System.Drawing.Color.Black;
            this.btnAll.Location = new System.Drawing.Point(155, 137);
            this.btnAll.Name = "btnAll";
            this.btnAll.Size = new System.Drawing.Size(109, 25);
            this.btnAll.TabIndex = 32;
            this.btnAll.Tag = "buttonDefault";
            this.btnAll.Text = "Ja, alle";
            this.btnAll.Click += new System.EventHandler(this.btnAll_Click);
            // 
            // btnNein
            // 
            this.btnNein.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom)));
            this.btnNein.BackColor = System.Drawing.Color.White;
            this.btnNein.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnNein.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnNein.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button;
            this.btnNein.ForeColor = System.Drawing.Color.Black;
            this.btnNein.Location = new System.Drawing.Point(283, 137);
            this.btnNein.Name = "btnNein";
            this.btnNein.Size = new System.Drawing.Size(109, 25);
            this.btnNein.TabIndex = 33;
            this.btnNein.Tag = "buttonDefault";
            this.btnNein.Text = "Nein";
            this.btnNein.Click += new System.EventHandler(this.btnNein_Click);
            // 
            // pictureBox1
            // 
            this.pictureBox1.Location = new System.Drawing.Point(12, 41);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(36, 36);
            this.pictureBox1.TabIndex = 34;
            this.pictureBox1.TabStop = false;
            // 
            // CopyMessageBox
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(538, 173);
            this.Controls.Add(this.pictureBox1);
            this.Controls.Add(this.btnNein);
            this.Controls.Add(this.richTextMessage);
            this.Controls.Add(this.btnAll);
            this.Name = "CopyMessageBox";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Titel = "Hinweis";
            this.TopMost = true;
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnAll, 0);
            this.Controls.SetChildIndex(this.richTextMessage, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnNein, 0);
            this.Controls.SetChildIndex(this.pictureBox1, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
