/*
 * Stores Szenario objects per Kunde through IRelatedEntityRepository, with an extra get overload
 * that also takes a Type.
 */
using System;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Repository.Base;

namespace Common_Core.Repository
{
    public interface ISzenarioRepository : IRelatedEntityRepository<Szenario, Kunde>
    {
        Szenario get(Kunde info, Type type);
    }
}
