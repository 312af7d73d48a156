/*
 * Extends the shared base inputs with one more decimal 2009 value, read-only.
 */
namespace ZaldeNor.Vorsorgeaufwendungen.AD2009 {
    public interface IInputVorsorgeaufwendungen2009 : 
        ZaldeNor.Vorsorgeaufwendungen.Base.IInputVorsorgeaufwendungenBase {
	    /// <returns> decimal  </returns>
	    decimal getMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2009();
    }
}
