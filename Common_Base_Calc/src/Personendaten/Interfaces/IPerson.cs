/*
 * Describes the central person record. It has identity fields, tax class and allowances, and
 * nullable occupation group and compulsory-pension fields. It holds sub-objects for base data,
 * income, social insurance, tax, biometrics, bank connection and payroll. It also has age queries
 * and a read-only eligibility check.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface IPerson
    {
        /// <summary>
        /// setAnrede and setAnreden both take an Anrede, and only setAnrede has a matching getter.
        /// Which of the two a caller should use depends on the implementation.
        /// </summary>
        void setAnrede(Common_Base_Calc.Types.Enums.Anrede value);

        Common_Base_Calc.Types.Enums.Anrede getAnrede();

        /// <summary>
        /// Geschlecht is stored apart from Anrede, so changing one does not update the other.
        /// </summary>
        void setGeschlecht(Common_Base_Calc.Types.Enums.Geschlecht value);

        Common_Base_Calc.Types.Enums.Geschlecht getGeschlecht();

        void setVorname(System.String value);

        System.String getVorname();

        void setTitel(System.String value);

        System.String getTitel();

        System.String getName();

        void setName(System.String value);

        void setGeburtsdatum(EvraRia.Util.DateTimeJN value);

        EvraRia.Util.DateTimeJN getGeburtsdatum();

        /// <summary>
        /// Berufsgruppe and Pflichtversorgung are nullable, so null means no value has been chosen.
        /// ISozialversicherungsdaten declares its own Berufsgruppe, and the two are separate
        /// members.
        /// </summary>
        void setBerufsgruppe(System.Nullable<Common_Base_Calc.Types.Enums.Berufsgruppe> value);

        System.Nullable<Common_Base_Calc.Types.Enums.Berufsgruppe> getBerufsgruppe();

        void setKirchensteuerpflichtig(System.Boolean value);

        System.Boolean isKirchensteuerpflichtig();

        void setPflichtversorgung(System.Nullable<Common_Base_Calc.Types.Enums.Pflichtversorgung> value);

        System.Nullable<Common_Base_Calc.Types.Enums.Pflichtversorgung> getPflichtversorgung();

        void setLohnsteuerklasse(Common_Base_Calc.Types.Enums.Lohnsteuerklasse value);

        Common_Base_Calc.Types.Enums.Lohnsteuerklasse getLohnsteuerklasse();

        void setLohnsteuerfreibetrag(System.Decimal value);

        System.Decimal getLohnsteuerfreibetrag();

        void setLohnsteuerhinzurechnungsbetrag(System.Decimal value);

        System.Decimal getLohnsteuerhinzurechnungsbetrag();

        void setRaucher(System.Boolean value);

        System.Boolean isRaucher();

        System.String getPersonalnummer();

        void setPersonalnummer(System.String value);

        /// <summary>
        /// Each sub-object can be replaced as a whole with its setter. A getter returns whatever
        /// the implementation holds, so sub-objects may be shared by reference.
        /// </summary>
        Common_Base_Calc.Types.Personendaten.Interfaces.IGrunddaten getGrunddaten();

        void setGrunddaten(Common_Base_Calc.Types.Personendaten.Interfaces.IGrunddaten value);

        /// <summary>
        /// getAlter takes no date, while getAlterExakt measures the age at the date passed in. The
        /// two can differ for the same person.
        /// </summary>
        System.Int32 getAlter();

        /// <summary>
        /// Eligibility has no setter here; it is derived from the other data by the implementation.
        /// </summary>
        System.Boolean isFoerderfaehig();

        Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahmen getEinnahmen();

        void setEinnahmen(Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahmen value);

        Common_Base_Calc.Types.Personendaten.Interfaces.ISozialversicherungsdaten getSozialversicherungsdaten();

        void setSozialversicherungsdaten(Common_Base_Calc.Types.Personendaten.Interfaces.ISozialversicherungsdaten value);

        Common_Base_Calc.Types.Personendaten.Interfaces.ISteuerdaten getSteuerdaten();

        void setSteuerdaten(Common_Base_Calc.Types.Personendaten.Interfaces.ISteuerdaten value);

        Common_Base_Calc.Types.Personendaten.Interfaces.IBiometriedaten getBiometriedaten();

        void setBiometriedaten(Common_Base_Calc.Types.Personendaten.Interfaces.IBiometriedaten value);

        System.Int32 getAlterExakt(EvraRia.Util.DateTimeJN datum);

        void setAnreden(Common_Base_Calc.Types.Enums.Anrede value);

        Common_Base_Calc.Types.Personendaten.Interfaces.IBankverbindung getBankverbindung();

        void setBankverbindung(Common_Base_Calc.Types.Personendaten.Interfaces.IBankverbindung value);

        System.String getNationalitaet();

        void setNationalitaet(System.String value);

        void setGeburtsland(System.String value);

        System.String getGeburtsland();

        Common_Base_Calc.Types.Personendaten.Interfaces.ILohndaten getLohndaten();

        void setLohndaten(Common_Base_Calc.Types.Personendaten.Interfaces.ILohndaten value);
    }
}
