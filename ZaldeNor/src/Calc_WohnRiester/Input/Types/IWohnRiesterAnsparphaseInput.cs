/*
 * Declares the savings-phase inputs of a WohnRiester calculation as setter/getter pairs, grouped
 * into dates and durations, rates, price and Eigenkapital, and further settings. The interface
 * stores nothing. The implementing class owns every value and decides whether a getter returns
 * what its setter received. Many signatures here are identical to members of
 * IWohnRiesterDarlehensphaseInput, including AnsparStartjahr, AnsparDauer, Eigenkapital,
 * MindestZuteilungsQuote, QuoteBausparabschlussgebuehr, ZinsAnsparphaseBausparvertrag,
 * AnzahlVerteiljahreRiesterBausparvertrag, FinanzierungsbausparAnsparDauer and
 * RiesterFoerderungFolgejahr. A single class implementing both phases therefore serves each shared
 * member with one method.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.Util;

namespace ZaldeNor.Calc_WohnRiester.Input.Types
{
    /// <summary>
    /// Interface für die Eingabeparameter der Ansparphase von WohnRiester
    /// </summary>
    public interface IWohnRiesterAnsparphaseInput
    {

        /////////////////////////////////
        /// Setter und Getter
        /////////////////////////////////
        
        // Daten
        void setAnsparStartjahr(DateTimeJN value);

        DateTimeJN getAnsparStartjahr();

        void setAnsparDauer(int value);

        int getAnsparDauer();

        void setDarlehensDauer(int value);

        int getDarlehensDauer();

        void setAnzahlVerteiljahreRiesterRente(int value);

        int getAnzahlVerteiljahreRiesterRente();

        void setWiederanlageSteuerersparnis(bool value);

        /// <summary>
        /// Boolean values use an is-prefixed getter instead of get. The same naming is used
        /// throughout these interfaces.
        /// </summary>
        bool isWiederanlageSteuerersparnis();

        // Prozentsätze
        void setZinsAnsparphaseBausparvertrag(decimal value);

        /// <summary>
        /// Rates are plain decimals with no unit stated here. The same getter also exists on
        /// IWohnRiesterDarlehensphaseInput, so both phases must use one scale.
        /// </summary>
        decimal getZinsAnsparphaseBausparvertrag();

        void setMindestZuteilungsQuote(decimal value);

        decimal getMindestZuteilungsQuote();

        void setQuoteBausparabschlussgebuehr(decimal value);

        decimal getQuoteBausparabschlussgebuehr();

        // Eigenkapital und Kaufpreis
        void setImmobilienpreis(decimal value);

        decimal getImmobilienpreis();

        /// <summary>
        /// Zins, der auf die Steuererstattung geleistet werden soll
        /// </summary>
        /// <param name="value"></param>
        void setZinsWiederanlageSteuerersparnis(decimal value);

        decimal getZinsWiederanlageSteuerersparnis();

        /// <summary>
        /// Eigenkapital zu Ansparbeginn.
        /// </summary>
        /// <param name="value"></param>
        void setEigenkapital(decimal value);

        decimal getEigenkapital();

        // Rest
        void setBauspardarlehensDauer(int value);

        int getBauspardarlehensDauer();

        void setAnzahlVerteiljahreRiesterBausparvertrag(int value);

        int getAnzahlVerteiljahreRiesterBausparvertrag();

        void setFinanzierungsbausparAnsparDauer(int value);

        int getFinanzierungsbausparAnsparDauer();

        void setFinanzierungsbausparDarlehensDauerEffektiv(int value);

        int getFinanzierungsbausparDarlehensDauerEffektiv();

        void setRiesterFoerderungFolgejahr(bool value);

        bool isRiesterFoerderungFolgejahr();

        void setZuschlagSparleistung(decimal value);

        decimal getZuschlagSparleistung();

        void setZinsbonus(decimal value);

        decimal getZinsbonus();






    }
}
