/*
 * Computes a care scenario's cost gap: three fixed cost components sum to the total, which is the
 * gap before any existing cover is taken off. The stored existing cover is the only mutable state,
 * and its setter passes the old and new value to the base class change event. The gap after
 * implementation also subtracts the sum assured from the customer's scenario when implementation
 * is switched on, and each subtraction is clamped at zero.
 */
using System;
using Common_Base.Application;
using Common_Core.Basisklassen;

namespace EvnoTo.BIO.Model.SzenarioDaten
{
    public class Pflegefall_I : AbstractBaseObject
    {
        private Decimal bestehendePflegeabsicherung;

        public Pflegefall_I() { }

        public Decimal getKostenUKVP()
        {
            return (decimal)747.0;
        }

        public Decimal getPflegeKosten()
        {
            return (decimal)693.0;
        }

        public Decimal getInvestitionsKosten()
        {
            return (decimal)451.0;
        }

        /// <summary>
        /// 693 + 747 + 451 = 1891, and no state affects it.
        /// </summary>
        public Decimal getGesamtkosten()
        {
            return getPflegeKosten() + getKostenUKVP() + getInvestitionsKosten();
        }

        private Decimal getPflegeluecke()
        {
            return getGesamtkosten();
        }

        /// <summary>
        /// Picks the rate by the year of the calculation date from the application context: 2010
        /// gives 0.017, 2011 gives 0.019, 2012 and later give 0.020, and earlier years give 0.016.
        /// </summary>
        public Decimal getWachstumPflegekosten()
        {
             if (AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() == 2010)
             {
                   return (decimal)0.017;
             }
             if (AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() == 2011)
             {
                   return (decimal)0.019;
             }
             if (AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() >= 2012)
             {
                   return (decimal)0.020;
             }
             return (decimal)0.016;
      }


        public void setBestehendePflegeabsicherung(Decimal value)
        {
            Decimal alterWert = this.bestehendePflegeabsicherung;
            this.bestehendePflegeabsicherung = value;
            this.doDataChangedEvent(alterWert, this.bestehendePflegeabsicherung);
        }

        public Decimal getBestehendePflegeabsicherung()
        {
            return this.bestehendePflegeabsicherung;
        }

        /// <summary>
        /// Example: with cover 2000 the result is max(1891 - 2000, 0) = 0, not a negative value.
        /// </summary>
        public Decimal getPflegelueckeMonatlichMitBestand()
        {
            return Math.Max(getPflegeluecke() - getBestehendePflegeabsicherung(), 0);
        }

        public Decimal getBestehendeAbsicherunggesamt()
        {
            return getBestehendePflegeabsicherung();
        }

        public Decimal getAbsicherungslueckeNachUmsetzung()
        {
            Decimal bestandPflegeluecke = getPflegelueckeMonatlichMitBestand();
            // Needs a customer whose scenario is a BIOSzenario, or the cast throws.
            if (((BIOSzenario)getKunde().getSzenario()).getUmsetzungPflegefallI().isUmsetzen())
            {
                // Example: a gap of 1391 and an implemented sum of 1500 give max(-109, 0) = 0.
                return Math.Max(bestandPflegeluecke - ((BIOSzenario)getKunde().getSzenario()).getUmsetzungPflegefallI().getUmgesetzteVersicherungssumme(), 0);
            }
            else
            {
                return bestandPflegeluecke;
            }
        }

        protected override void cleanUp() { }

        #region Properties

        public Decimal BestehendePflegeabsicherung
        {
            get
            {
                return this.getBestehendePflegeabsicherung();
            }
            set
            {
                this.setBestehendePflegeabsicherung(value);
            }
        }
        #endregion
    }
}
