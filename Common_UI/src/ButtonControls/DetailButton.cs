/*
 * A 22 by 22 UltraButton with no text and no tab stop, tagged "detailButton" and colored green.
 */
using Infragistics.Win.Misc;

namespace Common_UI.ButtonControls
{
  public class DetailButton : UltraButton
  {
    public DetailButton()
    {
      Size = new System.Drawing.Size(22, 22);
      TabStop = false;
      Tag = "detailButton";
      Text = string.Empty;

      Appearance.ForeColor = System.Drawing.Color.Green;
      Appearance.BackColor = System.Drawing.Color.Green;

    }
  }
}
