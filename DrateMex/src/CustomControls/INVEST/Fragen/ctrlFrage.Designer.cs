namespace DrateMex.CustomControls.INVEST.Fragen {
    partial class ctrlFrage {

        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing) {
            if(disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.grpFrage1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbAW1 = new DrateMex.CustomControls.INVEST.Fragen.MyRadioButton(this.components);
            this.rdbAW2 = new DrateMex.CustomControls.INVEST.Fragen.MyRadioButton(this.components);
            this.rdbAW3 = new DrateMex.CustomControls.INVEST.Fragen.MyRadioButton(this.components);
            this.rdbAW4 = new DrateMex.CustomControls.INVEST.Fragen.MyRadioButton(this.components);
            this.rdbAW5 = new DrateMex.CustomControls.INVEST.Fragen.MyRadioButton(this.components);
            this.rdbAW6 = new DrateMex.CustomControls.INVEST.Fragen.MyRadioButton(this.components);
            this.rdbAW7 = new DrateMex.CustomControls.INVEST.Fragen.MyRadioButton(this.components);
            this.rdbAW8 = new DrateMex.CustomControls.INVEST.Fragen.MyRadioButton(this.components);
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpFrage1)).BeginInit();
            this.grpFrage1.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // grpFrage1
            // 
            this.grpFrage1.Controls.Add(this.flowLayoutPanel1);
            this.grpFrage1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpFrage1.Location = new System.Drawing.Point(0, 0);
            this.grpFrage1.Name = "grpFrage1";
            this.grpFrage1.Size = new System.Drawing.Size(630, 266);
            this.grpFrage1.TabIndex = 7;
            this.grpFrage1.Text = "Fragenummer";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.label1);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbAW1);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbAW2);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbAW3);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbAW4);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbAW5);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbAW6);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbAW7);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbAW8);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(6, 18);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(618, 242);
            this.flowLayoutPanel1.TabIndex = 9;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 4);
            this.label1.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(616, 22);
            this.label1.TabIndex = 8;
            this.label1.Text = "label1";
            // 
            // rdbAW1
            // 
            this.rdbAW1.Location = new System.Drawing.Point(0, 30);
            this.rdbAW1.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.rdbAW1.Name = "rdbAW1";
            this.rdbAW1.Size = new System.Drawing.Size(616, 22);
            this.rdbAW1.SuspendCheckedChangedEvent = false;
            this.rdbAW1.TabIndex = 0;
            this.rdbAW1.TabStop = true;
            this.rdbAW1.Text = "AW1";
            this.rdbAW1.Visible = false;
            this.rdbAW1.CheckedChanged += new System.EventHandler(this.rdbAW1_CheckedChanged);
            // 
            // rdbAW2
            // 
            this.rdbAW2.Location = new System.Drawing.Point(0, 56);
            this.rdbAW2.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.rdbAW2.Name = "rdbAW2";
            this.rdbAW2.Size = new System.Drawing.Size(616, 22);
            this.rdbAW2.SuspendCheckedChangedEvent = false;
            this.rdbAW2.TabIndex = 1;
            this.rdbAW2.TabStop = true;
            this.rdbAW2.Text = "AW2";
            this.rdbAW2.Visible = false;
            this.rdbAW2.CheckedChanged += new System.EventHandler(this.rdbAW1_CheckedChanged);
            // 
            // rdbAW3
            // 
            this.rdbAW3.Location = new System.Drawing.Point(0, 82);
            this.rdbAW3.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.rdbAW3.Name = "rdbAW3";
            this.rdbAW3.Size = new System.Drawing.Size(616, 22);
            this.rdbAW3.SuspendCheckedChangedEvent = false;
            this.rdbAW3.TabIndex = 2;
            this.rdbAW3.TabStop = true;
            this.rdbAW3.Text = "AW3";
            this.rdbAW3.Visible = false;
            this.rdbAW3.CheckedChanged += new System.EventHandler(this.rdbAW1_CheckedChanged);
            // 
            // rdbAW4
            // 
            this.rdbAW4.Location = new System.Drawing.Point(0, 108);
            this.rdbAW4.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.rdbAW4.Name = "rdbAW4";
            this.rdbAW4.Size = new System.Drawing.Size(616, 22);
            this.rdbAW4.SuspendCheckedChangedEvent = false;
            this.rdbAW4.TabIndex = 3;
            this.rdbAW4.TabStop = true;
            this.rdbAW4.Text = "AW4";
            this.rdbAW4.Visible = false;
            this.rdbAW4.CheckedChanged += new System.EventHandler(this.rdbAW1_CheckedChanged);
            // 
            // rdbAW5
            // 
            this.rdbAW5.Location = new System.Drawing.Point(0, 134);
            this.rdbAW5.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.rdbAW5.Name = "rdbAW5";
            this.rdbAW5.Size = new System.Drawing.Size(616, 22);
            this.rdbAW5.SuspendCheckedChangedEvent = false;
            this.rdbAW5.TabIndex = 4;
            this.rdbAW5.TabStop = true;
            this.rdbAW5.Text = "AW5";
            this.rdbAW5.Visible = false;
            this.rdbAW5.CheckedChanged += new System.EventHandler(this.rdbAW1_CheckedChanged);
            // 
            // rdbAW6
            // 
            this.rdbAW6.Location = new System.Drawing.Point(0, 160);
            this.rdbAW6.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.rdbAW6.Name = "rdbAW6";
            this.rdbAW6.Size = new System.Drawing.Size(616, 22);
            this.rdbAW6.SuspendCheckedChangedEvent = false;
            this.rdbAW6.TabIndex = 5;
            this.rdbAW6.TabStop = true;
            this.rdbAW6.Text = "AW6";
            this.rdbAW6.Visible = false;
            this.rdbAW6.CheckedChanged += new System.EventHandler(this.rdbAW1_CheckedChanged);
            // 
            // rdbAW7
            // 
            this.rdbAW7.Location = new System.Drawing.Point(0, 186);
            this.rdbAW7.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.rdbAW7.Name = "rdbAW7";
            this.rdbAW7.Size = new System.Drawing.Size(616, 22);
            this.rdbAW7.SuspendCheckedChangedEvent = false;
            this.rdbAW7.TabIndex = 6;
            this.rdbAW7.TabStop = true;
            this.rdbAW7.Text = "AW7";
            this.rdbAW7.Visible = false;
            this.rdbAW7.CheckedChanged += new System.EventHandler(this.rdbAW1_CheckedChanged);
            // 
            // rdbAW8
            // 
            this.rdbAW8.Location = new System.Drawing.Point(0, 212);
            this.rdbAW8.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.rdbAW8.Name = "rdbAW8";
            this.rdbAW8.Size = new System.Drawing.Size(616, 22);
            this.rdbAW8.SuspendCheckedChangedEvent = false;
            this.rdbAW8.TabIndex = 7;
            this.rdbAW8.TabStop = true;
            this.rdbAW8.Text = "AW8";
            this.rdbAW8.Visible = false;
            this.rdbAW8.CheckedChanged += new System.EventHandler(this.rdbAW1_CheckedChanged);
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // ctrlFrage
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpFrage1);
            this.Name = "ctrlFrage";
            this.Size = new System.Drawing.Size(630, 266);
            ((System.ComponentModel.ISupportInitialize)(this.grpFrage1)).EndInit();
            this.grpFrage1.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

    }

}
