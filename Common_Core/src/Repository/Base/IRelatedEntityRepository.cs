/*
 * Generic store keyed by a related TInfo object, which persist, remove and get each take.
 */
namespace Common_Core.Repository.Base
{
    public interface IRelatedEntityRepository<TEntity, TInfo>
    {
        void persist(TEntity entity, TInfo info);

        void remove(TEntity entity, TInfo info);

        TEntity get(TInfo info);
    }
}
