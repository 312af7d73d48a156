/*
 * A 22 by 22 UltraButton with no text and no tab stop, tagged "infoButton" and colored red.
 */
using Infragistics.Win.Misc;

namespace Common_UI.ButtonControls
{
  public class InfoButton : UltraButton
  {
    public InfoButton()
    {
      Size = new System.Drawing.Size(22, 22);
      TabStop = false;
      Tag = "infoButton";
      Text = string.Empty;

      Appearance.ForeColor = System.Drawing.Color.Red;
      Appearance.BackColor = System.Drawing.Color.Red;
    }
  }

}
