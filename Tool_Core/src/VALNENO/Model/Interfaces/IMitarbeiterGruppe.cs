/*
 * Describes a group of employees held as a list of Mitarbeiter, with a name, Guid, import time,
 * pension type, default settings and a campaign choice.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Types;
namespace Tool_Core.VALNENO.Model.Interfaces {
    public interface IMitarbeiterGruppe {
        IListJN<Mitarbeiter> getMitarbeiter();
        string getBezeichnung();
        /// <summary>
        /// Only a getter here; the import time is set outside this interface.
        /// </summary>
        DateTimeJN getLastImported();
        Rententyp getRententyp();
        string getGuid();

        void setBezeichnung(string value);

        void setRententyp(Rententyp value);

        /**
         * Setting the Mitarbeiterlist
         */ 
        void setMitarbeiter(IListJN<Mitarbeiter> value);

        /**
         * Is used for field highlighting in case of imported source data
         */
        bool isFelderMarkieren();
        void setFelderMarkieren(bool value);

        void setMitarbeitervorgaben(Mitarbeitervorgaben value);
        Mitarbeitervorgaben getMitarbeitervorgaben();

        /// <summary>
        /// Kampagnenauswahl defaults to KEINEAUSWAHL, value 0.
        /// </summary>
        Kampagnenauswahl getSchnellkampagne();
        void setSchnellkampagne(Kampagnenauswahl value);

    }

}
