using Common_UI.CustomControls;

namespace Common_UI.ApplicationFrames
{
    partial class CustomMessageBox : Common_UI.ApplicationImplementation.Base.UIDetailmasken
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        #region Pro-Mostro :  .
        protected System.Windows.Forms.RichTextBox richTextMessage;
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
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(358, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(44, 14);
            this.lblTitel.Text = "Hinweis";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(73, 144);
            this.btnAbbrechen.Size = new System.Drawing.Size(80, 23);
            this.btnAbbrechen.Visible = false;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(130, 143);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // richTextMessage
            // 
            this.richTextMessage.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.richTextMessage.BackColor = System.Drawing.SystemColors.Control;
            this.richTextMessage.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.richTextMessage.Location = new System.Drawing.Point(12, 41);
            this.richTextMessage.Name = "richTextMessage";
            this.richTextMessage.ReadOnly = true;
            this.richTextMessage.Size = new System.Drawing.Size(334, 96);
            this.richTextMessage.TabIndex = 7;
            this.richTextMessage.TabStop = false;
            this.richTextMessage.Tag = "useParentBackColor";
            this.richTextMessage.Text = "MessageBox-Text";
            // 
            // CustomMessageBox
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(358, 173);
            this.Controls.Add(this.richTextMessage);
            this.Name = "CustomMessageBox";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Titel = "Hinweis";
            this.TopMost = true;
            this.Load += new System.EventHandler(this.CustomMessageBox_Load);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.richTextMessage, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}
