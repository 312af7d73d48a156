/*
 * A 22 by 22 UltraButton with no text and no tab stop, tagged "calcButton" and colored blue.
 */
using Infragistics.Win.Misc;

namespace Common_UI.ButtonControls
{
  public class CalcButton : UltraButton
  {
    public CalcButton()
    {
      Size = new System.Drawing.Size(22, 22);
      TabStop = false;
      Tag = "calcButton";
      Text = string.Empty;

      Appearance.ForeColor = System.Drawing.Color.Blue;
      Appearance.BackColor = System.Drawing.Color.Blue;
    }
  }
}
