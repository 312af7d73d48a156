using Common_Core.Model.Kundendaten;
using Common_Core.Repository.Base;

namespace Common_Core.Repository
{
    /// <summary>
    /// The scenario list is stored per customer and program.
    /// </summary>
    public interface ISzenarienVerwaltungRepository : IRelatedEntityRepository<SzenarienVerwaltung, Kunde>
    {
    }
}
