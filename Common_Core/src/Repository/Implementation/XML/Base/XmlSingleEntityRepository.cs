/*
 * Base for repositories backed by a single XML file whose path takes no argument. get(Type) reads
 * that file as a caller-chosen type; the cast requires TEntity or a type derived from it, and a
 * missing file gives null.
 */
using Common_Core.Repository.Base;
using System;

namespace Common_Core.Repository.Implementation.XML.Base
{
  /**
   * <p>Base-class for single-entity repositories.</p>
   */
  public abstract class XmlSingleEntityRepository<TEntity>
    : XmlRepositoryBase<TEntity>, ISingleEntityRepository<TEntity>
  {
    protected abstract String getFilePath();

    public TEntity get()
    {
      return (TEntity)XmlRepositoryUtils.get(getEntityType(), getFilePath());
    }

    public TEntity get(Type type)
    {
      return (TEntity)XmlRepositoryUtils.get(type, getFilePath());
    }
  }
}
