/*
 * Fills a two-tab dialog: one tab shows a pension-adjustment chart with source, note and average
 * labels, the other a line chart of inflation against pension increases. The constructor builds
 * the controls, styles them, then loads texts and series from two data objects.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Zusatzinfos;
using Common_Base.Charting.ChartUtil;
using ChartingFactory.Interfaces.InputInterfaces;

namespace Common_UI.ApplicationFrames.Zusatzinformationen
{
    public partial class DetailInfoEntwicklungGRV : UIDetailmasken
    {
        public DetailInfoEntwicklungGRV()
        {
            InitializeComponent();
            this.setVisualStyle();
            // FillGUI must run after InitializeComponent, because it writes into the labels and
            // charts created there.
            FillGUI();
        }

        private void FillGUI()
        {
            DatenDetailInfoEntwicklungGRV data = new DatenDetailInfoEntwicklungGRV();
            DatenDetailInfoEntwicklungInflationRentensteigerung datenInflRente = new DatenDetailInfoEntwicklungInflationRentensteigerung();
            //labels
            this.lblQuelle.Text = data.getTextQuelle();
            this.lblTitel.Text = data.getTextMaskCaption();
            this.lblQuelleInflation.Text = datenInflRente.getTextQuelle();
            this.lblHinweis.Text = data.getTextHinweis();
            this.lblDurchschnittGRV.Text = data.getTextDurchschnitt();

            //charts
            IChartRentenanpassung test = this.chartingContainer1.getChart<IChartRentenanpassung>();
            test.setData(data.getGRVWestOst());

            // Assigning a factory-built chart replaces the chart set up in the designer; Refresh
            // then redraws it with the inflation and pension-increase lists.
            this.tChartInflation.Chart = ChartFactory.creatLineChartDetailInfo(datenInflRente.getTextChartCaption(), datenInflRente.getListInflation(), datenInflRente.getListRentensteigerung(), datenInflRente.getTextInflation(), datenInflRente.getTextRentenversicherung(), true);
            this.tChartInflation.Refresh();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // The designer hides btnAbbrechen and labels this button "Schließen", so it is the
            // only way to close the dialog.
            this.Close();
        }
    }
}
