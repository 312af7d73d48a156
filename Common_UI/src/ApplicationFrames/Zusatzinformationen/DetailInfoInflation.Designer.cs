namespace Common_UI.ApplicationFrames.Zusatzinformationen {
    partial class DetailInfoInflation {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.pnlChart = new Infragistics.Win.Misc.UltraPanel();
            this.chartingContainer1 = new Common_UI.Components.Charting.ChartingContainer();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblQuelle = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.pnlChart.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(949, 32);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(839, 552);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(425, 552);
            this.btnOk.Size = new System.Drawing.Size(105, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // pnlChart
            // 
            this.pnlChart.ClientArea.Controls.Add(this.chartingContainer1);
            this.pnlChart.ClientArea.Controls.Add(this.label1);
            this.pnlChart.ClientArea.Controls.Add(this.lblQuelle);
            this.pnlChart.Location = new System.Drawing.Point(12, 51);
            this.pnlChart.Name = "pnlChart";
            this.pnlChart.Size = new System.Drawing.Size(925, 485);
            this.pnlChart.TabIndex = 32;
            // 
            // chartingContainer1
            // 
            this.chartingContainer1.BackColor = System.Drawing.SystemColors.Highlight;
            this.chartingContainer1.ChartType = Common_Base.Types.Chart.Enums.ChartServiceSelection.LineChart;
            this.chartingContainer1.Location = new System.Drawing.Point(6, 3);
            this.chartingContainer1.Name = "chartingContainer1";
            this.chartingContainer1.Size = new System.Drawing.Size(914, 450);
            this.chartingContainer1.TabIndex = 3;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(412, 456);
            this.label1.Margin = new System.Windows.Forms.Padding(3);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(508, 22);
            this.label1.TabIndex = 2;
            this.label1.Text = "label1";
            // 
            // lblQuelle
            // 
            this.lblQuelle.Location = new System.Drawing.Point(5, 456);
            this.lblQuelle.Margin = new System.Windows.Forms.Padding(3);
            this.lblQuelle.Name = "lblQuelle";
            this.lblQuelle.Size = new System.Drawing.Size(401, 22);
            this.lblQuelle.TabIndex = 0;
            this.lblQuelle.Text = "label1";
            // 
            // DetailInfoInflation
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(949, 581);
            this.Controls.Add(this.pnlChart);
            this.Name = "DetailInfoInflation";
            this.Text = "DetailInfoLoehne";
            this.Controls.SetChildIndex(this.pnlChart, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.pnlChart.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel lblQuelle;
        private Infragistics.Win.Misc.UltraPanel pnlChart;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Charting.ChartingContainer chartingContainer1;


    }
}
