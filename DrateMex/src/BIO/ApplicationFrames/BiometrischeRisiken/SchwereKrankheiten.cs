/*
 * Shows a dialog of information tabs on serious illnesses. The constructor builds the designer
 * layout, loads the three tab images from resources, applies the visual style and then fills the
 * 3D cylinder chart with fixed yearly case counts. The link on the definitions tab opens an
 * external PDF.
 */
using System;
using System.Data;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Util;

namespace DrateMex.BIO.ApplicationFrames.BiometrischeRisiken
{
    public partial class SchwereKrankheiten : UIDetailmasken
    {
        public SchwereKrankheiten()
        {
            InitializeComponent();
            // The images are assigned after InitializeComponent because the picture boxes exist
            // only once it has run.
            pictureBox1.Image = ResourceHelper.getResourceImage("Leistungskatalog.jpg");
            pictureBox2.Image = ResourceHelper.getResourceImage("MedizinischeVersorgung.png");
            pictureBox3.Image = ResourceHelper.getResourceImage("herzinfakt.jpg");
            setVisualStyle();
            InitializeChart();
        }
        public void InitializeChart()
        {
            DataTable chartDataTable = new DataTable();
            // The data is a fixed table of a text label and an integer count per illness.
            chartDataTable.Columns.Add("Bez", typeof(string));
            chartDataTable.Columns.Add("Wert", typeof(int));
            chartDataTable.Rows.Add(new object[] { "Krebs", 510000 });
            // The embedded line break splits this axis label over two lines.
            chartDataTable.Rows.Add(new object[] { "Angioplastie am\r\nHerzen", 465000 });
            chartDataTable.Rows.Add(new object[] { "Herzinfarkt ", 300000 });
            chartDataTable.Rows.Add(new object[] { "Schlaganfall", 270000 });

            column3DCylinderchartSchwereKrankheiten1.setChart();
            column3DCylinderchartSchwereKrankheiten1.setData(chartDataTable);

        }

        /// <summary>
        /// The cancel button is hidden in the designer, so this button, also captioned Schließen,
        /// is the visible way to close the form.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            Close();
        }

       
        private void linkLabel1_LinkClicked(object sender, Infragistics.Win.FormattedLinkLabel.LinkClickedEventArgs e)
        {
            ExternProzessStarter.openLink(@"https://www.versicherer.example/media/fachinformation-schwere-krankheiten-vorsorge-definitionen-der-versicherten-krankheiten.pdf");
        }
         

    }
}
