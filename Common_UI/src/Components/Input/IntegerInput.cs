/*
 * An integer-only numeric editor set up like the decimal one, with a fixed 22-pixel height, a
 * blank prompt and section-by-section Tab navigation. Switching ReadOnly recolors it: fixed gray
 * when read-only, and the configured input-field colors when editable.
 */
namespace Common_UI.Components.Input
{
    using Infragistics.Win.UltraWinEditors;
    using Infragistics.Win;
    using Common_Base.Config;

    public class IntegerInput : UltraNumericEditor
    {
        public IntegerInput()
        {
            this.NumericType = NumericType.Integer;
            this.Appearance.TextTrimming = TextTrimming.None;
            // Turning AutoSize off lets the fixed Height below take effect.
            this.AutoSize = false;
            this.PromptChar = ' ';
            this.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.Height = 22;
            
        }

        protected override void OnPropertyChanged(Infragistics.Win.PropertyChangedEventArgs e)
        {
            // Reacts only to ReadOnly changes; the base call at the end runs for every property.
            if ((PropertyID)e.ChangeInfo.PropId == PropertyID.ReadOnly)
            {
                if (this.ReadOnly)
                {
                    this.Appearance.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
                    this.Appearance.ForeColor = System.Drawing.Color.FromName("ControlText");
                }
                else
                {
                    // The style is fetched from the ConfigManager singleton each time the editor
                    // becomes editable.
                    Common_Base.Config.Entities.Interfaces.IUIStyle style = ConfigManager.getInstance().getVisualStyle();
                    this.Appearance.BackColor = style.getBackColorInputField();
                    this.Appearance.ForeColor = style.getFontColorInputField();
                }
            }

            base.OnPropertyChanged(e);
        }
    }
}
