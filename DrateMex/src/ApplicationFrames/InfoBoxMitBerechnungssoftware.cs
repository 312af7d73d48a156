using System;
using Common_UI.ApplicationFrames;
using DrateMex.Application;

namespace DrateMex.ApplicationFrames
{
    /// <summary>
    /// Info text on offers, with a second button that starts the quotes program, where the offer
    /// itself is printed.
    /// </summary>
    public class InfoBoxMitBerechnungssoftware : HTMLInfoBox
    {
        public InfoBoxMitBerechnungssoftware(string identifier, string label)
            : base(identifier, label, label)
        {
            btnAbbrechen.Text = "Berechnungssoftware starten";
            btnAbbrechen.Width = 180;
            btnAbbrechen.Left = btnOk.Left - btnAbbrechen.Width - 8;
            btnAbbrechen.Visible = true;
            btnAbbrechen.Click += btnBerechnungssoftware_Click;
        }

        private void btnBerechnungssoftware_Click(object sender, EventArgs e)
        {
            Close();
            AngebotssoftwareCL.StartAngebotssoftware();
        }
    }
}
