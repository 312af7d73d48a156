/*
 * Declares the loan-phase inputs of a WohnRiester calculation. These are interest rates for
 * Bausparvertrag, Bankdarlehen before and after Festschreibung and Festdarlehen, plus repayment
 * rates, quotas and durations. Several values appear twice, once plain and once with a
 * Finanzierungsbausparvertrag or Finanzierungsbauspar part in the name, so the plain and the
 * suffixed member must not be swapped when inputs are wired. Every getter has a matching setter.
 * Members shared with IWohnRiesterAnsparphaseInput have identical signatures, so one class can
 * serve both phases from the same fields.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.Util;

namespace ZaldeNor.Calc_WohnRiester.Input.Types
{
    /// <summary>
    /// Interface für die Eingabeparameter der Darlehensphase von WohnRiester
    /// </summary>
    public interface IWohnRiesterDarlehensphaseInput
    {
        
        // Zinsen
        void setZinsDarlehensphaseBausparvertrag(decimal value);

        decimal getZinsDarlehensphaseBausparvertrag();

        void setZinsBankdarlehen(decimal value);

        decimal getZinsBankdarlehen();

        void setEigenkapital(decimal value);

        decimal getEigenkapital();
        
        void setAnsparDauer(int value);

        int getAnsparDauer();

        void setFinanzierungsbausparAnsparDauer(int value);

        int getFinanzierungsbausparAnsparDauer();

        void setZinsFestdarlehen(decimal value);

        decimal getZinsFestdarlehen(); 
       
        void setAnzahlVerteiljahreRiesterBausparvertrag(int value);

        int getAnzahlVerteiljahreRiesterBausparvertrag();

        void setZinsDarlehensphaseFinanzierungsbausparvertrag(decimal value);

        decimal getZinsDarlehensphaseFinanzierungsbausparvertrag();

        void setQuoteBausparabschlussgebuehr(decimal value);

        decimal getQuoteBausparabschlussgebuehr();

        void setMindestZuteilungsQuote(decimal value);

        decimal getMindestZuteilungsQuote();

        void setZinsAnsparphaseBausparvertrag(decimal value);

        decimal getZinsAnsparphaseBausparvertrag();

        void setZinsAnsparphaseFinanzierungsbausparvertrag(decimal value);

        decimal getZinsAnsparphaseFinanzierungsbausparvertrag();

        void setMindestZuteilungsQuoteFinanzierungsbausparvertrag(decimal value);

        decimal getMindestZuteilungsQuoteFinanzierungsbausparvertrag();

        void setZuschlagSparleistungFinanzierungsbausparvertrag(decimal value);

        decimal getZuschlagSparleistungFinanzierungsbausparvertrag();

        void setRueckzahlungsrateFinanzierungsbausparvertrag(decimal value);

        decimal getRueckzahlungsrateFinanzierungsbausparvertrag();

        /// <summary>
        /// The bank-loan rate is split into getZinsBankdarlehen and a separate value after
        /// Festschreibung. Callers must choose the one that fits the period they compute.
        /// </summary>
        void setZinsBankdarlehenNachFestschreibung(decimal value);

        decimal getZinsBankdarlehenNachFestschreibung();

        void setRueckzahlungsrate(decimal value);

        decimal getRueckzahlungsrate();

        void setAnsparStartjahr(DateTimeJN value);

        DateTimeJN getAnsparStartjahr();

        void setRiesterFoerderungFolgejahr(bool value);

        bool isRiesterFoerderungFolgejahr();

        /// <summary>
        /// This is the only enum-typed member in the two WohnRiester phase interfaces. Unlike the
        /// other pairs, it declares its getter before its setter.
        /// </summary>
        UnterjaehrigeVerzinsungsart getUnterjaehrigeVerzinsungsart();

        void setUnterjaehrigeVerzinsungsart(UnterjaehrigeVerzinsungsart unterjaehrigeVerzinsungsart);
    }
}
