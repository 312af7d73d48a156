/*
 * Declares per-scenario state through get/set pairs for the scenario's sub-objects, such as
 * Versorgungsluecke, Rentenbedarf, Beratungsprotokoll, SteuerErsparnis and BAVAGDaten. It also
 * covers the guid, paths, the assigned Kunde and the highest valid navigation index. Lifecycle
 * calls add or remove events, initialise or remove the Kunde and deinitialise the scenario, and
 * register and deregister calls take DataChanged delegates. The interface itself imposes no order
 * on these calls.
 */
using Common_Base.Delegates;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten.Tariffinder;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten.Interfaces
{
    public interface ISzenario
    {
        Versorgungsluecke getVersorgungsluecke();

        void setVersorgungsluecke(Versorgungsluecke value);
    
        Rentenbedarf getRentenbedarf();

        void setRentenbedarf(Rentenbedarf value);

       
        Beratungsprotokoll getBeratungsprotokoll();

        void setBeratungsprotokoll(Beratungsprotokoll value);

        AuswertungTabellenData getAuswertungTabellenData();

       
        void setAuswertungTabellenData(AuswertungTabellenData value);

        /// <summary>
        /// Tabellen has only a getter, unlike the neighbouring sub-objects.
        /// </summary>
        Tabellen getTabellen();


        Anlagewuensche getAnlagewuensche();

        void setAnlagewuensche(Anlagewuensche value);

        
        string getSzenarioGuid();
        
        void setSzenarioGuid(string value);
        
        /// <summary>
        /// Both path values are read-only here, with no setter for either.
        /// </summary>
        string getSzenarioDatenPath();
        
        string getSzenarioDatenFilePath();

        int  getMaxValidNavigationIndex();

        void setMaxValidNavigationIndex(int value);


        SteuerErsparnis getSteuerErsparnis();

        void setSteuerErsparnis(SteuerErsparnis value);


        Wiederanlage getWiederanlage();

        void setWiederanlage(Wiederanlage value);


        BAVAGDaten getBAVAGDaten();

        void setBAVAGDaten(BAVAGDaten value);

        BAVAGDaten getBAVAGDatenPA();

        void setBAVAGDatenPA(BAVAGDaten value);

        /// <summary>
        /// Besides the fixed getBAVAGDaten and getBAVAGDatenPA, this overload selects by a VIPA
        /// argument.
        /// </summary>
        BAVAGDaten getBAVAGDaten(VIPA vipa);



        DateTimeJN getBeratungsDatum();

        void setBeratungsDatum(DateTimeJN value);


        Produktvergleichsauswahl getProduktauswahl();

        void setProduktauswahl(Produktvergleichsauswahl value);


        TariffinderTarife getTariffinderTarife();

        void setTariffinderTarife(TariffinderTarife value);


        void removeEvents();
        
        void deinitSzenario();
        
        void addEvents();
        
        void initKunde();
        
        Kunde getKunde();
        
        void setKunde(Kunde kunde);

        void registerDataChangedEvent(DataChanged dataChanged);

        void deregisterDataChangedEvent(DataChanged dataChanged);

        void removeKunde();

        void setRegisterCustomSettings(bool value);

        /// <summary>
        /// Eignung is requested per Rententyp.
        /// </summary>
        Eignung getEignungProdukt(Rententyp rententyp);

        void validateAfterLoadSavedData();
    }
}
