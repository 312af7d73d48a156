using System.Drawing;
using System.Windows.Forms;
using Common_Core.Model.SzenarioDaten;
using Common_UI.Auswertung;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Tool_Core.BAVCheck.Model.SzenarioDaten;

namespace Tool_UI.BAVCheck.Auswertung
{
    /// <summary>
    /// The table tab of the bAV check: beside the shared tables, one tick box per bAV route and
    /// phase of the scenario's table data (AuswertungTabellenDataBAVCheck), which the BAVCheck
    /// table generator prints.
    /// </summary>
    public class AuswertungTabellen : AuswertungTabellenBase
    {
        private readonly UltraGroupBox grpAnalyseBAVWege = new UltraGroupBox();

        public AuswertungTabellen()
        {
            grpAnalyseBAVWege.Text = "Analysen bAV-Wege";
            grpAnalyseBAVWege.Location = new Point(390, 10);
            grpAnalyseBAVWege.Size = new Size(356, 330);
            this.Controls.Add(grpAnalyseBAVWege);
        }

        /// <summary>
        /// Shows the route tables only when a person of the case may get a subsidised bAV.
        /// </summary>
        public bool AnalyseBAVWegeVisible
        {
            get { return grpAnalyseBAVWege.Visible; }
            set { grpAnalyseBAVWege.Visible = value; }
        }

        protected override void customInitialization()
        {
            base.customInitialization();
            AuswertungTabellenDataBAVCheck data = (AuswertungTabellenDataBAVCheck)Kunde.getSzenario().getAuswertungTabellenData();
            if (grpAnalyseBAVWege.Controls.Count > 0)
            {
                return;
            }
            int y = 20;
            foreach (AuswertungDataObjekt weg in data.getAnalysenBAVWege())
            {
                UltraCheckEditor chk = new UltraCheckEditor();
                chk.Location = new Point(15, y);
                chk.Size = new Size(320, 19);
                grpAnalyseBAVWege.Controls.Add(chk);
                setBindings(chk, weg);
                y += 23;
            }
        }

        protected override bool istMindestensEinEintragSelektiert()
        {
            foreach (AuswertungDataObjekt weg in ((AuswertungTabellenDataBAVCheck)Kunde.getSzenario().getAuswertungTabellenData()).getAnalysenBAVWege())
            {
                if (weg.Selected)
                {
                    return true;
                }
            }
            return base.istMindestensEinEintragSelektiert();
        }
    }
}
