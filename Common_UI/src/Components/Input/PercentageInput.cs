/*
 * A decimal editor for percentages that scales values by 100 through a data filter.
 * PercentageDataFilter divides on the way to display and multiplies on the way back.
 * PercentageInput attaches that filter and limits entry to up to three integer digits and two
 * decimals followed by a literal percent sign. It recolors itself on ReadOnly changes like the
 * other input editors.
 */
using System;
using Infragistics.Win;

namespace Common_UI.Components.Input
{
    using Infragistics.Win.UltraWinEditors;
    using Common_Base.Config;

    public class PercentageDataFilter : IEditorDataFilter
    {
        #region IEditorDataFilter Members

        /// <summary>
        /// Only convertible values are scaled. Null, DBNull, values that are not IConvertible, and
        /// any other conversion direction all return null with Handled left false. A string that is
        /// not a number makes ToDecimal throw.
        /// </summary>
        public object Convert(EditorDataFilterConvertArgs conversionArgs)
        {
            switch (conversionArgs.Direction)
            {
                case ConversionDirection.EditorToDisplay:

                    if (conversionArgs.Value != null &&
                        !(conversionArgs.Value is System.DBNull) &&
                        conversionArgs.Value is IConvertible)
                    {
                        decimal returnedValue = System.Convert.ToDecimal(conversionArgs.Value);
                        conversionArgs.Handled = true;

                        // For example, an editor value of 250 becomes 2.5 here, and
                        // DisplayToEditor turns 2.5 back into 250.
                        return returnedValue / 100;
                    }
                    break;

                case ConversionDirection.DisplayToEditor:
                    if (conversionArgs.Value != null &&
                        !(conversionArgs.Value is System.DBNull) &&
                        conversionArgs.Value is IConvertible)
                    {

                        decimal returnedValue = System.Convert.ToDecimal(conversionArgs.Value);
                        conversionArgs.Handled = true;

                        return returnedValue * 100;
                    }
                    break;
            }
            return null;
        }
        #endregion
    }
    public class PercentageInput : UltraNumericEditor
    {
        public PercentageInput()
        {
            this.DataFilter = new PercentageDataFilter();
            this.NumericType = NumericType.Decimal;
            // The backslash escapes the percent sign so it appears as fixed text rather than
            // acting as a mask character.
            this.MaskInput = "nnn.nn\\%";
            this.Appearance.TextTrimming = TextTrimming.None;
            this.AutoSize = false;
            this.PromptChar = ' ';
            this.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.Height = 22;

        }

        protected override void OnPropertyChanged(Infragistics.Win.PropertyChangedEventArgs e)
        {
            if ((PropertyID)e.ChangeInfo.PropId == PropertyID.ReadOnly)
            {
                if (this.ReadOnly)
                {
                    this.Appearance.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
                    this.Appearance.ForeColor = System.Drawing.Color.FromName("ControlText");
                }
                else
                {
                    Common_Base.Config.Entities.Interfaces.IUIStyle style = ConfigManager.getInstance().getVisualStyle();
                    this.Appearance.BackColor = style.getBackColorInputField();
                    this.Appearance.ForeColor = style.getFontColorInputField();
                }
            }
            base.OnPropertyChanged(e);
        }
    }
}
