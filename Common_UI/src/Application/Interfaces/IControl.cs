/*
 * Contract for a navigable screen control: it carries its navigation entry, receives its
 * controller, is set up and released through init and deInit, and raises navigation change
 * requests.
 */
using Common_Base.Config.Entities.Types;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.Application.Interfaces
{
    public interface IControl
    {
        event Delegates.RequestNavigationChange requestChangeToElement;
        event Delegates.RequestNavigationChange validIndexChanged;

        NavigationEntry NavigationsEintrag { get; set; }

        void SetController(IController abstractController);

        void init();
        void deInit();

        /// <summary>
        /// gets fired, if other controls have added / removed data
        /// </summary>
        void DataUpdated();
    }
}
