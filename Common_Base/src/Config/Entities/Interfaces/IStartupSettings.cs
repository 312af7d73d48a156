namespace Common_Base.Config.Entities.Interfaces
{
    /// <summary>
    /// Settings of the application's start.
    /// </summary>
    public interface IStartupSettings
    {
        bool isFirstApplicationStartup();
    }
}
