/*
 * Holds one year's figures for the Ansparphase as decimals fixed in the constructor, plus a
 * private divisor factor that starts at 1. getAnsparphaseMonatsWerte returns a shallow copy with
 * factor set to 12. On that copy, four getters (Sparleistung, SparleistungMaximalFoerderbar,
 * Steuerersparnis, Nettobeitrag) return a twelfth of the stored value, while Jahr, KapitalWert,
 * Zulagen and Eigenbeitrag come back unchanged. The parameterless constructor leaves every figure
 * at 0.
 */
using System;
using EvraRia.Util;

namespace Common_Base.Types.Finance
{
    /* AnsparphaseWohnRiester, Klasse ist öffentlich
     * Klasse ist nicht Serializable, da nicht von den Konsumenten verwendet wird. -> Grund: Collection-Bindung
     * -> Konsumenten arbeiten mit abgeleiteten Typen */
    public class AnsparphaseWohnRiester : ICloneable
    {
        /* Attribute */
        private readonly int jahr;

        private readonly decimal sparleistungMaximalFoerderbar;

        private readonly decimal sparleistung;

        private readonly decimal steuerersparnis;

        private readonly decimal nettobeitrag;

        private readonly decimal kapitalWert;

        private readonly decimal zulagen;

        private readonly decimal eigenbeitrag;

        /* Datenobjekt private.
         * Soll durch interne Funktionen via Methoden einstellbar sein. */
        private int factor = 1;


        /* ######### Konstruktoren BEGINN ######### */

        /* Standard-Konstruktor */
        public AnsparphaseWohnRiester()
        {
        }

        
        /* init-Konstruktor */
        public AnsparphaseWohnRiester(int jahr1, decimal sparleistung1, decimal sparleistungMaximalFoerderbar1, decimal steuerersparnis1, decimal nettobeitrag1, decimal kapitalWert1, decimal zulagen1, decimal eigenbeitrag1)
        {
            jahr = jahr1;
            sparleistung = sparleistung1;
            sparleistungMaximalFoerderbar = sparleistungMaximalFoerderbar1;
            steuerersparnis = steuerersparnis1;
            nettobeitrag = nettobeitrag1;
            kapitalWert = kapitalWert1;
            zulagen = zulagen1;
            eigenbeitrag = eigenbeitrag1;
        }


        /* ######### Konstruktoren ENDE ######### */


        /* ######### Methoden BEGINN ######### */

        /* sonstige Methoden (public) - Gettermethoden */

        public int getJahr()
        {
            return jahr;
        }

        public decimal getSparleistung()
        {
            // Example: with sparleistung 1000, the original returns 1000 and the monthly copy
            // returns 1000/12, about 83.33, left unrounded at decimal precision.
            return sparleistung/factor;
        }

        public decimal getSparleistungMaximalFoerderbar()
        {
            return sparleistungMaximalFoerderbar/factor;
        }

        public decimal getSteuerersparnis()
        {
            return steuerersparnis/factor;
        }

        public decimal getNettobeitrag()
        {
            return nettobeitrag/factor;
        }

        public decimal getKapitalWert()
        {
            // Not divided by factor, so the monthly copy reports the same value as the original.
            return kapitalWert;
        }

        public decimal getZulagen()
        {
            return zulagen;
        }

        public decimal getEigenbeitrag()
        {
            return eigenbeitrag;
        }

        public AnsparphaseWohnRiester getAnsparphaseMonatsWerte()
        {
            // Clone goes through ObjectUtilsJN.shallowCopy, so the copy starts with the same field
            // values, including the current factor, before factor is overwritten.
            AnsparphaseWohnRiester betrag = (AnsparphaseWohnRiester) Clone();
            // factor is assigned, not multiplied, so calling this on a copy that is already
            // monthly still gives a divisor of 12, not 144.
            betrag.factor = 12;
            return betrag;
        }


        /* Methoden vom Interface "ICloneable" */
        public Object Clone()
        {
            return ObjectUtilsJN.shallowCopy(this);
        }


        /* ######### Methoden ENDE ######### */
    }
}
