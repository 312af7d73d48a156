using Common_UI.CustomControls;

namespace Common_UI.ApplicationFrames
{
    partial class CustomInfoBox : Common_UI.ApplicationImplementation.Base.UIDetailmasken
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        #region Pro-Mostro Variablen
        private System.Windows.Forms.RichTextBox richTextMessage;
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
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(347, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(35, 18);
            this.lblTitel.Text = "Info";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(-404, 63);
            this.btnAbbrechen.Size = new System.Drawing.Size(80, 23);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(124, 207);
            this.btnOk.Size = new System.Drawing.Size(104, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // richTextMessage
            // 
            this.richTextMessage.BackColor = System.Drawing.SystemColors.Control;
            this.richTextMessage.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.richTextMessage.Location = new System.Drawing.Point(4, 38);
            this.richTextMessage.Name = "richTextMessage";
            this.richTextMessage.Size = new System.Drawing.Size(331, 159);
            this.richTextMessage.TabIndex = 7;
            this.richTextMessage.Text = "MessageBox-Text";
            // 
            // CustomInfoBox
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(347, 239);
            this.Controls.Add(this.richTextMessage);
            this.Name = "CustomInfoBox";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Titel = "Info";
            this.TopMost = true;
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.richTextMessage, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
