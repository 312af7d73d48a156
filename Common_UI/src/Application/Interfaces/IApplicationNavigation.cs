/*
 * Application-level navigation contract: accepts a controller and raises requests to change
 * module.
 */
using Common_Base.Config.Entities;
using Common_UI.CustomControls;

namespace Common_UI.Application.Interfaces
{
    public interface IApplicationNavigation
    {
        event Delegates.RequestModulChange requestChangeToModul;
        
        void registerController(IController controller);
    }
}
