/*
 * Contract for pausing updates and resuming them, optionally refreshing immediately.
 */
namespace Common_UI.Interfaces
{
    public interface IUpdateableControl
    {
        void SuspendUpdate();
        void ResumeUpdate(bool doUpdate);
    }
}
