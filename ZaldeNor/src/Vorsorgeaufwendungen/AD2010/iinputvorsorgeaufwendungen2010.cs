/*
 * Extends the shared base inputs with two more decimal values, both exposed only as getters for
 * the 2010 calculation.
 */
namespace ZaldeNor.Vorsorgeaufwendungen.AD2010 {
    public interface IInputVorsorgeaufwendungen2010 : ZaldeNor.Vorsorgeaufwendungen.Base.IInputVorsorgeaufwendungenBase {
        /// <returns> decimal  </returns>
        decimal getNichtAbzugsfaehigeKrankenPflegeVersicherung();

        /// <returns> decimal  </returns>
        decimal getMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen();
    }
}
