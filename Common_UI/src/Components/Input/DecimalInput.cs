/*
 * A decimal-only numeric editor with a fixed 22-pixel height, a blank prompt character and Tab
 * moving between mask sections. Switching ReadOnly swaps its colors between a fixed gray and the
 * configured input-field style.
 */
using System;

namespace Common_UI.Components.Input
{
    using Infragistics.Win;
    using Infragistics.Win.UltraWinEditors;
    using System.Windows.Forms;
    using Common_Base.Config;

    public class DecimalInput : UltraNumericEditor
    {
        public DecimalInput()
        {
            this.Appearance.TextTrimming = TextTrimming.None;
            this.PromptChar = ' ';
            this.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.NumericType = NumericType.Decimal;
            this.AutoSize = false;
            // AutoSize is turned off just above so that this fixed height takes effect.
            this.Height = 22;
        }
        
        protected override void OnPropertyChanged(Infragistics.Win.PropertyChangedEventArgs e)
        {
            // Only ReadOnly changes recolor the editor; every other property goes straight to the
            // base handler.
            if ((PropertyID)e.ChangeInfo.PropId == PropertyID.ReadOnly)
            {
                if (this.ReadOnly)
                {
                    this.Appearance.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
                    this.Appearance.ForeColor = System.Drawing.Color.FromName("ControlText");
                }
                else
                {
                    // Editable colors come from the visual style held by the ConfigManager
                    // singleton, which is read again on each switch.
                    Common_Base.Config.Entities.Interfaces.IUIStyle style = ConfigManager.getInstance().getVisualStyle();
                    this.Appearance.BackColor = style.getBackColorInputField();
                    this.Appearance.ForeColor = style.getFontColorInputField();

                }
            }

            base.OnPropertyChanged(e);
        }
    }
}
