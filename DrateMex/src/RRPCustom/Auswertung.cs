/*
 * Extends the inherited evaluation control with an extra tab that hosts a PrintAngebot control,
 * places it after the report tab, and swaps in its own report text generator.
 */
namespace DrateMex.RRPCustom
{
    public class Auswertung : Tool_UI.RRP.ApplicationControls.Auswertung
    {

        public Auswertung()
        {
            InitializeComponent();
            setVisualStyle();

            // The "uTabAngebot" tab exists only once InitializeComponent has run; this moves it to
            // sit right after the report tab.
            utabCtrlAuswertung.Tabs["uTabAngebot"].Reposition(utabReport.Tab, Infragistics.Win.RelativePosition.AfterTab);
        }

        protected override void initAuswertung()
        {
            base.initAuswertung();
            printAngebot1.SetData();
            // This is set after base.initAuswertung, so it overrides any generator the base
            // assigned.
            TextGenerator = new Print.TXTextGenReportRRP();
        }


        #region Custom code

        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private CustomControls.PrintAngebot printAngebot1;
        
        #endregion

        private void InitializeComponent() 
        {
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            printAngebot1 = new DrateMex.CustomControls.PrintAngebot();
            grpInhalte.SuspendLayout();
            grpDruckoptionen.SuspendLayout();
            utabBeratungsprotokoll.SuspendLayout();
            utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            utabCtrlAuswertung.SuspendLayout();
            utabReport.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnDokumentAnsicht
            // 
            btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabPageControl1);
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            ultraTab1.Key = "uTabAngebot";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Angebot und Antrag";
            this.utabCtrlAuswertung.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1});
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.ultraTabPageControl1, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabTabellen, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabBeratungsprotokoll, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabReport, 0);
            this.utabReport.Location = new System.Drawing.Point(-10000, -10000);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.printAngebot1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(775, 532);
            // 
            // printAngebot1
            // 
            this.printAngebot1.Location = new System.Drawing.Point(3, 3);
            this.printAngebot1.Name = "printAngebot1";
            this.printAngebot1.Size = new System.Drawing.Size(765, 523);
            this.printAngebot1.TabIndex = 0;
            // 
            // Auswertung
            // 
            this.Name = "Auswertung";
            grpInhalte.ResumeLayout(false);
            grpDruckoptionen.ResumeLayout(false);
            utabBeratungsprotokoll.ResumeLayout(false);
            utabTabellen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            utabCtrlAuswertung.ResumeLayout(false);
            utabReport.ResumeLayout(false);
            utabReport.PerformLayout();
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }
    }
}
