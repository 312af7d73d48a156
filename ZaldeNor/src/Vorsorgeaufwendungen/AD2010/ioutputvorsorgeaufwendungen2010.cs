/*
 * Ten decimal setters receive the 2010 results. The interface declares no getters, so callers read
 * the results from the implementing type.
 */
namespace ZaldeNor.Vorsorgeaufwendungen.AD2010 {
    public interface IOutputVorsorgeaufwendungen2010 {
        void setMaximalAnrechenbareSummeAltersvorsorgeBeitraege2010(decimal value);

        void setAnrechenbareSummeAltersvorsorgeBeitraege2010(decimal value);

        void setAbzugsfaehigeAltersvorsorgeAufwendungen2010(decimal value);

        void setAbzugsfaehigeKrankenPflegeversicherung2010(decimal value);

        void setMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2010(decimal value);

        void setAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010(decimal value);

        void setIngesamtAbzugsfaehig2010(decimal value);

        void setHoechstBeitragBasisrente2010(decimal hoechstBeitragBasisrente);

        void setVerbleibenderHoechstbeitragAltersvorsorgeaufwendungen2010(decimal value);

        /// <summary>
        /// This name has a lowercase h in Verbleibenderhoechst, unlike the setter two above, and an
        /// implementer must match each spelling exactly.
        /// </summary>
        void setVerbleibenderhoechstBeitragBasisrente2010(decimal value);
    }
}
