using Common_Base.Types.Chart.Enums;
using Common_UI.Components.Charting;

namespace Tool_UI.BAVGR2.CustomControls
{
    partial class UCEntgeldtumwandlungErgebnis
    {
        private void InitializeComponent()
        {
            this.chartingContainerBAV = new ChartingContainer();
            this.chartingContainerBAVSingle = new ChartingContainer();
            this.chartingContainerBAVNettoaufwand = new ChartingContainer();
            this.ucErgebnis3 = new UCErgebnis();
            this.ucErgebnis2 = new UCErgebnis();
            this.ucErgebnisText1 = new UCErgebnisText();
            this.ucErgebnis1 = new UCErgebnis();
            this.SuspendLayout();
            // 
            // chartingContainerBAV
            // 
            this.chartingContainerBAV.BackColor = System.Drawing.SystemColors.Highlight;
            this.chartingContainerBAV.ChartType = ChartServiceSelection.ChartingFactory;
            this.chartingContainerBAV.Location = new System.Drawing.Point(10, 237);
            this.chartingContainerBAV.Name = "chartingContainerBAV";
            this.chartingContainerBAV.Size = new System.Drawing.Size(451, 312);
            this.chartingContainerBAV.TabIndex = 4;
            // 
            // chartingContainerBAVSingle
            // 
            this.chartingContainerBAVSingle.BackColor = System.Drawing.SystemColors.Highlight;
            this.chartingContainerBAVSingle.ChartType = ChartServiceSelection.ChartingFactory;
            this.chartingContainerBAVSingle.Location = new System.Drawing.Point(11, 236);
            this.chartingContainerBAVSingle.Name = "chartingContainerBAVSingle";
            this.chartingContainerBAVSingle.Size = new System.Drawing.Size(451, 313);
            this.chartingContainerBAVSingle.TabIndex = 5;
            // 
            // chartingContainerBAVNettoaufwand
            // 
            this.chartingContainerBAVNettoaufwand.BackColor = System.Drawing.SystemColors.Highlight;
            this.chartingContainerBAVNettoaufwand.ChartType = ChartServiceSelection.ChartingFactory;
            this.chartingContainerBAVNettoaufwand.Location = new System.Drawing.Point(3, 300);
            this.chartingContainerBAVNettoaufwand.Name = "chartingContainerBAVNettoaufwand";
            this.chartingContainerBAVNettoaufwand.Size = new System.Drawing.Size(458, 249);
            this.chartingContainerBAVNettoaufwand.TabIndex = 6;
            // 
            // ucErgebnis3
            // 
            this.ucErgebnis3.Location = new System.Drawing.Point(374, 0);
            this.ucErgebnis3.Margin = new System.Windows.Forms.Padding(0);
            this.ucErgebnis3.Name = "ucErgebnis3";
            this.ucErgebnis3.Size = new System.Drawing.Size(87, 236);
            this.ucErgebnis3.Style = null;
            this.ucErgebnis3.TabIndex = 3;
            this.ucErgebnis3.Tag = "transparent";
            // 
            // ucErgebnis2
            // 
            this.ucErgebnis2.Location = new System.Drawing.Point(283, 0);
            this.ucErgebnis2.Margin = new System.Windows.Forms.Padding(0);
            this.ucErgebnis2.Name = "ucErgebnis2";
            this.ucErgebnis2.Size = new System.Drawing.Size(87, 236);
            this.ucErgebnis2.Style = null;
            this.ucErgebnis2.TabIndex = 2;
            this.ucErgebnis2.Tag = "transparent";
            // 
            // ucErgebnisText1
            // 
            this.ucErgebnisText1.Location = new System.Drawing.Point(0, 26);
            this.ucErgebnisText1.Margin = new System.Windows.Forms.Padding(0);
            this.ucErgebnisText1.Name = "ucErgebnisText1";
            this.ucErgebnisText1.Size = new System.Drawing.Size(190, 210);
            this.ucErgebnisText1.Style = null;
            this.ucErgebnisText1.TabIndex = 1;
            this.ucErgebnisText1.Tag = "transparent";
            // 
            // ucErgebnis1
            // 
            this.ucErgebnis1.Location = new System.Drawing.Point(193, 0);
            this.ucErgebnis1.Margin = new System.Windows.Forms.Padding(0);
            this.ucErgebnis1.Name = "ucErgebnis1";
            this.ucErgebnis1.Size = new System.Drawing.Size(87, 235);
            this.ucErgebnis1.Style = null;
            this.ucErgebnis1.TabIndex = 0;
            this.ucErgebnis1.Tag = "transparent";
            // 
            // UCEntgeldtumwandlungErgebnis
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.chartingContainerBAVNettoaufwand);
            this.Controls.Add(this.ucErgebnis3);
            this.Controls.Add(this.ucErgebnis2);
            this.Controls.Add(this.ucErgebnisText1);
            this.Controls.Add(this.ucErgebnis1);
            this.Controls.Add(this.chartingContainerBAV);
            this.Controls.Add(this.chartingContainerBAVSingle);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCEntgeldtumwandlungErgebnis";
            this.Size = new System.Drawing.Size(464, 522);
            this.Tag = "transparent";
            this.ResumeLayout(false);
        }

        private UCErgebnis ucErgebnis1;
        private UCErgebnisText ucErgebnisText1;
        private UCErgebnis ucErgebnis2;
        private UCErgebnis ucErgebnis3;
        private ChartingContainer chartingContainerBAV;
        private ChartingContainer chartingContainerBAVSingle;
        private ChartingContainer chartingContainerBAVNettoaufwand;
    }
}
