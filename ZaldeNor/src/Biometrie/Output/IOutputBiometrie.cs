/*
 * Defines the contract for storing disability and survivor results, with a setter and a getter for
 * most values so that they can be read back after the calculation.
 */
namespace ZaldeNor.Biometrie.Output
{
    /// <summary>
    /// Disability and survivor needs and gaps, written by CalculatorBiometrie.
    /// </summary>
    public interface IOutputBiometrie
    {
        void setBuBedarfProzent(decimal value);

        decimal getBuBedarfProzent();

        void setBuBedarf(decimal value);

        decimal getBuBedarf();

        void setLueckeBU(decimal value);

        decimal getLueckeBU();

        void setLueckeTeilweiseEU(decimal value);

        decimal getLueckeTeilweiseEU();

        void setLueckeVolleEU(decimal value);

        decimal getLueckeVolleEU();

        /// <summary>
        /// The Grundfaehigkeit gap and the four OhneGrv gaps below have setters only, so code that
        /// holds just this interface cannot read them back.
        /// </summary>
        void setLueckeGrundfaehigkeit(decimal value);

        void setLueckeOhneGrvBU(decimal value);

        void setLueckeOhneGrvTeilweiseEU(decimal value);

        void setLueckeOhneGrvVolleEU(decimal value);

        void setLueckeOhneGrvGrundfaehigkeit(decimal value);

        void setHibliBedarfProzent(decimal value);

        decimal getHibliBedarfProzent();

        void setHibliBedarf(decimal value);

        decimal getHibliBedarf();

        void setHibliLuecke(decimal value);

        decimal getHibliLuecke();

        /// <summary>
        /// Capital and recommended sum are stored apart from the yearly survivors' gap above them.
        /// </summary>
        void setHibliNoetigesKapitalLuecke(decimal value);

        decimal getHibliNoetigesKapitalLuecke();

        void setHibliEmpfohleneVersicherungssumme(decimal value);

        decimal getHibliEmpfohleneVersicherungssumme();
    }
}
