// Stand-in for the Infragistics WinForms controls: property-change notification, data filters and UI element types of Infragistics.Win.
using System;
using System.Drawing;

namespace Infragistics.Win
{
    /// <summary>Which property of a control changed.</summary>
    public class PropChangeInfo
    {
        public PropChangeInfo(object source, object propId, PropChangeInfo trigger)
        {
            Source = source;
            PropId = propId;
            Trigger = trigger;
        }

        public object Source { get; private set; }
        public object PropId { get; private set; }
        public PropChangeInfo Trigger { get; private set; }
    }

    public class PropertyChangedEventArgs : EventArgs
    {
        public PropertyChangedEventArgs(PropChangeInfo changeInfo) { ChangeInfo = changeInfo; }
        public PropChangeInfo ChangeInfo { get; private set; }
    }

    public enum ConversionDirection { EditorToOwner, OwnerToEditor, EditorToDisplay, DisplayToEditor }

    public class EditorDataFilterConvertArgs
    {
        public EditorDataFilterConvertArgs(ConversionDirection direction, object value)
        {
            Direction = direction;
            Value = value;
            IsValid = true;
        }

        public ConversionDirection Direction { get; private set; }
        public object Value { get; private set; }
        public bool Handled { get; set; }
        public bool IsValid { get; set; }
    }

    /// <summary>Converts values between a control's Value and the number its user edits.</summary>
    public interface IEditorDataFilter
    {
        object Convert(EditorDataFilterConvertArgs conversionArgs);
    }

    /// <summary>An element of a control's drawing; the standard controls draw themselves, so no elements are created.</summary>
    public abstract class UIElement
    {
        public UIElement Parent { get; protected set; }
        public Rectangle Rect { get; set; }
    }

    public class TextUIElement : UIElement
    {
        public bool MultiLine { get; set; }
        public string Text { get; set; }
    }

    public interface IUIElementCreationFilter
    {
        void AfterCreateChildElements(UIElement parent);
        bool BeforeCreateChildElements(UIElement parent);
    }
}
