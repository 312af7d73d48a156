namespace Common_Base.Application
{
    /// <summary>
    /// Kind of application the shared base runs in; it decides where the common paths lie.
    /// </summary>
    public enum ApplicationType
    {
        RV_FINANZ,
        WebApp,
        SWT_RentenPlaner
    }
}
