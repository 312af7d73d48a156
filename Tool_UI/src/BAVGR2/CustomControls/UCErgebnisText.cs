using System;
using System.Drawing;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Kundendaten;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Infragistics.Win.Misc;
using Tool_UI.BAVGR2.ApplicationFrames;

namespace Tool_UI.BAVGR2.CustomControls
{
    /// <summary>
    /// The row captions beside the result columns (UCErgebnis) of the salary-conversion result.
    /// The employer-subsidy row opens the overview of the subsidy for the shown results.
    /// </summary>
    public class UCErgebnisText : UIBasisControl
    {
        private static readonly string[] ZEILEN = {
            "Nettoaufwand", "VL-Umwandlung Arbeitnehmer", "Steuerersparnis", "Sozialabgabenersparnis",
            "Entgeltumwandlung", "Arbeitgeber-Zuschuss", "bAV-Beitrag", "Wirkungsgrad" };

        private readonly UltraLabel[] labels = new UltraLabel[ZEILEN.Length];
        private readonly DetailButton detailAGZuschuss = new DetailButton();

        private Kunde kunde;
        private VIPA vipa;
        private IOutputBAV[] outputs;
        private bool isUseVorschlaege;

        public UCErgebnisText()
        {
            // The rows line up with the fields of UCErgebnis, which start 26 pixels lower.
            for (int i = 0; i < ZEILEN.Length; i++)
            {
                labels[i] = new UltraLabel();
                labels[i].Location = new Point(0, 4 + i * 26);
                labels[i].Size = new Size(165, 22);
                labels[i].Text = ZEILEN[i];
                this.Controls.Add(labels[i]);
            }
            detailAGZuschuss.Location = new Point(166, 4 + 5 * 26);
            detailAGZuschuss.Click += new EventHandler(detailAGZuschuss_Click);
            this.Controls.Add(detailAGZuschuss);
            this.Size = new Size(190, 210);
        }

        /// <summary>
        /// Takes the results in proposal order (the same flags as the UCErgebnis columns get); the
        /// efficiency row shows only when a chart is shown and the bAV is not employer-funded only.
        /// </summary>
        public void setData(Kunde kunde1, VIPA vipa1, IOutputBAV[] outputs1, bool showWirkungsgrad, bool isUseVorschlaege1, bool isAGFinanziertOnly)
        {
            kunde = kunde1;
            vipa = vipa1;
            outputs = outputs1;
            isUseVorschlaege = isUseVorschlaege1;
            labels[ZEILEN.Length - 1].Visible = showWirkungsgrad && !isAGFinanziertOnly;
        }

        private void detailAGZuschuss_Click(object sender, EventArgs e)
        {
            new UebersichtAGZuschuss(kunde, vipa, outputs, isUseVorschlaege).ShowDialog();
        }
    }
}
