/*
 * Kunde repository keyed by a string guid, with an extra get overload that also takes a Type.
 */
using System;
using Common_Core.Model.Kundendaten;
using Common_Core.Repository.Base;

namespace Common_Core.Repository
{
    public interface IKundeRepository : IRepository<Kunde, string>
    {
        Kunde get(string guid, Type type);
    }
}
