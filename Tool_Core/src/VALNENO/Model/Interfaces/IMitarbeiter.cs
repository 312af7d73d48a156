/*
 * Describes one employee for the VALNENO calculation: personal and address data, tax and
 * health-insurance data, employer subsidy settings and three parallel contribution slots V1 to V3,
 * each with an amount and a Beitragsvorgabe. Most fields come as getter and setter pairs, while
 * id, Personalnummer, Geschlecht, Pflichtversorgung, the selection flag and both Guids can only be
 * read through it. Salary data appear twice, as a gross amount and as an ILohndaten object, and
 * nothing in the interface ties the two together.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.Personendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using EvraRia.Util;
using Tool_Core.VALNENO.Model.Types;
namespace Tool_Core.VALNENO.Model.Interfaces {
    public interface IMitarbeiter {

        int getId();

        string getPersonalnummer();

        Anrede getAnrede();

        Geschlecht getGeschlecht();

        string getVorname();

        string getName();

        DateTimeJN getGeburtsdatum();

        Adresse getAdresse();

        /// <summary>
        /// Nullable: an employee may have no Bundesland, so callers must check for a value before
        /// using it.
        /// </summary>
        Bundesland? getBundesland();

        bool isKirchensteuerpflichtig();

        Lohnsteuerklasse getLohnsteuerklasse();

        decimal getFaktorF();
		
		decimal getBruttogehalt();

        Krankenversicherung getKrankenversicherung();

        Pflichtversorgung? getPflichtversorgung();

        decimal getBeitragPKV();

        decimal getAbzugsfaehigPKV();

        int getRentenbeginnalter();

        bool isUmwandlungVL();

        decimal getArbeitgeberzuschussInProzent();

        decimal getFixerArbeitgeberzuschuss();

        /// <summary>
        /// The V1, V2 and V3 slots run in parallel: each has an amount here, a setter further down
        /// and its own Beitragsvorgabe getter and setter.
        /// </summary>
        decimal getEntgeltumwandlungV1();
        decimal getEntgeltumwandlungV2();
        decimal getEntgeltumwandlungV3();

        bool isSelected();

        ProduktVariante? getProduktVariante();

        decimal getFreibetrag();

        decimal getHinzurechnungsbetrag();

        bool isInvestitionErsparnisVL();

        DateTimeJN getDienstbeginn();

        string getNationalitaet();

        /// <summary>
        /// Versicherungsbeginn and Dienstbeginn are separate dates, each with its own setter.
        /// </summary>
        DateTimeJN getVersicherungsbeginn();

        void setLohnsteuerklasse(Lohnsteuerklasse value);

        void setFaktorF(decimal value);
        void setBruttogehalt(decimal value);

        void setKirchensteuerpflichtig(bool value);

        void setFreibetrag(decimal value);

        void setHinzurechnungsbetrag(decimal value);
        
        void setKrankenversicherung(Krankenversicherung value);

        void setBeitragPKV(decimal value);

        void setAbzugsfaehigPKV(decimal value);

        void setAdresse(Adresse value);
        
        void setDienstbeginn(DateTimeJN value);

        void setNationalitaet(string value);

        void setVersicherungsbeginn(DateTimeJN value);

        decimal getBeitragsDynamik();
        void setBeitragsDynamik(decimal value);

        void setUmwandlungVL(bool value);

        void setInvestitionErsparnisVL(bool value);

        void setFixerArbeitgeberzuschuss(decimal value);

        void setArbeitgeberzuschussInProzent(decimal value);

        void setRentenbeginnalter(int value);

        void setProduktVariante(ProduktVariante? value);

        void setName(string value);

        void setVorname(string value);

        void setGeburtsdatum(DateTimeJN value);

        void setAnrede(Anrede value);

        void setBundesland(Bundesland? value);

        string getGuid();

        string getKundenGuid();

        bool isAGBeitragSVErsparnis();
        void setAGBeitragSVErsparnis(bool isWeitergabeAgErsparnis);

        void setEntgeltumwandlungV1(decimal value);
        void setEntgeltumwandlungV2(decimal value);
        void setEntgeltumwandlungV3(decimal value);
		
		/// <summary>
		/// Wage data as a separate object, read and replaced as a whole through setLohndaten.
		/// </summary>
		ILohndaten getLohndaten();
		void setLohndaten(ILohndaten value);

        void setProzentAGZuschussArt(ProzentAGZuschussArt prozentAGZuschussArt);

        ProzentAGZuschussArt getProzentAGZuschussArt();

        /// <summary>
        /// VorgabeAngebote has three members, as there are three slots V1 to V3; the interface
        /// itself does not link them.
        /// </summary>
        VorgabeAngebote getVorgabeAngebot();

        void setVorgabeAngebot(VorgabeAngebote value);

        void setZusatzBeitragGKV(decimal value);

        decimal getZusatzBeitragGKV();

        Versorgungssituation getVersorgungssituation();

        void setVersorgungssituation(Versorgungssituation versorgungssituation1);

        VLUmwidmung getVLUmwidmung();

        void setVLUmwidmung(VLUmwidmung umwidmung);

        Beitragsvorgabe getBeitragsvorgabeV1();
        Beitragsvorgabe getBeitragsvorgabeV2();
        Beitragsvorgabe getBeitragsvorgabeV3();

        void setBeitragsvorgabeV1(Beitragsvorgabe beitragsvorgabe);
        void setBeitragsvorgabeV2(Beitragsvorgabe beitragsvorgabe);
        void setBeitragsvorgabeV3(Beitragsvorgabe beitragsvorgabe);
    }
}
