/*
 * Five decimal setters receive the 2009 results. No getters exist, so reading the results back
 * goes through the implementing class.
 */
namespace ZaldeNor.Vorsorgeaufwendungen.AD2009 {
    public interface IOutputVorsorgeaufwendungen2009 {
        void setIngesamtAbzugsfaehig2009(decimal value);

        void setMaximalAnrechenbareSummeAltersvorsorgeBeitraege2009(decimal value);

        void setAnrechenbareSummeAltersvorsorgeBeitraege2009(decimal value);

        void setAbzugsfaehigeAltersvorsorgeAufwendungen2009(decimal value);

        void setAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2009(decimal value);
    }
}
