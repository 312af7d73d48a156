/*
 * Copies each BU parameter from one IParametersBU to another through matching get and set calls,
 * one property per line, overwriting the target's value for each of them.
 */
namespace EvnoTo.Service.Input
{
    public static class ParametersBU_Mapper
    {
        /// <summary>
        /// Both arguments must be non-null, or the first call on the null one throws a
        /// NullReferenceException. Nothing in the target is cleared first; only the setters listed
        /// here are called.
        /// </summary>
        public static void MapParameter(IParametersBU from, IParametersBU to)
        {
            to.setBeitragsBefreiungBU(from.isBeitragsBefreiungBU());
            to.setAmountBU(from.getAmountBU());
            to.setBerufKey(from.getBerufKey());
            to.setBerufsgruppe(from.getBerufsgruppe());
            to.setDeferredPeriod(from.getDeferredPeriod());
            to.setDeskWorkAllocation(from.getDeskWorkAllocation());
            to.setHatBU(from.getHatBU());
            to.setIsSmoker(from.isSmoker());
            to.setMaxRetirenmentAge(from.getMaxRetirenmentAge());
            to.setPostClaimEscalation(from.getPostClaimEscalation());
            to.setPreClaimIndexation(from.getPreClaimIndexation());
            to.setVerheiratet(from.isVerheiratet());
            to.setWOPIndexation(from.getWOPIndexation());
            to.setClaimEndAge(from.getClaimEndAge());
            to.setEducationLevel(from.getEducationLevel());
        }
    }
}
