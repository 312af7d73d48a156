/*
 * Stores the ten results of the 2010 calculation as plain decimals behind the
 * IOutputVorsorgeaufwendungen2010 interface. Values go in through the setters and are read back
 * through the matching getters. The class computes nothing, checks no ranges and keeps no relation
 * between fields, so, for example, a remaining amount can exceed its maximum if it is set that
 * way. Each field holds 0 until its setter runs.
 */
using ZaldeNor.Vorsorgeaufwendungen.AD2010;

namespace Common_Core.Model.Adapter.Vorsorgeaufwendungen
{

    public class OutputVorsorgeaufwendungen2010 : IOutputVorsorgeaufwendungen2010
    {
        // Attribute =========================================================
        private decimal abzugsfaehigeAltersvorsorgeAufwendungen2010;

        private decimal abzugsfaehigeKrankenPflegeversicherung2010;

        private decimal abzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010;

        private decimal anrechenbareSummeAltersvorsorgeBeitraege2010;

        /// <summary>
        /// This field and verbleibenderhoechstBeitragBasisrente2010 are separate values despite
        /// their similar names; their accessors follow each field's own spelling.
        /// </summary>
        private decimal hoechstBeitragBasisrente2010;

        /// <summary>
        /// This is the only value OutputVorsorgeaufwendungen reads from this object. An unset 0
        /// lets the 2004 totals decide getVorsorgeaufwendungen and clamps the 2010-based saving to
        /// 0 whenever the chosen 2004 total is not negative.
        /// </summary>
        private decimal ingesamtAbzugsfaehig2010;

        private decimal maximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2010;

        private decimal maximalAnrechenbareSummeAltersvorsorgeBeitraege2010;

        private decimal verbleibenderHoechstbeitragAltersvorsorgeaufwendungen2010;

        private decimal verbleibenderhoechstBeitragBasisrente2010;


        // Getter and Setter ===========================================================
        public void setMaximalAnrechenbareSummeAltersvorsorgeBeitraege2010(decimal value)
        {
            // Setters overwrite without validation, so calling one twice keeps only the last
            // value.
            maximalAnrechenbareSummeAltersvorsorgeBeitraege2010 = value;
        }


        public void setAnrechenbareSummeAltersvorsorgeBeitraege2010(decimal value)
        {
            anrechenbareSummeAltersvorsorgeBeitraege2010 = value;
        }


        public void setAbzugsfaehigeAltersvorsorgeAufwendungen2010(decimal value)
        {
            abzugsfaehigeAltersvorsorgeAufwendungen2010 = value;
        }


        public void setAbzugsfaehigeKrankenPflegeversicherung2010(decimal value)
        {
            abzugsfaehigeKrankenPflegeversicherung2010 = value;
        }


        public void setMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2010(decimal value)
        {
            maximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2010 = value;
        }


        public void setAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010(decimal value)
        {
            abzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010 = value;
        }


        public void setIngesamtAbzugsfaehig2010(decimal value)
        {
            ingesamtAbzugsfaehig2010 = value;
        }


        public void setHoechstBeitragBasisrente2010(decimal value)
        {
            hoechstBeitragBasisrente2010 = value;
        }


        public void setVerbleibenderHoechstbeitragAltersvorsorgeaufwendungen2010(decimal value)
        {
            verbleibenderHoechstbeitragAltersvorsorgeaufwendungen2010 = value;
        }


        /// <summary>
        /// Note the lowercase "hoechst" in this accessor name; because C# names are case-sensitive,
        /// callers must match it exactly.
        /// </summary>
        public void setVerbleibenderhoechstBeitragBasisrente2010(decimal value)
        {
            verbleibenderhoechstBeitragBasisrente2010 = value;
        }


        // Methoden =========================================================

        public decimal getIngesamtAbzugsfaehig2010()
        {
            // Returned unchanged; no rounding is applied here.
            return ingesamtAbzugsfaehig2010;
        }


        public decimal getAnrechenbareSummeAltersvorsorgeBeitraege2010()
        {
            return anrechenbareSummeAltersvorsorgeBeitraege2010;
        }


        public decimal getMaximalAnrechenbareSummeAltersvorsorgeBeitraege2010()
        {
            return maximalAnrechenbareSummeAltersvorsorgeBeitraege2010;
        }


        public decimal getAbzugsfaehigeAltersvorsorgeAufwendungen2010()
        {
            return abzugsfaehigeAltersvorsorgeAufwendungen2010;
        }


        public decimal getAbzugsfaehigeKrankenPflegeversicherung2010()
        {
            return abzugsfaehigeKrankenPflegeversicherung2010;
        }


        public decimal getMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2010()
        {
            return maximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2010;
        }


        public decimal getAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010()
        {
            return abzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010;
        }


        public decimal getHoechstBeitragBasisrente2010()
        {
            return hoechstBeitragBasisrente2010;
        }


        public decimal getVerbleibenderHoechstbeitragAltersvorsorgeaufwendungen2010()
        {
            return verbleibenderHoechstbeitragAltersvorsorgeaufwendungen2010;
        }


        public decimal getVerbleibenderhoechstBeitragBasisrente2010()
        {
            return verbleibenderhoechstBeitragBasisrente2010;
        }
    }
}
