/*
 * Hands out the XML repository implementations by interface type. A single private instance, built
 * when the class is first used, fills a map from each of six repository interfaces to one shared
 * implementation. getRepository then looks up and casts that instance, so every caller asking for
 * the same interface gets the same object.
 */
using Common_Core.Repository.Implementation.XML;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using System;

namespace Common_Core.Repository
{
  public class RepositoryFactory
  {
    private readonly IMapJN<Type, Object> xmlRepositories = new MapJN<Type, Object>();

    /// <summary>
    /// Created during type initialization, so the six repositories exist before the first
    /// getRepository call returns.
    /// </summary>
    private static readonly RepositoryFactory INSTANCE = new RepositoryFactory();

    private RepositoryFactory()
    {
      xmlRepositories.put(typeof(IBeraterdatenRepository),          new XMLBeraterdatenRepository());
      xmlRepositories.put(typeof(IKundeRepository),                 new XMLKundeRepository());
      xmlRepositories.put(typeof(IKundenRepository),                new XMLKundenRepository());
      xmlRepositories.put(typeof(ISzenarienVerwaltungRepository),   new XMLSzenarienVerwaltungRepository());
      xmlRepositories.put(typeof(ISzenarioRepository),              new XMLSzenarioRepository());
      xmlRepositories.put(typeof(IPersonenSachVersRepository),      new XMLPersonenSachVersRepository());
    }

    /// <summary>
    /// The key is the interface's Type, e.g. typeof(IKundeRepository). Asking for a T that the
    /// stored object cannot be cast to throws InvalidCastException.
    /// </summary>
    public static T getRepository<T>(Type type)
    {
      return (T)INSTANCE.xmlRepositories.get(type);
    }
  }
}
