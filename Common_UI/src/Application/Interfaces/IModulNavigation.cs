/*
 * Module navigation contract: takes the controller and controls, can be shown or hidden, and
 * requests navigation changes.
 */
using Common_UI.CustomControls;

namespace Common_UI.Application.Interfaces
{
    public interface IModulNavigation
    {
        event Delegates.RequestNavigationChange requestChangeToElement;

        void registerController(IController controller);
        void registerControl(IControl control);
        void setVisible(bool flag);
    }
}
