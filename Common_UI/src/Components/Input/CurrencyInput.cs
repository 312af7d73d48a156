/*
 * Currency editor with preset input behaviour that recolours itself when its ReadOnly property
 * changes. Read-only fields get a fixed grey background. Editable fields take the input colours of
 * the configured visual style, using the mandatory colour when the Tag lists inputMandatory.
 */
using System.Drawing;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinMaskedEdit;
using EvraRia.Collection.Interfaces;
using Common_Base.Config;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Application;
using EvraRia.Collection;

namespace Common_UI.Components.Input
{
    /// <summary>
    /// Eingabecontrol für Geldbeträge.
    /// Erbt von UltraCurrencyEditor.
    /// </summary>
    public class CurrencyInput : UltraCurrencyEditor
    {

        #region Konstruktor
        public CurrencyInput()
        {
            //TextHAlign wird automatisch auf Right geswitcht...
            this.Appearance.TextTrimming = TextTrimming.None;
            // Blank prompt character, Tab moves on to the next control, and AutoSize is off so the
            // height stays at 22 pixels.
            this.PromptChar = ' ';
            this.TabNavigation = MaskedEditTabNavigation.NextControl;

            this.AutoSize = false;
            this.Height = 22;
        }

        protected override void OnPropertyChanged(PropertyChangedEventArgs e)
        {
            // Only ReadOnly changes with an application context present are handled; every change
            // is still passed on to the base class afterwards.
            if (AppContextProvider.getApplicationContext() != null && (Infragistics.Win.UltraWinEditors.PropertyID)e.ChangeInfo.PropId == Infragistics.Win.UltraWinEditors.PropertyID.ReadOnly)
            {
                if(this.ReadOnly)
                {
                    this.Appearance.BackColor = Color.FromArgb(212, 208, 200);
                    this.Appearance.ForeColor = Color.FromName("ControlText");
                }
                else
                {
                    IUIStyle style = ConfigManager.getInstance().getVisualStyle();
                    // The Tag may hold several semicolon-separated markers; "inputMandatory" is
                    // looked up among those entries.
                    if (this.getTags().contains("inputMandatory"))
                    {
                        this.Appearance.BackColor = (Color)style.getBackColorInputFieldMandatory();
                    }
                    else
                    {
                        this.Appearance.BackColor = (Color)style.getBackColorInputField();
                    }
                    this.Appearance.ForeColor = (Color)style.getFontColorInputField();
                }
            }            
            base.OnPropertyChanged(e);
        }
        #endregion

        #region --------- private methoden------------
        private IListJN<string> getTags()
        {
            string tag;
            IListJN<string> tags = new ListJN<string>();
            if (this.Tag != null)
            {
                tag = this.Tag.ToString();
                // Example: Tag "inputMandatory;x" gives the entries "inputMandatory" and "x"; a
                // null Tag gives an empty list.
                string[] tagArray = tag.Split(";".ToCharArray());
                tags = new ListJN<string>(tagArray);
            }
            return tags;
        }
        #endregion
    }
}
