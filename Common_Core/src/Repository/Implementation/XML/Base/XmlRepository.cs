/*
 * Adds lookup by identifier to XmlRepositoryBase. Subclasses turn the identifier into a file path,
 * and get deserializes that file as the entity type, or returns null when it is missing.
 */
using Common_Core.Repository.Base;
using System;

namespace Common_Core.Repository.Implementation.XML.Base
{
  public abstract class XmlRepository<TEntity, TIdentifier>
    : XmlRepositoryBase<TEntity>, IRepository<TEntity, TIdentifier>
  {
    protected abstract String getFilePathForIdentifier(TIdentifier identifier);

    public TEntity get(TIdentifier identifier)
    {
      return (TEntity)XmlRepositoryUtils.get(this.getEntityType(), getFilePathForIdentifier(identifier));
    }
  }
}
