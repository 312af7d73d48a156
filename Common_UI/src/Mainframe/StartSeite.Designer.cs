namespace Common_UI.Mainframe
{
    partial class StartSeite
    {
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraPanel panelBRINONO;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbHeader;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private Infragistics.Win.Misc.UltraPanel pnlRightHeader1;
        private Infragistics.Win.Misc.UltraPanel pnlRightHeader2;
        private System.Windows.Forms.ContextMenuStrip contextKurzinfo;
        private System.Windows.Forms.ToolStripMenuItem menuItemToolStarten;
        private System.Windows.Forms.ToolStripMenuItem menuItemKurzinfo;
        private Infragistics.Win.Misc.UltraLabel btnBRINONO;
        private Infragistics.Win.Misc.UltraLabel btnBAVRechner;
        private Infragistics.Win.Misc.UltraLabel btnBAVBeratung;
        private Infragistics.Win.Misc.UltraLabel btnRuerup;
        private Infragistics.Win.Misc.UltraLabel btnRiester;
        private Infragistics.Win.Misc.UltraLabel btnRALNODOR;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbSiegel;
        private Infragistics.Win.Misc.UltraLabel btnWRR;
        private Infragistics.Win.Misc.UltraLabel btnAstRechner;
        private Infragistics.Win.Misc.UltraLabel btnBAVAGFR;
        private Infragistics.Win.Misc.UltraLabel btnAVCheck;
        private Infragistics.Win.Misc.UltraLabel btnELLEREL;
        private Infragistics.Win.Misc.UltraLabel btnRisikoAnalyse;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraLabel btnPflegeVersicherung;
        private Infragistics.Win.Misc.UltraLabel label15;
        private Infragistics.Win.Misc.UltraLabel label20;
        private Infragistics.Win.Misc.UltraLabel label14;
        private Infragistics.Win.Misc.UltraLabel btnTALVANEX;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBeratungsLogo;
        private Infragistics.Win.Misc.UltraLabel lblSupportHeader;
        private Infragistics.Win.Misc.UltraLabel btnProdukttour;
        private Infragistics.Win.Misc.UltraLabel btnHotline;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel3;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel2;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel btnOnlineNews;

        protected Infragistics.Win.Misc.UltraPanel panelButtonsCenter;
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox picEIQFM;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager2;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager3;
        private Infragistics.Win.Misc.UltraLabel btnAPF;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
