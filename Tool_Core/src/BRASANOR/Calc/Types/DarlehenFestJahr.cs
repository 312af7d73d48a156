/*
 * Holds the interest, principal, payment and remaining debt for one year of a bullet loan, stored
 * and returned with no calculation.
 */
using System;

namespace Tool_Core.BRASANOR.Calc.Types
{
    public class DarlehenFestJahr
    {
        private Decimal zinsenJahr;
        private Decimal tilgungJahr;
        private Decimal annuitaetJahr;
        private Decimal restschuldJahr;

        public DarlehenFestJahr()
        {
        }

        /// <summary>
        /// The arguments are ordered interest, principal, payment, remaining debt. This order
        /// differs from DarlehenJahr's constructor, so check the order when converting between the
        /// two.
        /// </summary>
        public DarlehenFestJahr(Decimal zinsenJahr, Decimal tilgungJahr, Decimal annuitaetJahr, Decimal restschuldJahr)
        {
            this.zinsenJahr = zinsenJahr;
            this.tilgungJahr = tilgungJahr;
            this.annuitaetJahr = annuitaetJahr;
            this.restschuldJahr = restschuldJahr;
        }

        public void setZinsenJahr(Decimal value)
        {
            zinsenJahr = value;
        }

        public Decimal getZinsenJahr()
        {
            return zinsenJahr;
        }

        public void setTilgungJahr(Decimal value)
        {
            tilgungJahr = value;
        }

        public Decimal getTilgungJahr()
        {
            return tilgungJahr;
        }

        public void setAnnuitaetJahr(Decimal value)
        {
            annuitaetJahr = value;
        }

        public Decimal getAnnuitaetJahr()
        {
            return annuitaetJahr;
        }

        public void setRestschuldJahr(Decimal value)
        {
            restschuldJahr = value;
        }

        public Decimal getRestschuldJahr()
        {
            return restschuldJahr;
        }
    }
}
