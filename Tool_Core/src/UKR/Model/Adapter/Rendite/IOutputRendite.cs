using Common_Base_Calc.Types;

namespace Tool_Core.UKR.Model.Adapter.Rendite {
    /// <summary>
    /// Yield worked out from the saving phases and the capital.
    /// </summary>
    public interface IOutputRendite {
        /**
         * Sets the Rendite
         * @param value
         */
        void setRendite(decimal value);

        /**
         * Gets the Rendite
         * @return Rendite
         */
        decimal getRendite();
    }
}
