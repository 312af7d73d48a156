/*
 * Displays the wage detail dialog. It follows the same pattern as the inflation dialog, but draws
 * the chart differently. ChartFactory builds a complete line chart from the caption, the change
 * list, the average list and the two line labels taken from a DatenDetailInfoLoehne. That chart
 * replaces the Chart of the designer's TChart, and the control is then refreshed. The labels are
 * filled afterwards.
 */
using System;
using Infragistics.Win.Misc;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Zusatzinfos;
using Common_Base.Charting.ChartUtil;

namespace Common_UI.ApplicationFrames.Zusatzinformationen {
    /// <summary>
    /// Detailinfos "Löhne"
    /// </summary>
    public partial class DetailInfoLoehne : UIDetailmasken {

        private DatenDetailInfoLoehne mInfoData;

        #region Constructors

        /// <summary>
        /// Standardkonstruktor
        /// </summary>
        public DetailInfoLoehne() {
            InitializeComponent();

            // InfoData is created after InitializeComponent and before drawChart and setTexte,
            // since both of those methods read from it.
            InfoData = new DatenDetailInfoLoehne();
            drawChart();
            setTexte();
        }

        #endregion

        #region Events

        private void setTexte() {
            lblTitel.Text = InfoData.getTextMaskCaption();
            lblQuelle.Text = InfoData.getTextQuelle();
            lblHinweis.Text = InfoData.getTextHinweissatz();
        }

        #region Charting

        private void drawChart() {
            tChartLine.Chart = ChartFactory.creatLineChartDetailInfo(
                InfoData.getTextChartCaption(),
                InfoData.getListVeraenderung(),
                InfoData.getListDurchschnitt(),
                InfoData.getTextLineVeraenderung(),
                InfoData.getTextLineDurchschnitt(),
                true);
            // This redraws the control so that the newly assigned chart object is shown.
            tChartLine.Refresh();
        }

        #endregion

        private void btnOk_Click(object sender, EventArgs e) {
            Close();
        }

        #endregion

        #region Getters und Setters

        public DatenDetailInfoLoehne InfoData {
            get { return mInfoData; }
            set { mInfoData = value; }
        }

        #endregion
    }
}
