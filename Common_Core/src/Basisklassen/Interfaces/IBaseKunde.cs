using Common_Core.Model.SzenarioDaten.Interfaces;

namespace Common_Core.Basisklassen.Interfaces
{
    /// <summary>
    /// The customer as the product mappers reach its scenario.
    /// </summary>
    public interface IBaseKunde
    {
        ISzenario getSzenario();
    }
}
