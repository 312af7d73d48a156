namespace DrateMex.CustomControls.INVEST.Fragen
{
    partial class ctrlFrage15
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlFrage15));
            this.grpFrage1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbAW_17_2 = new MyRadioButton();
            this.rdbAW_17_3 = new MyRadioButton();
            this.rdbAW_17_1 = new MyRadioButton();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbAW_16_2 = new MyRadioButton();
            this.rdbAW_16_3 = new MyRadioButton();
            this.rdbAW_16_1 = new MyRadioButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbAW_15_2 = new MyRadioButton();
            this.rdbAW_15_3 = new MyRadioButton();
            this.rdbAW_15_1 = new MyRadioButton();
            this.grpFrage1.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpFrage1
            // 
            this.grpFrage1.Controls.Add(this.panel3);
            this.grpFrage1.Controls.Add(this.panel2);
            this.grpFrage1.Controls.Add(this.panel1);
            this.grpFrage1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpFrage1.Location = new System.Drawing.Point(0, 0);
            this.grpFrage1.Name = "grpFrage1";
            this.grpFrage1.Size = new System.Drawing.Size(630, 425);
            this.grpFrage1.TabIndex = 7;
            this.grpFrage1.TabStop = false;
            this.grpFrage1.Text = "6. Sparverhalten";
            // 
            // panel3
            // 
            // 
            // panel3.ClientArea
            // 
            this.panel3.ClientArea.Controls.Add(this.label3);
            this.panel3.ClientArea.Controls.Add(this.rdbAW_17_2);
            this.panel3.ClientArea.Controls.Add(this.rdbAW_17_3);
            this.panel3.ClientArea.Controls.Add(this.rdbAW_17_1);
            this.panel3.Location = new System.Drawing.Point(6, 269);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(619, 148);
            this.panel3.TabIndex = 5;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(615, 66);
            this.label3.TabIndex = 8;
            this.label3.Text = resources.GetString("label3.Text");
            // 
            // rdbAW_17_2
            // 
            this.rdbAW_17_2.Location = new System.Drawing.Point(0, 96);
            this.rdbAW_17_2.Name = "rdbAW_17_2";
            this.rdbAW_17_2.Size = new System.Drawing.Size(614, 22);
            this.rdbAW_17_2.TabIndex = 1;
            this.rdbAW_17_2.TabStop = true;
            this.rdbAW_17_2.Text = "etwas höher ist";
            this.rdbAW_17_2.CheckedChanged += new System.EventHandler(this.rdbAW_17_1_CheckedChanged);
            // 
            // rdbAW_17_3
            // 
            this.rdbAW_17_3.Location = new System.Drawing.Point(0, 122);
            this.rdbAW_17_3.Name = "rdbAW_17_3";
            this.rdbAW_17_3.Size = new System.Drawing.Size(614, 22);
            this.rdbAW_17_3.TabIndex = 2;
            this.rdbAW_17_3.TabStop = true;
            this.rdbAW_17_3.Text = "höher ist";
            this.rdbAW_17_3.CheckedChanged += new System.EventHandler(this.rdbAW_17_1_CheckedChanged);
            // 
            // rdbAW_17_1
            // 
            this.rdbAW_17_1.Location = new System.Drawing.Point(0, 70);
            this.rdbAW_17_1.Name = "rdbAW_17_1";
            this.rdbAW_17_1.Size = new System.Drawing.Size(614, 22);
            this.rdbAW_17_1.TabIndex = 0;
            this.rdbAW_17_1.TabStop = true;
            this.rdbAW_17_1.Text = "gleich ist";
            this.rdbAW_17_1.CheckedChanged += new System.EventHandler(this.rdbAW_17_1_CheckedChanged);
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.label2);
            this.panel2.ClientArea.Controls.Add(this.rdbAW_16_2);
            this.panel2.ClientArea.Controls.Add(this.rdbAW_16_3);
            this.panel2.ClientArea.Controls.Add(this.rdbAW_16_1);
            this.panel2.Location = new System.Drawing.Point(6, 134);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(619, 130);
            this.panel2.TabIndex = 4;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(615, 44);
            this.label2.TabIndex = 8;
            this.label2.Text = resources.GetString("label2.Text");
            // 
            // rdbAW_16_2
            // 
            this.rdbAW_16_2.Location = new System.Drawing.Point(0, 74);
            this.rdbAW_16_2.Name = "rdbAW_16_2";
            this.rdbAW_16_2.Size = new System.Drawing.Size(614, 22);
            this.rdbAW_16_2.TabIndex = 1;
            this.rdbAW_16_2.TabStop = true;
            this.rdbAW_16_2.Text = "Stimmt teilweise";
            this.rdbAW_16_2.CheckedChanged += new System.EventHandler(this.rdbAW_16_1_CheckedChanged);
            // 
            // rdbAW_16_3
            // 
            this.rdbAW_16_3.Location = new System.Drawing.Point(0, 102);
            this.rdbAW_16_3.Name = "rdbAW_16_3";
            this.rdbAW_16_3.Size = new System.Drawing.Size(614, 22);
            this.rdbAW_16_3.TabIndex = 2;
            this.rdbAW_16_3.TabStop = true;
            this.rdbAW_16_3.Text = "Stimmt nicht";
            this.rdbAW_16_3.CheckedChanged += new System.EventHandler(this.rdbAW_16_1_CheckedChanged);
            // 
            // rdbAW_16_1
            // 
            this.rdbAW_16_1.Location = new System.Drawing.Point(0, 48);
            this.rdbAW_16_1.Name = "rdbAW_16_1";
            this.rdbAW_16_1.Size = new System.Drawing.Size(614, 22);
            this.rdbAW_16_1.TabIndex = 0;
            this.rdbAW_16_1.TabStop = true;
            this.rdbAW_16_1.Text = "Stimmt";
            this.rdbAW_16_1.CheckedChanged += new System.EventHandler(this.rdbAW_16_1_CheckedChanged);
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.label1);
            this.panel1.ClientArea.Controls.Add(this.rdbAW_15_2);
            this.panel1.ClientArea.Controls.Add(this.rdbAW_15_3);
            this.panel1.ClientArea.Controls.Add(this.rdbAW_15_1);
            this.panel1.Location = new System.Drawing.Point(6, 19);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(619, 108);
            this.panel1.TabIndex = 3;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(614, 22);
            this.label1.TabIndex = 8;
            this.label1.Text = "a) Für mich war Sicherheit bei der Geldanlage immer wichtiger als Ertrag.";
            // 
            // rdbAW_15_2
            // 
            this.rdbAW_15_2.Location = new System.Drawing.Point(0, 52);
            this.rdbAW_15_2.Name = "rdbAW_15_2";
            this.rdbAW_15_2.Size = new System.Drawing.Size(614, 22);
            this.rdbAW_15_2.TabIndex = 1;
            this.rdbAW_15_2.TabStop = true;
            this.rdbAW_15_2.Text = "Stimmt teilweise";
            this.rdbAW_15_2.CheckedChanged += new System.EventHandler(this.rdbAW_15_1_CheckedChanged);
            // 
            // rdbAW_15_3
            // 
            this.rdbAW_15_3.Location = new System.Drawing.Point(0, 78);
            this.rdbAW_15_3.Name = "rdbAW_15_3";
            this.rdbAW_15_3.Size = new System.Drawing.Size(614, 22);
            this.rdbAW_15_3.TabIndex = 2;
            this.rdbAW_15_3.TabStop = true;
            this.rdbAW_15_3.Text = "Stimmt nicht";
            this.rdbAW_15_3.CheckedChanged += new System.EventHandler(this.rdbAW_15_1_CheckedChanged);
            // 
            // rdbAW_15_1
            // 
            this.rdbAW_15_1.Location = new System.Drawing.Point(0, 26);
            this.rdbAW_15_1.Name = "rdbAW_15_1";
            this.rdbAW_15_1.Size = new System.Drawing.Size(614, 22);
            this.rdbAW_15_1.TabIndex = 0;
            this.rdbAW_15_1.TabStop = true;
            this.rdbAW_15_1.Text = "Stimmt";
            this.rdbAW_15_1.CheckedChanged += new System.EventHandler(this.rdbAW_15_1_CheckedChanged);
            // 
            // ctrlFrage15
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpFrage1);
            this.Name = "ctrlFrage15";
            this.Size = new System.Drawing.Size(630, 425);
            this.grpFrage1.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox grpFrage1;
        private MyRadioButton rdbAW_15_3;
        private MyRadioButton rdbAW_15_2;
        private MyRadioButton rdbAW_15_1;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private Infragistics.Win.Misc.UltraLabel label3;
        private MyRadioButton rdbAW_17_2;
        private MyRadioButton rdbAW_17_3;
        private MyRadioButton rdbAW_17_1;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraLabel label2;
        private MyRadioButton rdbAW_16_2;
        private MyRadioButton rdbAW_16_3;
        private MyRadioButton rdbAW_16_1;
        private Infragistics.Win.Misc.UltraLabel label1;
    }
}
