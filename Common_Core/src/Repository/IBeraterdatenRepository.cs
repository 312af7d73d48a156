using Common_Core.Model.Beraterdaten;
using Common_Core.Repository.Base;

namespace Common_Core.Repository
{
    /// <summary>
    /// The one adviser record of the installation.
    /// </summary>
    public interface IBeraterdatenRepository : ISingleEntityRepository<Beraterdaten>
    {
    }
}
