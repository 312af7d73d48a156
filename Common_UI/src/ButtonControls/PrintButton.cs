/*
 * A 22 by 22 UltraButton with no text and no tab stop, tagged "printButton" and colored violet.
 */
using Infragistics.Win.Misc;

namespace Common_UI.ButtonControls
{
  public class PrintButton : UltraButton
  {
    public PrintButton()
    {
      Size = new System.Drawing.Size(22, 22);
      TabStop = false;
      Tag = "printButton";
      Text = string.Empty;

      Appearance.ForeColor = System.Drawing.Color.Violet;
      Appearance.BackColor = System.Drawing.Color.Violet;

    }
  }
}
