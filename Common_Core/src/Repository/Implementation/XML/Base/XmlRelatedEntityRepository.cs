/*
 * Stores one entity per related info object as an XML file. Subclasses map the info object to a
 * file path and name the entity type. persist, remove and get all pass that path to
 * XmlRepositoryUtils, and get yields null when no file exists.
 */
using Common_Core.Repository.Base;
using System;

namespace Common_Core.Repository.Implementation.XML.Base
{
  /**
   * <p>Basisklasse für sachbezogene XmlRepositories.</p>
   */
  public abstract class XmlRelatedEntityRepository<TEntity, TInfo>
    :
    IRelatedEntityRepository<TEntity, TInfo>
  {
    protected abstract String getFilePath(TInfo info);
    protected abstract Type getEntityType();

    public void persist(TEntity entity, TInfo info)
    {
      XmlRepositoryUtils.persist(entity, getFilePath(info));
    }

    public void remove(TEntity entity, TInfo info)
    {
      XmlRepositoryUtils.remove(entity, getFilePath(info));
    }

    public TEntity get(TInfo info)
    {
      // The cast only succeeds if getEntityType() is TEntity or derives from it. A null result
      // from a missing file passes through the cast unchanged.
      return (TEntity)XmlRepositoryUtils.get(getEntityType(), getFilePath(info));
    }
  }
}
