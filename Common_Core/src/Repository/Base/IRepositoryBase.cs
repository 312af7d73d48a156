/*
 * Base repository with persist and remove. IRepository adds lookup by identifier, and
 * ISingleEntityRepository adds a parameterless get and one by System.Type.
 */
namespace Common_Core.Repository.Base
{
    public interface IRepositoryBase<TEntity>
    {
        void persist(TEntity entity);

        void remove(TEntity entity);
    }

    public interface IRepository<TEntity, TIdentifier> : IRepositoryBase<TEntity>
    {
        TEntity get(TIdentifier identifier);
    }

    public interface ISingleEntityRepository<TEntity> : IRepositoryBase<TEntity>
    {
        TEntity get();

        TEntity get(System.Type type);

    }

}
