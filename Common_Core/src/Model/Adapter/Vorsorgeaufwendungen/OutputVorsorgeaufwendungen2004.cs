/*
 * Holds the results of a 2004 calculation of deductible pension-provision expenses as plain
 * decimal values behind the IOutputVorsorgeaufwendungen2004 interface. Each value has one setter
 * that stores it as given and one getter that returns it unchanged. Nothing is rounded, clamped or
 * checked against another field. A value that was never set reads as 0, the default for a decimal
 * field. Consistency between fields, such as a maximum and its creditable amount, rests entirely
 * with the code that calls the setters.
 */
using System;

using ZaldeNor.Vorsorgeaufwendungen.AD2004;

namespace Common_Core.Model.Adapter.Vorsorgeaufwendungen
{
    /**
     * Datenbereitstellung 2004 für die Ausgabe der Vorsorgeaufwendungen. Die Typ4-Klasse setzt die hier
     * gekapselten Werte.
     */
    public class OutputVorsorgeaufwendungen2004 : IOutputVorsorgeaufwendungen2004
    {
        // Attribute =========================================================
        private decimal anrechenbarerBeitragBasisrente2004;

        /// <summary>
        /// Result of the preliminary Basisrente check; it is kept apart from the final creditable
        /// Basisrente contribution.
        /// </summary>
        private decimal anrechenbarerBeitragBasisrenteVorpruefung2004;

        /// <summary>
        /// Stored independently of maxGrundhoechstbetrag2004; neither setter reads the other field,
        /// so the two can be set in any order.
        /// </summary>
        private decimal anrechenbarerGrundhoechstbetrag2004;

        private decimal anrechenbarerHaelftigerGrundhoechstbetrag2004;

        /// <summary>
        /// The only field OutputVorsorgeaufwendungen reads to choose between the two 2004 variants.
        /// </summary>
        private decimal ingesamtAbzugsfaehig2004;

        /// <summary>
        /// Kept apart from verbleibendeBeitraegeNachKuerzung2004; setting either value never
        /// changes the other.
        /// </summary>
        private decimal kuerzung2004;

        private decimal maxAbzugsfaehigerBeitragBasisrente2004;

        private decimal maxGrundhoechstbetrag2004;

        private decimal maxHaelftigerGrundhoechstbetrag2004;

        /// <summary>
        /// Stored as a value separate from vorwegabzugNachKuerzung2004, so a caller reading both
        /// gets exactly the two numbers that were last set.
        /// </summary>
        private decimal maxVorwegabzugNachKuerzung2004;

        private decimal summeBeitraege2004;

        private decimal verbleibendeBeitraegeNachAbzugGrundhoechstbetrag2004;

        private decimal verbleibendeBeitraegeNachKuerzung2004;

        /// <summary>
        /// The field name differs from its setter and getter, setVorwegabzug2004 and
        /// getVorwegabzug2004.
        /// </summary>
        private decimal vorwegabzug;

        private decimal vorwegabzugNachKuerzung2004;


        // Setter =========================================================
        public void setSummeBeitraege2004(decimal value)
        {
            // decimal holds currency amounts in base 10, so a sum such as 0.10 + 0.20 is kept as
            // exactly 0.30, with no binary rounding error.
            summeBeitraege2004 = value;
        }


        public void setKuerzung2004(decimal value)
        {
            kuerzung2004 = value;
        }


        public void setVorwegabzugNachKuerzung2004(decimal value)
        {
            vorwegabzugNachKuerzung2004 = value;
        }


        public void setVerbleibendeBeitraegeNachKuerzung2004(decimal value)
        {
            verbleibendeBeitraegeNachKuerzung2004 = value;
        }


        public void setMaxGrundhoechstbetrag2004(decimal value)
        {
            maxGrundhoechstbetrag2004 = value;
        }


        public void setAnrechenbarerGrundhoechstbetrag2004(decimal value)
        {
            // No comparison with maxGrundhoechstbetrag2004 happens here; whatever amount is passed
            // in is stored as given.
            anrechenbarerGrundhoechstbetrag2004 = value;
        }


        public void setMaxHaelftigerGrundhoechstbetrag2004(decimal value)
        {
            maxHaelftigerGrundhoechstbetrag2004 = value;
        }


