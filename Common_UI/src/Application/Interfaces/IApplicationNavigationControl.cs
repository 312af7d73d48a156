/*
 * Navigation control contract: registers and deregisters controls, exposes an in-progress flag.
 */
namespace Common_UI.Application.Interfaces
{
    public interface IApplicationNavigationControl : IControl 
    {
        void registerControl(IControl control);
        void deregisterControl(IControl control);
        bool IsInProgress { get; set; }
    }
}
