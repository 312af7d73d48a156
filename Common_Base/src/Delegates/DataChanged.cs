/*
 * Parameterless void notification delegate; handlers receive no detail about what changed.
 */
namespace Common_Base.Delegates
{
    public delegate void DataChanged();

}
