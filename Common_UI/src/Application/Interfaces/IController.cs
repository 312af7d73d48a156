using Common_Base.Config.Entities;
using Common_Base.Config.Entities.Types;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.CustomControls;
using EvraRia.Collection.Interfaces;

namespace Common_UI.Application.Interfaces
{
    /// <summary>
    /// Central controller linking view, navigation and controls.
    /// </summary>
    public interface IController
    {
        event Delegates.NavigationChanged NavigationGeaendert;
        event Delegates.ModulChanged      ModulGeaendert;
        event Delegates.RefreshNavigation RefreshNavigation;

        void registerApplicationDefinition(ApplicationDefinition definition);
        void registerView(IView view);
        void registerModel();

        void registerControl(IControl control);
        void deregisterControl(IControl control);
        void registerModulNavigation(IModulNavigation modulNavigation);
        void registerApplicationNavigation(IApplicationNavigation appNavigation);

        /// <summary>
        /// Application started!
        /// - start view
        /// - start navigations
        /// </summary>
        void applicationStarted(bool isUnternehmen);
        /// <summary>
        /// Overload that starts directly in a given program module.
        /// </summary>
        void applicationStarted(bool isUnternehmen, ProgrammModul programmModul);

        IControl getAktuellesControl();

        /// <summary>
        /// setzt den Flag zum Merken der Veränderungen
        /// </summary>
        void SetDataChanged(bool value);

        /// <summary>
        /// setzt den Namen
        /// </summary>
        void SetKundenName(string data);
        /// <summary>
        /// Prüft ob ein View gewählt ist, ansonste wird ein Set View Dialog  angezeigt.
        /// </summary>
        void checkView();
        /// <summary>
        /// Raises RefreshNavigation with the given list of entries.
        /// </summary>
        void fireRefreshNavigationChanged(IListJN<NavigationEntry> navigation);
    }
}
