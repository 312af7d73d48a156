namespace DrateMex.CustomControls.INVEST.Fragen {
    partial class ctrlAPMFragenListe {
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
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlFrage11 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage1();
            this.ctrlFrage21 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage31 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage41 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage61 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage5APM();
            this.ctrlFrage151 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage15();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.AutoScroll = true;
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage11);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage21);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage31);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage41);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage61);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage151);
            this.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(786, 433);
            this.flowLayoutPanel1.TabIndex = 0;
            // 
            // ctrlFrage11
            // 
            this.ctrlFrage11.Fragennummer = 1;
            this.ctrlFrage11.Location = new System.Drawing.Point(0, 4);
            this.ctrlFrage11.Name = "ctrlFrage11";
            this.ctrlFrage11.Size = new System.Drawing.Size(761, 226);
            this.ctrlFrage11.Style = null;
            this.ctrlFrage11.TabIndex = 0;
            // 
            // ctrlFrage21
            // 
            this.ctrlFrage21.Fragennummer = 2;
            this.ctrlFrage21.Location = new System.Drawing.Point(0, 234);
            this.ctrlFrage21.Name = "ctrlFrage21";
            this.ctrlFrage21.Size = new System.Drawing.Size(761, 102);
            this.ctrlFrage21.Style = null;
            this.ctrlFrage21.TabIndex = 1;
            // 
            // ctrlFrage31
            // 
            this.ctrlFrage31.Fragennummer = 3;
            this.ctrlFrage31.Location = new System.Drawing.Point(0, 340);
            this.ctrlFrage31.Name = "ctrlFrage31";
            this.ctrlFrage31.Size = new System.Drawing.Size(761, 152);
            this.ctrlFrage31.Style = null;
            this.ctrlFrage31.TabIndex = 2;
            // 
            // ctrlFrage41
            // 
            this.ctrlFrage41.Fragennummer = 4;
            this.ctrlFrage41.Location = new System.Drawing.Point(0, 496);
            this.ctrlFrage41.Name = "ctrlFrage41";
            this.ctrlFrage41.Size = new System.Drawing.Size(761, 152);
            this.ctrlFrage41.Style = null;
            this.ctrlFrage41.TabIndex = 3;
            // 
            // ctrlFrage61
            // 
            this.ctrlFrage61.Fragennummer = 6;
            this.ctrlFrage61.Location = new System.Drawing.Point(0, 652);
            this.ctrlFrage61.Name = "ctrlFrage61";
            this.ctrlFrage61.Size = new System.Drawing.Size(761, 154);
            this.ctrlFrage61.Style = null;
            this.ctrlFrage61.TabIndex = 4;
            // 
            // ctrlFrage151
            // 
            this.ctrlFrage151.Location = new System.Drawing.Point(0, 810);
            this.ctrlFrage151.Name = "ctrlFrage151";
            this.ctrlFrage151.Size = new System.Drawing.Size(761, 425);
            this.ctrlFrage151.Style = null;
            this.ctrlFrage151.TabIndex = 5;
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
            // ctrlAPMFragenListe
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.flowLayoutPanel1);
            this.Name = "ctrlAPMFragenListe";
            this.Size = new System.Drawing.Size(786, 433);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        internal ctrlFrage1 ctrlFrage11;
        internal ctrlFrage ctrlFrage21;
        internal ctrlFrage ctrlFrage31;
        internal ctrlFrage ctrlFrage41;
        internal ctrlFrage5APM ctrlFrage61;
        internal ctrlFrage15 ctrlFrage151;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
    }
}
