// Stand-in for the Infragistics WinForms controls: masked-edit enumerations.
namespace Infragistics.Win.UltraWinMaskedEdit
{
    public enum MaskedEditTabNavigation
    {
        NextControl, NextSection, None, ThisControl, ControlWithinControl, Field, IncludeTabPrompts, Instance,
        ItemController, NextItem, PreviousItem, PreviousControl, PostFirstCharacter, ComponentsOnly, ActiveControl
    }
}
