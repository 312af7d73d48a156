/*
 * Displays the inflation-rate detail dialog. The constructor builds the designer controls, creates
 * a DatenDetailInfoInflation as the data source, feeds its inflation and average lists into the
 * chart container's inflation chart, and then fills the title, source and development labels from
 * the same object. The only interaction is the close button.
 */
using System;
using Infragistics.Win.Misc;
using ChartingFactory.Interfaces;
using Common_Core.Zusatzinfos;
using Common_UI.ApplicationImplementation.Base;
using Steema.TeeChart.Export;
using System.Windows.Forms;

namespace Common_UI.ApplicationFrames.Zusatzinformationen {
    /// <summary>
    /// Detailinfos "Inflationsrate" aufbauen
    /// </summary>
    public partial class DetailInfoInflation : UIDetailmasken {
        private DatenDetailInfoInflation mInfoData;

        #region Constructors

        /// <summary>
        /// Standardkonstruktor
        /// </summary>
        public DetailInfoInflation()
        : base() {
            InitializeComponent();

            // InfoData must be assigned before drawChart and setTexte, because both read from it.
            InfoData = new DatenDetailInfoInflation();
            drawChart();
            setTexte();
        }

        #endregion

        #region Events

        private void setTexte() {
            lblTitel.Text = InfoData.getTextMaskCaption();
            lblQuelle.Text = InfoData.getTextQuelle();
            label1.Text = InfoData.getTextEntwicklung();
        }

        #region Charting

        private void drawChart() {
           
            // The designer sets the container to LineChart. The data is handed to the typed chart
            // interface first, and the chart is then built with setChart.
            IChartInflation iInflation = chartingContainer1.getChart<IChartInflation>();
            iInflation.setData(InfoData.getListInflation(), InfoData.getListDurchschnitt());
            iInflation.setChart();
        }

        #endregion

        /// <summary>
        /// btnAbbrechen is hidden in the designer, so btnOk (captioned "Schließen") is the visible
        /// way to close the dialog.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e) {
            Close();
        }

        #endregion

        #region Getters und Setters

        public DatenDetailInfoInflation InfoData {
            get { return mInfoData; }
            set { mInfoData = value; }
        }

        #endregion
    }
}
