/*
 * Main window contract: it raises requests for load, save, save as, new, close, shutdown and
 * scenario change, receives the controller, module navigations and controls, and is told how to
 * show the save state and the customer name. The save dialogs return a WinForms DialogResult so
 * the caller can branch on the user's choice.
 */
using System.Windows.Forms;

using Common_UI.CustomControls;

namespace Common_UI.Application.Interfaces
{
    public interface IView
    {
        event Delegates.RequestOperation           requestLoad;
        event Delegates.RequestOperation           requestSave;
        event Delegates.RequestOperation           requestSaveAs;
        event Delegates.RequestOperation           requestNew;
        /// <summary>
        /// Close uses the bool-returning request delegate, unlike the other operations.
        /// </summary>
        event Delegates.RequestOperationBool       requestClose;
        event Delegates.RequestOperation           requestApplicationShutdown;
        event Delegates.RequestSzenarioChange      requestLoadSzenario;

        void registerModel();
        void registerController(IController controller);
        void addModulNavigation(IModulNavigation modulNavigation);
        void addControl(IControl control);

        void enableSave(bool flag);
        void makeSaveVisible(bool flag);
        void setKundenName(string name);
        void setSzenarien(); 

        IApplicationNavigationControl getApplicationNavigationControl();

        /// <summary>
        /// Shows the Save-Hint, in which the user is asked to save the open file
        /// </summary>
        DialogResult showSpeichernHinweis();
        DialogResult showSpeichernFenster();
        DialogResult showSpeichernUnterFenster();
        void setIsUnternehmen(bool value);
        bool getIsUnternehmen();
        void deRegisterModel();
    }
}
