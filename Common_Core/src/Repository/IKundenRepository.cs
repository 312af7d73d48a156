using Common_Core.Model.Kundendaten;
using Common_Core.Repository.Base;

namespace Common_Core.Repository
{
    /// <summary>
    /// The one index of all customers.
    /// </summary>
    public interface IKundenRepository : ISingleEntityRepository<Kunden>
    {
    }
}
