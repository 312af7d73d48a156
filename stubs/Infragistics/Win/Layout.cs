// Stand-in for the Infragistics WinForms controls: layout enumerations.
namespace Infragistics.Win.Layout
{
    public enum DefaultableFlowLayoutAlignment { Default, Near, Center, Far, Left, Right, Top, Bottom }
    public enum GridBagLayoutAllowSpanSizing { Default, None, AllowAll }
    public enum GridBagLayoutAllowMoving { Default, None, AllowAll }
}
