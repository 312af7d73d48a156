/*
 * Declares one parameterless hook, doTasksAtFirstStartup, that returns nothing to its caller.
 */
namespace Common_Base.Application.Interfaces
{
    public interface ITasksAtFirstStartup
    {
        void doTasksAtFirstStartup();

    }
}
