// Stand-in for the Infragistics WinForms controls: shared enumerations of Infragistics.Win.
namespace Infragistics.Win
{
    public enum DefaultableBoolean { Default, True, False }
    public enum TextTrimming { Default, None, Character, Word, EllipsisCharacter, EllipsisWord, EllipsisPath }
    public enum UIElementBorderStyle { Default, None, Solid, Dotted, Dashed, Etched, Inset, InsetSoft, Raised, RaisedSoft, Rounded1, Rounded4, TwoColor, WindowsVista }
    public enum UIElementButtonStyle
    {
        Default, Borderless, Button, Button3D, Button3DOldStyle, ButtonSoft, Flat, FlatBorderless, Office2003,
        Office2007Button, Office2010RibbonFullSubItem, VisualStudio2005Button, WindowsVista, WindowsVistaButton,
        WindowsVistaGlowButton, WindowsXPButton, WindowsXPCommandButton
    }
    public enum HAlign { Default, Left, Center, Right }
    public enum VAlign { Default, Top, Middle, Bottom }
    public enum GradientStyle { Default, None, Vertical, Horizontal, BackwardDiagonal, ForwardDiagonal, Elliptical, Rectangular, Circular, VerticalBump, HorizontalBump, GlassTop20, GlassTop37, GlassTop50, GlassSheen, GlassBottom20, HorizontalCenter, VerticalCenter, Layered }
    public enum GradientAlignment { Default, Element, Client, Container, Form }
    public enum ButtonDisplayStyle { Always, Never, OnMouseEnter, OnMouseEnterOrFocus, OnFocus, OnRight }
    public enum HeaderStyle { Default, Standard, XPThemed, WindowsXPCommand, WindowsVista }
    public enum DropDownStyle { Default, DropDown, DropDownList }
    public enum RelativePosition { Before, After, BeforeTab, AfterTab, AfterTarget }
    public enum ImageBackgroundStyle { Default, Centered, Stretched, Tiled }
    public enum Alpha { Default, Opaque, Transparent, UseAlphaLevel }
    public enum AutoCompleteMode { Default, None, Append, Suggest, SuggestAppend }
    public enum TextRenderingMode { Default, GDI, GDIPlus }
    public enum ScaleImage { Never, OnlyWhenNeeded, Always }
}
