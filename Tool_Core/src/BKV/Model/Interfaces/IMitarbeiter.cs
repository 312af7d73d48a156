using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace Tool_Core.BKV.Model.Interfaces {
       /// <summary>
       /// Employee record for the company health insurance calculator; unlike the pension employee
       /// it also has a setter for the id and the GUID.
       /// </summary>
       public interface IMitarbeiter {

        
        int getId();

        
        void setId(int id);

        
        /**
         * @return the geburtstdatum
         */
        DateTimeJN getGeburtsdatum();

        /**
         * @return Bundesland
         */
        Bundesland? getBundesland();

        /**
         * @return Kirchensteuerpflicht
         */
        bool isKirchensteuerpflichtig();

        /**
         * @return Kinder
         */
        bool isKinder();

        /**
         * @return Kinderfreibetrag
         */
        decimal getKinderfreibetrag();

        /**
         * @return Lohnsteuerklasse
         */
        Lohnsteuerklasse getLohnsteuerklasse();

        /**
         * @return Faktor F /IV
         */
        decimal getFaktorF();

        decimal getBruttogehalt();

        Krankenversicherung getKrankenversicherung();

        /**
         * @return the pflichtversorgung
         */
        Pflichtversorgung? getPflichtversorgung();

        /// <summary>
        /// The PKV values are used together with the status from getKrankenversicherung.
        /// </summary>
        decimal getBeitragPKV();

        decimal getAbzugsfaehigPKV();

        /**
         * @return getFreibetrag
         */
        decimal getFreibetrag();

        decimal getHinzurechnungsbetrag();

        void setLohnsteuerklasse(Lohnsteuerklasse value);

        void setFaktorF(decimal value);

        void setBruttogehalt(decimal value);

        void setKirchensteuerpflichtig(bool value);

        void setFreibetrag(decimal value);

        void setHinzurechnungsbetrag(decimal value);

        void setKrankenversicherung(Krankenversicherung value);

        void setBeitragPKV(decimal value);

        void setAbzugsfaehigPKV(decimal value);

        void setKinder(bool value);

        void setKinderfreibetrag(decimal value);

        /**
         * @param geburtstdatum the geburtstdatum to set
         */
        void setGeburtsdatum(DateTimeJN value);

        /**
         * @param Bundesland the Bundesland to set
         */
        void setBundesland(Bundesland? value);

        /**
         * @param string it was a error for import in field ...
         * use in IGUI..
         */
        void setErrorFields(string value);

        /**
         * @return string for error ....
         * use in IGui
         */
        string getErrorFields();

        string getGuid();

        /// <summary>
        /// Because the GUID can be set, code that stores records by GUID must watch for changes.
        /// </summary>
        void setGuid(string value);

        void setZusatzBeitragGKV(decimal value);

        decimal getZusatzBeitragGKV();
        
    }
}
