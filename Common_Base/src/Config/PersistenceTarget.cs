namespace Common_Base.Config
{
    /// <summary>
    /// Where the customer data is kept.
    /// </summary>
    public enum PersistenceTarget
    {
        LOCAL,
        XMLFILE
    }
}