        public void setAnrechenbarerHaelftigerGrundhoechstbetrag2004(decimal value)
        {
            anrechenbarerHaelftigerGrundhoechstbetrag2004 = value;
        }


        public void setVerbleibendeBeitraegeNachAbzugGrundhoechstbetrag2004(decimal value)
        {
            verbleibendeBeitraegeNachAbzugGrundhoechstbetrag2004 = value;
        }


        /// <summary>
        /// The setter name leaves out "anrechenbar" and "2004", but it writes the preliminary-check
        /// field.
        /// </summary>
        public void setBeitragBasisrenteVorpruefung(decimal value)
        {
            anrechenbarerBeitragBasisrenteVorpruefung2004 = value;
        }


        public void setMaxAbzugsfaehigerBeitragBasisrente2004(decimal value)
        {
            maxAbzugsfaehigerBeitragBasisrente2004 = value;
        }


        public void setAnrechenbarerBeitragBasisrente2004(decimal value)
        {
            anrechenbarerBeitragBasisrente2004 = value;
        }


        /// <summary>
        /// The values set here decide which variant getOutputVorsorgeaufwendungen2004 returns, so
        /// they must be final before that getter is called.
        /// </summary>
        public void setIngesamtAbzugsfaehig2004(decimal value)
        {
            ingesamtAbzugsfaehig2004 = value;
        }


        public void setVorwegabzug2004(decimal value)
        {
            vorwegabzug = value;
        }


        public void setMaxVorwegabzugNachKuerzung2004(decimal value)
        {
            // Like the other setters, this returns nothing and keeps no earlier value, so calling
            // it twice leaves only the second amount.
            maxVorwegabzugNachKuerzung2004 = value;
        }


        // Methoden =========================================================

        public decimal getIngesamtAbzugsfaehig2004()
        {
            // Returns 0 if setIngesamtAbzugsfaehig2004 was never called, because the field then
            // still holds the decimal default.
            return ingesamtAbzugsfaehig2004;
        }


        public decimal getAnrechenbarerBeitragBasisrenteVorpruefung2004()
        {
            return anrechenbarerBeitragBasisrenteVorpruefung2004;
        }


        public decimal getMaxAbzugsfaehigerBeitragBasisrente2004()
        {
            return maxAbzugsfaehigerBeitragBasisrente2004;
        }


        public decimal getAnrechenbarerBeitragBasisrente2004()
        {
            return anrechenbarerBeitragBasisrente2004;
        }


        public decimal getSummeBeitraege2004()
        {
            return summeBeitraege2004;
        }


        public decimal getKuerzung2004()
        {
            return kuerzung2004;
        }


        public decimal getVorwegabzugNachKuerzung2004()
        {
            return vorwegabzugNachKuerzung2004;
        }


        public decimal getVerbleibendeBeitraegeNachKuerzung2004()
        {
            return verbleibendeBeitraegeNachKuerzung2004;
        }


        public decimal getMaxGrundhoechstbetrag2004()
        {
            return maxGrundhoechstbetrag2004;
        }


        public decimal getAnrechenbarerGrundhoechstbetrag2004()
        {
            // No rounding is applied here, so the value keeps the scale the setter received; for
            // example, 1234.5678 comes back unchanged.
            return anrechenbarerGrundhoechstbetrag2004;
        }


        public decimal getVerbleibendeBeitraegeNachAbzugGrundhoechstbetrag2004()
        {
            return verbleibendeBeitraegeNachAbzugGrundhoechstbetrag2004;
        }


        public decimal getMaxHaelftigerGrundhoechstbetrag2004()
        {
            return maxHaelftigerGrundhoechstbetrag2004;
        }


        public decimal getAnrechenbarerHaelftigerGrundhoechstbetrag2004()
        {
            return anrechenbarerHaelftigerGrundhoechstbetrag2004;
        }


        public decimal getVorwegabzug2004()
        {
            return vorwegabzug;
        }


        public decimal getMaxVorwegabzugNachKuerzung2004()
        {
            // As with every getter here, this reads exactly the field one setter writes, and no
            // result is derived or computed on the way out.
            return maxVorwegabzugNachKuerzung2004;
        }
    }
}
