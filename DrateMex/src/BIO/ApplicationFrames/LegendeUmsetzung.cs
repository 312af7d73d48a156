using System;
using System.Drawing;
using Common_UI.ApplicationImplementation.Base;
using DrateMex.BIO.CustomControls;

namespace DrateMex.BIO.ApplicationFrames
{
    /// <summary>
    /// Legend of the arrows and colours that rate the need for cover, under the given heading.
    /// </summary>
    public class LegendeUmsetzung : UIDetailmasken
    {
        public LegendeUmsetzung(string titel)
        {
            Text = "Legende";
            lblTitel.Text = titel;
            LegendePfeile legende = new LegendePfeile();
            legende.Location = new Point(12, 44);
            Controls.Add(legende);
            ClientSize = new Size(Math.Max(legende.Width + 24, 420), legende.Bottom + btnOk.Height + 24);
            btnOk.Location = new Point((ClientSize.Width - btnOk.Width) / 2, ClientSize.Height - btnOk.Height - 12);
            btnOk.Visible = true;
            btnOk.Click += (sender, e) => Close();
            btnAbbrechen.Visible = false;
            setVisualStyle();
        }
    }

    /// <summary>Legend of the pension optimiser.</summary>
    public class LegendeRentenoptimierer : LegendeUmsetzung
    {
        public LegendeRentenoptimierer() : base("Absicherungsbedarf nach Rentenoptimierung") { }
    }

    /// <summary>Legend of the premium optimiser.</summary>
    public class BeitragsoptimiererLegendeForm : LegendeUmsetzung
    {
        public BeitragsoptimiererLegendeForm() : base("Absicherungsbedarf nach Beitragsoptimierung") { }
    }
}
