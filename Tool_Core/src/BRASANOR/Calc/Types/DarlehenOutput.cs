/*
 * Collects a loan plan's DarlehenJahr rows and its running totals. Calc_AnnuitaetenDarlehen fills
 * the object by adding rows through getAlleJahre() and by overwriting each total with its previous
 * value plus the new row's value. The first-year helpers are derived from row 0 and the principal
 * total.
 */
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using System;

namespace Tool_Core.BRASANOR.Calc.Types
{
    public class DarlehenOutput
    {
        /// <summary>
        /// The field is readonly but the list is not. Callers add rows through the reference that
        /// getAlleJahre() returns.
        /// </summary>
        private readonly IListJN<DarlehenJahr> alleJahre;
        private Decimal summeAnnuitaet;
        private Decimal summeRestschuld;
        private Decimal summeZinsen;
        private Decimal summeTilgung;
        private Decimal summeSteuerabzugZinsen;
        private Decimal summeBruttoaufwand;
        private Decimal summeNettoaufwand;
        private Decimal summeNettoaufwandAbdiskontiert;
        private Decimal anfaenglicheTilgung;
        private Decimal anfaenglicherTilgungssatz;
        private Decimal mindesttilgung;
        /// <summary>
        /// Payments per year (12, 4, 2 or 1). It divides the first-year payment in
        /// getAnnuitaetBeginnJahrNachZahlungsweise.
        /// </summary>
        private Decimal zahlungsweiseFaktor;

        public DarlehenOutput()
        {
            alleJahre = new ListJN<DarlehenJahr>();
        }

        public IListJN<DarlehenJahr> getAlleJahre()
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

        public void setSummeSteuerabzugZinsen(Decimal value)
        {
            summeSteuerabzugZinsen = value;
        }

        public Decimal getSummeSteuerabzugZinsen()
        {
            return summeSteuerabzugZinsen;
        }

        public void setSummeBruttoaufwand(Decimal value)
        {
            summeBruttoaufwand = value;
        }

        public Decimal getSummeBruttoaufwand()
        {
            return summeBruttoaufwand;
        }

        public void setSummeNettoaufwand(Decimal value)
        {
            summeNettoaufwand = value;
        }

        public Decimal getSummeNettoaufwand()
        {
            return summeNettoaufwand;
        }

        public void setSummeNettoaufwandAbdiskontiert(Decimal value)
        {
            summeNettoaufwandAbdiskontiert = value;
        }

        public Decimal getSummeNettoaufwandAbdiskontiert()
        {
            return summeNettoaufwandAbdiskontiert;
        }

        /// <summary>
        /// First-year principal as a share of total principal, to 4 decimals. For example, 3000 /
        /// 100000 = 0.0300. Returns 0 while the principal total is 0 or less, as it is on a fresh
        /// object.
        /// </summary>
        public Decimal getTilgungsSatzBeginnJahr()
        {
            if (getSummeTilgung() > 0) return MathUtilsJN.round(getAlleJahre().get(0).getTilgungJahr() / getSummeTilgung(), 4); else return new Decimal(0);
        }

        /// <summary>
        /// Uses the same guard on the principal total before reading row 0.
        /// </summary>
        public Decimal getAnnuitaetBeginnJahr()
        {
            if (getSummeTilgung() > 0) return MathUtilsJN.round(getAlleJahre().get(0)
                .getAnnuitaetJahr(), 2); else return new Decimal(0);
        }

        /// <summary>
        /// The first year's annual payment divided by the payments per year, to cents. For example,
        /// 7200 with factor 12 gives 600.00.
        /// </summary>
        public Decimal getAnnuitaetBeginnJahrNachZahlungsweise()
        {
            if (getSummeTilgung() > 0) return MathUtilsJN.round(getAlleJahre().get(0)
                .getAnnuitaetJahr() / getZahlungsweiseFaktor(), 2); else return new Decimal(0);
        }

        public Decimal getAnfaenglicheTilgung()
        {
            return anfaenglicheTilgung;
        }

        public void setAnfaenglicheTilgung(Decimal anfaenglicheTilgung)
        {
            this.anfaenglicheTilgung = anfaenglicheTilgung;
        }

        public Decimal getAnfaenglicherTilgungssatz()
        {
            return anfaenglicherTilgungssatz;
        }

        public void setAnfaenglicherTilgungssatz(Decimal anfaenglicherTilgungssatz)
        {
            this.anfaenglicherTilgungssatz = anfaenglicherTilgungssatz;
        }

        public Decimal getMindesttilgung()
        {
            return mindesttilgung;
        }

        public void setMindesttilgung(Decimal mindesttilgung)
        {
            this.mindesttilgung = mindesttilgung;
        }

        public Decimal getZahlungsweiseFaktor()
        {
            return zahlungsweiseFaktor;
        }

        public void setZahlungsweiseFaktor(Decimal zahlungsweiseFaktor)
        {
            this.zahlungsweiseFaktor = zahlungsweiseFaktor;
        }
    }
}
