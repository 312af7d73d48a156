namespace DrateMex.BIO.CustomControls
{
    partial class LegendePfeile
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

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.label22 = new Infragistics.Win.Misc.UltraLabel();
            this.label21 = new Infragistics.Win.Misc.UltraLabel();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.lblCaption = new Infragistics.Win.Misc.UltraLabel();
            this.lblTextGrau = new Infragistics.Win.Misc.UltraLabel();
            this.pictureBox5 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pictureBox4 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pictureBox3 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pictureBox2 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pictureBox1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.panel5 = new Infragistics.Win.Misc.UltraPanel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel3.ClientArea.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panel4.ClientArea.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel5.ClientArea.SuspendLayout();
            this.panel5.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // label22
            // 
            this.label22.Location = new System.Drawing.Point(22, 0);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(234, 22);
            this.label22.TabIndex = 139;
            this.label22.Text = "niedriger oder kein Absicherungsbedarf";
            // 
            // label21
            // 
            this.label21.Location = new System.Drawing.Point(22, 0);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(234, 22);
            this.label21.TabIndex = 138;
            this.label21.Text = "mittlerer Absicherungsbedarf";
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(22, 0);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(234, 22);
            this.label15.TabIndex = 137;
            this.label15.Text = "hoher Absicherungsbedarf";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(22, 0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(234, 22);
            this.label11.TabIndex = 136;
            this.label11.Text = "sehr hoher Absicherungsbedarf";
            // 
            // lblCaption
            // 
            this.lblCaption.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.lblCaption.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblCaption.Location = new System.Drawing.Point(3, 1);
            this.lblCaption.Name = "lblCaption";
            this.lblCaption.Size = new System.Drawing.Size(512, 22);
            this.lblCaption.TabIndex = 140;
            this.lblCaption.Tag = "labelBold";
            this.lblCaption.Text = "Absicherungsbedarf";
            // 
            // lblTextGrau
            // 
            this.lblTextGrau.Location = new System.Drawing.Point(22, 0);
            this.lblTextGrau.Name = "lblTextGrau";
            this.lblTextGrau.Size = new System.Drawing.Size(234, 22);
            this.lblTextGrau.TabIndex = 145;
            this.lblTextGrau.Text = "Absicherung nicht sinnvoll/nicht möglich";
            // 
            // pictureBox5
            // 
            this.pictureBox5.BorderShadowColor = System.Drawing.Color.Empty;
            this.pictureBox5.Location = new System.Drawing.Point(0, 3);
            this.pictureBox5.Name = "pictureBox5";
            this.pictureBox5.Size = new System.Drawing.Size(16, 16);
            this.pictureBox5.TabIndex = 146;
            // 
            // pictureBox4
            // 
            this.pictureBox4.BorderShadowColor = System.Drawing.Color.Empty;
            this.pictureBox4.Location = new System.Drawing.Point(0, 3);
            this.pictureBox4.Name = "pictureBox4";
            this.pictureBox4.Size = new System.Drawing.Size(16, 16);
            this.pictureBox4.TabIndex = 144;
            // 
            // pictureBox3
            // 
            this.pictureBox3.BorderShadowColor = System.Drawing.Color.Empty;
            this.pictureBox3.Location = new System.Drawing.Point(0, 3);
            this.pictureBox3.Name = "pictureBox3";
            this.pictureBox3.Size = new System.Drawing.Size(16, 16);
            this.pictureBox3.TabIndex = 143;
            // 
            // pictureBox2
            // 
            this.pictureBox2.BorderShadowColor = System.Drawing.Color.Empty;
            this.pictureBox2.Location = new System.Drawing.Point(0, 3);
            this.pictureBox2.Name = "pictureBox2";
            this.pictureBox2.Size = new System.Drawing.Size(16, 16);
            this.pictureBox2.TabIndex = 142;
            // 
            // pictureBox1
            // 
            this.pictureBox1.BorderShadowColor = System.Drawing.Color.Empty;
            this.pictureBox1.Location = new System.Drawing.Point(0, 3);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(16, 16);
            this.pictureBox1.TabIndex = 141;
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.pictureBox3);
            this.panel1.ClientArea.Controls.Add(this.label11);
            this.panel1.Location = new System.Drawing.Point(5, 4);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(261, 22);
            this.panel1.TabIndex = 147;
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.label15);
            this.panel2.ClientArea.Controls.Add(this.pictureBox2);
            this.panel2.Location = new System.Drawing.Point(271, 4);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(261, 22);
            this.panel2.TabIndex = 148;
            // 
            // panel3
            // 
            // 
            // panel3.ClientArea
            // 
            this.panel3.ClientArea.Controls.Add(this.pictureBox1);
            this.panel3.ClientArea.Controls.Add(this.label21);
            this.panel3.Location = new System.Drawing.Point(5, 30);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(261, 22);
            this.panel3.TabIndex = 149;
            // 
            // panel4
            // 
            // 
            // panel4.ClientArea
            // 
            this.panel4.ClientArea.Controls.Add(this.pictureBox4);
            this.panel4.ClientArea.Controls.Add(this.label22);
            this.panel4.Location = new System.Drawing.Point(271, 30);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(261, 22);
            this.panel4.TabIndex = 149;
            // 
            // panel5
            // 
            // 
            // panel5.ClientArea
            // 
            this.panel5.ClientArea.Controls.Add(this.pictureBox5);
            this.panel5.ClientArea.Controls.Add(this.lblTextGrau);
            this.panel5.Location = new System.Drawing.Point(5, 56);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(261, 22);
            this.panel5.TabIndex = 149;
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel1);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel2);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel3);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel4);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel5);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(6, 26);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(538, 87);
            this.flowLayoutPanel1.TabIndex = 150;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Left;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Top;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // LegendePfeile
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.Controls.Add(this.flowLayoutPanel1);
            this.Controls.Add(this.lblCaption);
            this.Name = "LegendePfeile";
            this.Size = new System.Drawing.Size(550, 118);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel3.ClientArea.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.panel4.ClientArea.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            this.panel5.ClientArea.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel label22;
        private Infragistics.Win.Misc.UltraLabel label21;
        private Infragistics.Win.Misc.UltraLabel label15;
        private Infragistics.Win.Misc.UltraLabel label11;
        private Infragistics.Win.Misc.UltraLabel lblCaption;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox1;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox2;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox3;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox4;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox5;
        private Infragistics.Win.Misc.UltraLabel lblTextGrau;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private Infragistics.Win.Misc.UltraPanel panel4;
        private Infragistics.Win.Misc.UltraPanel panel5;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

    }
}
