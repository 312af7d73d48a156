/*
 * Declares one parameterless hook, doTasksAtStartup, that returns nothing to its caller.
 */
namespace Common_Base.Application.Interfaces
{
    public interface ITasksAtStartup
    {
        void doTasksAtStartup();

    }
}
