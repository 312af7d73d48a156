using Infragistics.Win;

namespace Common_UI.Components
{
    /// <summary>
    /// Dieser UIElementCreationFilter sorgt dafür, dass  die Checkeditoren im Multilinemodus 
    /// angezeigt werden.(Mehrzeiliger Text wird umgebrochen).
    /// </summary>
    public class MultiLineCheckEditorCreationFilter : IUIElementCreationFilter
    {
        #region IUIElementCreationFilter Members

        /// <summary>
        /// Turns on line wrapping for every text element created under the editor.
        /// </summary>
        void IUIElementCreationFilter.AfterCreateChildElements(UIElement parent)
        {
            TextUIElement textUIElement = parent as TextUIElement;
            if (textUIElement != null)
                textUIElement.MultiLine = true;
        }

        bool IUIElementCreationFilter.BeforeCreateChildElements(UIElement parent)
        {
            // Returning false keeps the default child element creation.
            return false;
        }

        #endregion IUIElementCreationFilter Members
    }
}
