/*
 * Extends the HTML hint box with a check box on the OK button's row. Confirming with the box
 * ticked switches the hint off in the custom settings and saves them at once.
 */
using System;
using Common_Core.UserConfig;
using Common_Core.UserConfig.Util;
using Common_UI.ApplicationFrames;
using Infragistics.Win.UltraWinEditors;

namespace DrateMex.ApplicationFrames
{
    /// <summary>
    /// Hint on the new-customer defaults (returns) shown while the user settings ask for it; the
    /// box can switch the hint off.
    /// </summary>
    public class InfoEinstellungen : HTMLInfoBox
    {
        private readonly UltraCheckEditor chkNichtMehrAnzeigen = new UltraCheckEditor();

        public InfoEinstellungen()
            : base("InfoEinstellungen", "Hinweis zu den Voreinstellungen", "Hinweis")
        {
            chkNichtMehrAnzeigen.Text = "Diesen Hinweis nicht mehr anzeigen";
            chkNichtMehrAnzeigen.AutoSize = true;
            // Aligned to the OK button's current top plus 4, at the left edge, so it sits on the
            // button row.
            chkNichtMehrAnzeigen.Location = new System.Drawing.Point(12, btnOk.Top + 4);
            Controls.Add(chkNichtMehrAnzeigen);
            btnOk.Click += btnOk_Click;
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // If the box is unticked, OK changes nothing and the hint keeps showing.
            if (chkNichtMehrAnzeigen.Checked)
            {
                UserConfigManager.getInstance().getCustomSettings().setShowHinweisRenditen(false);
                CustomSettingsUtil.save(UserConfigManager.getInstance().getCustomSettings());
            }
        }
    }
}
