namespace Common_Base.Observer.Interfaces
{
    /// <summary>
    /// Marks a data object that observers watch.
    /// </summary>
    public interface IObservable
    {
    }
}
