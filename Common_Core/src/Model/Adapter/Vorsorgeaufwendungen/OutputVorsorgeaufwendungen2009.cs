/*
 * Holds the five results of the 2009 calculation as plain decimals behind the
 * IOutputVorsorgeaufwendungen2009 interface. Values go in through the setters and are read back
 * through the getters, and nothing here computes, rounds or checks them.
 */
using ZaldeNor.Vorsorgeaufwendungen.AD2009;

namespace Common_Core.Model.Adapter.Vorsorgeaufwendungen
{
    /**
     * Datenbereitstellung für die Ausgabe der Vorsorgeaufwendungen. Die Typ4-Klasse setzt die hier gekapselten Werte.
     */
    public class OutputVorsorgeaufwendungen2009 : IOutputVorsorgeaufwendungen2009
    {
        // Attribute =========================================================        
        private decimal abzugsfaehigeAltersvorsorgeAufwendungen2009;

        private decimal abzugsfaehigeSonstigeAltersvorsorgeaufwendungen2009;

        private decimal anrechenbareSummeAltersvorsorgeBeitraege2009;

        /// <summary>
        /// Stays 0 until set. OutputVorsorgeaufwendungen treats a 0 here as no 2009 result and then
        /// returns 0 from getSonstigeVorsorgeaufwenungenAEG; the value also enters its max
        /// comparisons against the 2004 totals.
        /// </summary>
        private decimal ingesamtAbzugsfaehig2009;

        private decimal maximalAnrechenbareSummeAltersvorsorgeBeitraege2009;

        /// <summary>
        /// Each setter simply overwrites its field, so the last assignment wins, and no relation
        /// between the maximal and the creditable sum is enforced.
        /// </summary>
        public void setMaximalAnrechenbareSummeAltersvorsorgeBeitraege2009(decimal value)
        {
            maximalAnrechenbareSummeAltersvorsorgeBeitraege2009 = value;
        }


        public void setAnrechenbareSummeAltersvorsorgeBeitraege2009(decimal value)
        {
            anrechenbareSummeAltersvorsorgeBeitraege2009 = value;
        }


        public void setAbzugsfaehigeAltersvorsorgeAufwendungen2009(decimal value)
        {
            abzugsfaehigeAltersvorsorgeAufwendungen2009 = value;
        }


        public void setAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2009(decimal value)
        {
            abzugsfaehigeSonstigeAltersvorsorgeaufwendungen2009 = value;
        }


        public void setIngesamtAbzugsfaehig2009(decimal value)
        {
            ingesamtAbzugsfaehig2009 = value;
        }


        // Methoden =========================================================
        public decimal getIngesamtAbzugsfaehig2009()
        {
            // Returned exactly as stored, without clamping, so a negative value set here flows
            // unchanged into the max comparisons of OutputVorsorgeaufwendungen.
            return ingesamtAbzugsfaehig2009;
        }


        public decimal getAnrechenbareSummeAltersvorsorgeBeitraege2009()
        {
            return anrechenbareSummeAltersvorsorgeBeitraege2009;
        }


        public decimal getMaximalAnrechenbareSummeAltersvorsorgeBeitraege2009()
        {
            return maximalAnrechenbareSummeAltersvorsorgeBeitraege2009;
        }


        public decimal getAbzugsfaehigeAltersvorsorgeAufwendungen2009()
        {
            return abzugsfaehigeAltersvorsorgeAufwendungen2009;
        }


        public decimal getAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2009()
        {
            return abzugsfaehigeSonstigeAltersvorsorgeaufwendungen2009;
        }
    }
}
