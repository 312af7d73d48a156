/*
 * Holds the yearly rows of a bullet-loan plan as DarlehenFestJahr entries, along with totals for
 * payment, remaining debt, interest and principal. Unlike DarlehenOutput, the row list can be
 * swapped out as a whole through setAlleJahre.
 */
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using System;

namespace Tool_Core.BRASANOR.Calc.Types
{
    public class OutputDarlehenFest
    {
        private IListJN<DarlehenFestJahr> alleJahre;
        private Decimal summeAnnuitaet;
        private Decimal summeRestschuld;
        private Decimal summeZinsen;
        private Decimal summeTilgung;

        public OutputDarlehenFest()
        {
            alleJahre = new ListJN<DarlehenFestJahr>();
        }

        /// <summary>
        /// Replaces the list built by the constructor. Later reads return the passed reference.
        /// </summary>
        public void setAlleJahre(IListJN<DarlehenFestJahr> value)
        {
            alleJahre = value;
        }

        public IListJN<DarlehenFestJahr> getAlleJahre()
        {
            return alleJahre;
        }

        public void setSummeAnnuitaet(Decimal value)
        {
            summeAnnuitaet = value;
        }

        public Decimal getSummeAnnuitaet()
        {
            return summeAnnuitaet;
        }

        public void setSummeRestschuld(Decimal value)
        {
            summeRestschuld = value;
        }

        public Decimal getSummeRestschuld()
        {
            return summeRestschuld;
        }

        public void setSummeZinsen(Decimal value)
        {
            summeZinsen = value;
        }

        public Decimal getSummeZinsen()
        {
            return summeZinsen;
        }

        public void setSummeTilgung(Decimal value)
        {
            summeTilgung = value;
        }

        public Decimal getSummeTilgung()
        {
            return summeTilgung;
        }
    }
}
