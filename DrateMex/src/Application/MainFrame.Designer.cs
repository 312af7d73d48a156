using DrateMex.ApplicationControls;

namespace DrateMex.Application
{
    partial class MainFrame
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        private DrateMex.ApplicationControls.AVPCLStartseite brinonoMainStartSeite;
        private System.Windows.Forms.ToolTip toolTip1;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox2;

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
            this.components = new System.ComponentModel.Container();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.pictureBox2 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.brinonoMainStartSeite = new DrateMex.ApplicationControls.AVPCLStartseite();
            this.pnlHeader.SuspendLayout();
            this.pnlData.SuspendLayout();
            this.SuspendLayout();
            // 
            // topPanel
            // 
            this.topPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.topPanel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(106)))), ((int)(((byte)(157)))), ((int)(((byte)(184)))));
            this.topPanel.ForeColor = System.Drawing.SystemColors.ControlText;
            this.topPanel.Size = new System.Drawing.Size(1042, 50);
            // 
            // pnlHeader
            // 
            this.pnlHeader.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(204)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.pnlHeader.ForeColor = System.Drawing.SystemColors.ControlText;
            this.pnlHeader.Size = new System.Drawing.Size(1042, 630);
            // 
            // lblName
            // 
            this.lblName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(1)))), ((int)(((byte)(14)))));
            this.lblName.Visible = false;
            // 
            // cmbSzenarien
            // 
            this.cmbSzenarien.ForeColor = System.Drawing.Color.Black;
            this.cmbSzenarien.Location = new System.Drawing.Point(609, 4);
            // 
            // lblSzenario
            // 
            this.lblSzenario.Location = new System.Drawing.Point(540, 4);
            // 
            // mLeftPanel
            // 
            this.mLeftPanel.BackColor = System.Drawing.Color.Transparent;
            this.mLeftPanel.ForeColor = System.Drawing.SystemColors.ControlText;
            // 
            // UINavigation
            // 
            this.UINavigation.BackColor = System.Drawing.Color.White;
            this.UINavigation.ForeColor = System.Drawing.SystemColors.ControlText;
            this.UINavigation.Size = new System.Drawing.Size(842, 600);
            // 
            // pnlData
            // 
            this.pnlData.Size = new System.Drawing.Size(1042, 28);
            // 
            // toolTip1
            // 
            this.toolTip1.IsBalloon = true;
            this.toolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info;
            this.toolTip1.ToolTipTitle = "Berechnungssoftware SyraNor";
            // 
            // pictureBox2
            // 
            this.pictureBox2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.pictureBox2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(204)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.pictureBox2.Cursor = System.Windows.Forms.Cursors.Hand;
            this.pictureBox2.Location = new System.Drawing.Point(960, 29);
            this.pictureBox2.Name = "pictureBox2";
            this.pictureBox2.Size = new System.Drawing.Size(70, 70);
            this.pictureBox2.TabIndex = 35;
            this.pictureBox2.TabStop = false;
            this.pictureBox2.Tag = "ignore";
            this.pictureBox2.Click += new System.EventHandler(this.pictureBox2_Click);
            // 
            // brinonoMainStartSeite
            // 
            this.brinonoMainStartSeite.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.brinonoMainStartSeite.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(154)))), ((int)(((byte)(189)))));
            this.brinonoMainStartSeite.Font = new System.Drawing.Font("Times New Roman", 10F);
            this.brinonoMainStartSeite.ForeColor = System.Drawing.Color.DarkBlue;
            this.brinonoMainStartSeite.Location = new System.Drawing.Point(0, 104);
            this.brinonoMainStartSeite.Name = "brinonoMainStartSeite";
            this.brinonoMainStartSeite.Size = new System.Drawing.Size(1042, 599);
            this.brinonoMainStartSeite.TabIndex = 2;
            this.brinonoMainStartSeite.TabStop = false;
            this.brinonoMainStartSeite.Tag = "ignore_all";
            // 
            // MainFrame
            // 
            this.ClientSize = new System.Drawing.Size(1042, 704);
            this.Controls.Add(this.pictureBox2);
            this.Controls.Add(this.brinonoMainStartSeite);
            this.DoubleBuffered = true;
            this.ForeColor = System.Drawing.SystemColors.ControlText;
            this.KeyPreview = true;
            this.Name = "MainFrame";
            this.Controls.SetChildIndex(this.pcbLogo, 0);
            this.Controls.SetChildIndex(this.brinonoMainStartSeite, 0);
            this.Controls.SetChildIndex(this.UINavigation, 0);
            this.Controls.SetChildIndex(this.mLeftPanel, 0);
            this.Controls.SetChildIndex(this.topPanel, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.pictureBox2, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlData.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

    }
}
