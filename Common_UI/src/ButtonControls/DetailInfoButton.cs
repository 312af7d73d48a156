/*
 * A 22 by 22 UltraButton with no text and no tab stop, tagged "detailInfoButton" and colored
 * orange.
 */
using Infragistics.Win.Misc;

namespace Common_UI.ButtonControls
{
  public class DetailInfoButton : UltraButton
  {
    public DetailInfoButton()
    {
      Size = new System.Drawing.Size(22, 22);
      TabStop = false;
      Tag = "detailInfoButton";
      Text = string.Empty;

      Appearance.ForeColor = System.Drawing.Color.Orange;
      Appearance.BackColor = System.Drawing.Color.Orange;
    }
  }
}
