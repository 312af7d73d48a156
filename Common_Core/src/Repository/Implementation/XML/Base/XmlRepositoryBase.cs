/*
 * Base for XML repositories whose file path comes from the entity itself. persist writes to a
 * temporary file and only then replaces the old one. remove deletes the file if present, and
 * getEntityType serves the get methods of subclasses.
 */
using Common_Core.Repository.Base;
using System;

namespace Common_Core.Repository.Implementation.XML.Base
{
  /**
   * <p>Grundklasse für persistenzbasierte XML-Repositories</p>
   */
  public abstract class XmlRepositoryBase<TEntity>
    : IRepositoryBase<TEntity>
  {
    protected abstract String getFilePathForEntity(TEntity entity);
    protected abstract Type getEntityType();

    public void persist(TEntity entity)
    {
      XmlRepositoryUtils.persist(entity, getFilePathForEntity(entity));
    }

    public void remove(TEntity entity)
    {
      XmlRepositoryUtils.remove(entity, getFilePathForEntity(entity));
    }

  }
}
