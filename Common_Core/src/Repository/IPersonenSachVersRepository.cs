using Common_Core.Model.Basisdaten.PersonenSachVersicherungen;
using Common_Core.Model.Kundendaten;
using Common_Core.Repository.Base;

namespace Common_Core.Repository
{
    /// <summary>
    /// Personal and property insurances are stored per customer.
    /// </summary>
    public interface IPersonenSachVersRepository : IRelatedEntityRepository<PersonenSachVers, Kunde>
    {
    }
}
