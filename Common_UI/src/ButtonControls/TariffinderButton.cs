/*
 * A 22 by 22 UltraButton with no text and no tab stop, tagged "tariffinderButton", with yellow
 * fore and back colors.
 */
using Infragistics.Win.Misc;

namespace Common_UI.ButtonControls {
    public class TariffinderButton : UltraButton {
        public TariffinderButton() {
            Size = new System.Drawing.Size(22, 22);
            TabStop = false;
            Tag = "tariffinderButton";
            Text = string.Empty;

            Appearance.ForeColor = System.Drawing.Color.Yellow;
            Appearance.BackColor = System.Drawing.Color.Yellow;
        }
    }
}
