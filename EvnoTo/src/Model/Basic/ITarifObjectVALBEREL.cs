using Common_Core.Model.Basic;

namespace EvnoTo.Model.Basic
{
    /// <summary>
    /// The tariff object of the VALBEREL products.
    /// </summary>
    public interface ITarifObjectVALBEREL : ITarifObject
    {
    }
}
