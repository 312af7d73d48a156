/*
 * Declares write-only result slots for the 2004 calculation. Every member is a decimal setter with
 * no getter, so values set here can only be read back through the implementing class.
 */
namespace ZaldeNor.Vorsorgeaufwendungen.AD2004 {

    public interface IOutputVorsorgeaufwendungen2004 {
        void setSummeBeitraege2004(decimal value);

        void setKuerzung2004(decimal value);

        void setVorwegabzugNachKuerzung2004(decimal value);

        void setVerbleibendeBeitraegeNachKuerzung2004(decimal value);

        void setMaxGrundhoechstbetrag2004(decimal value);

        void setAnrechenbarerGrundhoechstbetrag2004(decimal value);

        void setMaxHaelftigerGrundhoechstbetrag2004(decimal value);

        void setAnrechenbarerHaelftigerGrundhoechstbetrag2004(decimal value);

        void setVerbleibendeBeitraegeNachAbzugGrundhoechstbetrag2004(decimal value);

        /// <summary>
        /// This is the only setter without the 2004 suffix, so implementers must name it exactly as
        /// written.
        /// </summary>
        void setBeitragBasisrenteVorpruefung(decimal value);

        void setMaxAbzugsfaehigerBeitragBasisrente2004(decimal value);

        void setAnrechenbarerBeitragBasisrente2004(decimal value);

        void setIngesamtAbzugsfaehig2004(decimal value);

        void setVorwegabzug2004(decimal value);

        void setMaxVorwegabzugNachKuerzung2004(decimal value);
    }
}
