/*
 * Declares the delegate signatures for the events that connect the controller, the application and
 * module navigations and the controls, so each handler attached to one of those events must match
 * the parameter list given here.
 */
using Common_Base.Config.Entities;
using Common_Base.Config.Entities.Types;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.CustomControls;
using EvraRia.Collection.Interfaces;

namespace Common_UI.Delegates
{
    public delegate void ModulChanged(object o);

    public delegate void RequestModulChange(object o, bool isUnternehmen);
    /// <summary>
    /// Carries the target index together with the validation result of the element being left.
    /// </summary>
    public delegate void RequestNavigationChange(int index, ValidationErgebnis validationResult);
    public delegate void RequestOperation(object kunde, bool isUnternehmen);
    public delegate bool RequestOperationBool(bool isUnternehmen);
    public delegate void NavigationChanged(NavigationEntry neuerEintrag);

    public delegate void RequestSzenarioChange(object o);
    /// <summary>
    /// Handlers get the whole list of navigation entries, which
    /// IController.fireRefreshNavigationChanged passes on through its RefreshNavigation event.
    /// </summary>
    public delegate void RefreshNavigation(IListJN<NavigationEntry> navigation);

    public delegate void EnableApplicationNavigation(bool enable);
}
