using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Tool_Core.KVNR.Model;
namespace Tool_Core.KVNR.Service.Output {
    /// <summary>
    /// Results of the health insurance tax calculation, holding both the PKV data and the GKV data.
    /// </summary>
    public interface IOutputKVNRService {

        /**
         * 
         * @return PKVDaten
         */
        PKV getPKV();

        /**
         * 
         * @return GKVDaten
         */
        GKV getGKV();

        /**
         * Set the new Value for Gesamtbeitrag Private Zusatzversicherung.
         * @param	value
         */
        void setGesamtbeitragPrivateZusatzversicherung(decimal value);

        /**
         * Get the new Value for Gesamtbeitrag Private Zusatzversicherung.
         * @return
         */
        decimal getGesamtbeitragPrivateZusatzversicherung();

        /**
         * Set the new Value for Steuerlich Abzugsfaehiger Beitrag.
         * @param	value
         */
        void setSteuerlichAbzugsfaehigerBeitrag(decimal value);

        /**
         * Get the new Value for Steuerlich Abzugsfaehiger Beitrag.
         * @return
         */
        decimal getSteuerlichAbzugsfaehigerBeitrag();

        /**
         * Set the new Value for Abzugsfaehiger KVPV Beitrag.
         * @param	value
         */
        void setAbzugsfaehigerKVPVBeitrag(decimal value);

        /**
         * Get the new Value for Abzugsfaehiger KVPV Beitrag.
         * @return
         */
        decimal getAbzugsfaehigerKVPVBeitrag();

        /**
         * Set the new Value for Grenzsteuersatz.
         * @param	value
         */
        void setGrenzsteuersatz(decimal value);

        /**
         * Get the new Value for Grenzsteuersatz.
         * @return
         */
        decimal getGrenzsteuersatz();

        /**
         * Set the new Value for Steuervorteil.
         * @param	value
         */
        void setSteuervorteil(decimal value);

        /**
         * Get the new Value for Steuervorteil.
         * @return
         */
        decimal getSteuervorteil();

        /**
         * Set the new Value for Eigenanteil.
         * @param	value
         */
        void setEigenanteil(decimal value);

        /**
         * Get the new Value for Eigenanteil.
         * @return
         */
        decimal getEigenanteil();

        /**
         * Set the new Value for Nicht abzugsfaehige KV.
         * @param	value
         */
        void setNichtAbzugsfaehigeKV(decimal value);

        /**
         * Get the new Value for Nicht abzugsfaehige KV.
         * @return
         */
        decimal getNichtAbzugsfaehigeKV();

        /**
         * Get the new Value for Gesamte Vorsorgeaufwendungen.
         * @return
         */
        decimal getVorsorgeaufwendungen();

        /// <summary>
        /// Total of all Vorsorgeaufwendungen; the Differenz value holds the part of it that cannot
        /// be deducted.
        /// </summary>
        void setVorsorgeaufwendungen(decimal value);

        /**
         * Get the new Value for nicht abzugsfaehige Vorsorgeaufwendungen.
         * @return
         */
        decimal getDifferenzVorsorgeaufwendungen();

        /**
         * Get the new Value for Gesamt Steuervorteil.
         * @return
         */
        decimal getGesamtSteuervorteil();

        void setDifferenzVorsorgeaufwendungen(decimal value);

        void setGesamtSteuervorteil(decimal value);

        /// <summary>
        /// Stores the GKV/PV insurance status these results were calculated with.
        /// </summary>
        void setStatusGesetzlicheKrankenversicherung(VersicherungsstatusGKVPV value);

        VersicherungsstatusGKVPV getStatusGesetzlicheKrankenversicherung();

        /// <summary>
        /// Own share without the extra contribution, kept next to getEigenanteil, which includes
        /// it.
        /// </summary>
        void setEigenanteilOhneZusatz(decimal value);

        decimal getEigenanteilOhneZusatz();
        
        /// <summary>
        /// Keeps the input the results came from.
        /// </summary>
        void setInputVorsorgeaufwendungen(InputVorsorgeaufwendungen inputVorsorgeaufwendungen);

        InputVorsorgeaufwendungen getInputVorsorgeaufwendungen();
    }
}
