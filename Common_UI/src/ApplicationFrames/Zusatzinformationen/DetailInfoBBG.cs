/*
 * Fills a two-tab dialog with data: one tab for the GRV data object and one for the Knappschaft
 * data object, each with a bar chart and source and note labels. The constructor builds the
 * designer controls, creates both data objects, then builds the charts and sets the label texts
 * from them. The dialog's only action is closing.
 */
using System;
using System.Windows.Forms;
using Common_Core.Zusatzinfos;
using Common_Base.Charting.ChartUtil;

namespace Common_UI.ApplicationFrames.Zusatzinformationen {
    public partial class DetailInfoBBG: Common_UI.ApplicationImplementation.Base.UIDetailmasken {
        /// <summary>
        /// Created once in the constructor and only read afterwards, by drawChart and setTexte.
        /// </summary>
        DatenDetailInfoBBGGRV infoDataGRV;
        DatenDetailInfoBBGKnappschaft infoDataKnappschaft;

         
        /// <summary>
        /// Konstruktor
        /// </summary>
        public DetailInfoBBG(): base() {
            // Must run first, because drawChart and setTexte write into the controls this call
            // creates.
            InitializeComponent();
            
            // Both data objects must exist before drawChart and setTexte run, since both methods
            // read them without null checks.
            infoDataGRV = new DatenDetailInfoBBGGRV();
            infoDataKnappschaft = new DatenDetailInfoBBGKnappschaft();

            drawChart();
            setTexte();
        }


        private void setTexte() {
            // The dialog title comes only from the GRV data object; no caption is read from the
            // Knappschaft object.
            this.lblTitel.Text = infoDataGRV.getTextMaskCaption();
            this.lblQuelleGRV.Text = infoDataGRV.getTextQuelle();
            this.lblHinweisGRV.Text = infoDataGRV.getHinweis();
            this.lblQuelleKnappschaft.Text = infoDataKnappschaft.getTextQuelle();
            this.lblHinweisKnappschaft.Text = infoDataKnappschaft.getHinweis();
        }



        private void drawChart() { 
            // The factory's chart replaces the designer's default chart, so the designer chart
            // settings do not carry over. Refresh then redraws it.
            this.tChartGRV.Chart = ChartFactory.creatBarChartDetailInfoBBG(infoDataGRV.getTextChartCaption(), 
                                                                                infoDataGRV.getListSteigerungBBGRVWest(),
                                                                                infoDataGRV.getListSteigerungBBGRVOst(),
                                                                                infoDataGRV.getTextBarSteigerungBBGRVWest(),
                                                                                infoDataGRV.getTextBarSteigerungBBGRVOst());
                
            
            this.tChartGRV.Refresh();

            this.tChartKnappschaft.Chart = ChartFactory.creatBarChartDetailInfoBBG(infoDataKnappschaft.getTextChartCaption(),
                                                                               infoDataKnappschaft.getListSteigerungBBGRVWest(),
                                                                               infoDataKnappschaft.getListSteigerungBBGRVOst(),
                                                                               infoDataKnappschaft.getTextBarSteigerungBBGRVWest(),
                                                                               infoDataKnappschaft.getTextBarSteigerungBBGRVOst());


            this.tChartKnappschaft.Refresh();
        }


        
        /// <summary>
        /// Wired in the designer to btnOk, which is labelled "Schließen".
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e) {
            this.Close();
        }

    }
}
