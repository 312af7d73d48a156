using Common_Base.Types;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using System;

namespace Tool_Core.PVR.Model.Szenariodaten
{
    [Serializable]
    public class PVRSzenario : Szenario
    {
        private static readonly decimal INVESTITIONSKOSTEN = 451.0M;
        private static readonly decimal KOSTEN_FUER_UNTERKUNFT_UND_VERPFLEGUNG = 747.0M;

        public readonly decimal[,] Leistung_19992007 = { { 1999, 2016091M }, { 2001, 2039780M }, { 2003, 2076935M }, { 2005, 2128550M }, { 2007, 2246829M } };
        public readonly decimal[,] Prognose = { { 2007, 0.7M, 1.5M, 2.2M }, { 2010, 0.8M, 1.6M, 2.4M }, { 2020, 1M, 1.9M, 2.9M }, { 2030, 1.2M, 2.2M, 3.4M } };

        private decimal bestehendePflegeabsicherung_PflegestufeI;
        /// <summary>
        /// The risk period is used as a multiplier in the total gap and starts at 5.
        /// </summary>
        private int zeitraum_erhoehtesRisiko = 5;

        public PVRSzenario()
        {
        }

        public decimal getKostenUKVP()
        {
            return KOSTEN_FUER_UNTERKUNFT_UND_VERPFLEGUNG;
        }

        public decimal getPflegeKosten()
        {
            // Evaluates to 693 and forms the first term of getGesamtkosten.
            return 749M - 56M;
        }

        public decimal getInvestitionsKosten()
        {
            return INVESTITIONSKOSTEN;
        }

        public decimal getGesamtkosten()
        {
            // With the fixed values: 693 + 747 + 451 = 1891.
            return this.getPflegeKosten() + this.getKostenUKVP() + this.getInvestitionsKosten();
        }

        public decimal getLstGesPflege()
        {
            return 1064M;
        }

        private decimal getPflegeluecke()
        {
            return this.getGesamtkosten();
        }

        /// <summary>
        /// Gives the same result as the parameterless overload: monthly gap × 12 × risk period.
        /// </summary>
        public decimal getPflegelueckeInsgesamt(int pflegestufe)
        {
            return this.getPflegelueckeMonatlichIMitBestand() * 12M * this.getZeitraum_erhoehtesRisiko();
        }

        private decimal getWachstumPflegekosten_I()
        {
            // Year 2010 gives 0.17 and 2011 gives 0.19. Any other year falls to the default
            // branch, which reads the year again and returns 0.2 from 2012 on and 0.16 for years
            // before 2010.
            switch (Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())
            {
                case 2010:
                    return 0.17M;
                case 2011:
                    return 0.19M;
                default:
                    if (Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() >= 2012)
                        return 0.2M;
                    else
                        return 0.16M;
            }
        }

        public IListJN<PflegeriskoDaten> getPflegeriskoDaten()
        {
            // A fresh list of seven age bands is built on every call, so a caller that changes it
            // does not affect later calls.
            IListJN<Common_Base.Types.PflegeriskoDaten> pfliste = new ListJN<Common_Base.Types.PflegeriskoDaten>();
            pfliste.add(new PflegeriskoDaten("60 - 65", 0.017M, 0.015M));
            pfliste.add(new PflegeriskoDaten("65 - 70", 0.028M, 0.024M));
            pfliste.add(new PflegeriskoDaten("70 - 75", 0.049M, 0.049M));
            pfliste.add(new PflegeriskoDaten("75 - 80", 0.085M, 0.103M));
            pfliste.add(new PflegeriskoDaten("80 - 85", 0.158M, 0.223M));
            pfliste.add(new PflegeriskoDaten("85 - 90", 0.269M, 0.397M));
            pfliste.add(new PflegeriskoDaten("90 und mehr", 0.389M, 0.688M));
            return pfliste;
        }

        public void setZeitraum_erhoehtesRisiko(int value)
        {
            // Keeping the old value lets the event fire only on a real change; setting the same
            // period twice raises it once.
            int alterZeitraum_erhoehtesRisiko = this.zeitraum_erhoehtesRisiko;
            this.zeitraum_erhoehtesRisiko = value;
            if (alterZeitraum_erhoehtesRisiko != this.zeitraum_erhoehtesRisiko)
                this.doDataChangedEvent();
        }

        public int getZeitraum_erhoehtesRisiko()
        {
            return this.zeitraum_erhoehtesRisiko;
        }

        public void setBestehendePflegeabsicherung_PflegestufeI(decimal value)
        {
            decimal alterBestehendePflegeabsicherung_PflegestufeI = this.bestehendePflegeabsicherung_PflegestufeI;
            this.bestehendePflegeabsicherung_PflegestufeI = value;
            if (alterBestehendePflegeabsicherung_PflegestufeI != this.bestehendePflegeabsicherung_PflegestufeI)
                this.doDataChangedEvent();
        }

        public decimal getBestehendePflegeabsicherung_PflegestufeI()
        {
            return this.bestehendePflegeabsicherung_PflegestufeI;
        }

        // In Summe pro Monat abzüglich Bestehender Vorsoge
        public decimal getPflegelueckeMonatlichIMitBestand()
        {

            // Example: 1891 with existing cover 500 gives 1391; with cover 2000 the difference is
            // −109 and the floor returns 0.
            return Math.Max(this.getPflegeluecke() - this.getBestehendePflegeabsicherung_PflegestufeI(), 0M);
        }

        public decimal getPflegelueckeInsgesamt()
        {
            // Example: 1391 × 12 × 5 (the default period) = 83460.
            return this.getPflegelueckeMonatlichIMitBestand() * 12M * this.getZeitraum_erhoehtesRisiko();
        }

        // Pflegekosten
        public decimal[,] getPflegekostenentwicklung()
        {
            // A one-row array: the year-dependent growth rate followed by 0.
            decimal[,] Pflegekostenentwicklung = { { this.getWachstumPflegekosten_I(), 0M } };
            return Pflegekostenentwicklung;
        }

        public int Zeitraum_erhoehtesRisiko
        {
            get { return this.getZeitraum_erhoehtesRisiko(); }
            set { this.setZeitraum_erhoehtesRisiko(value); }
        }

        public decimal BestehendePflegeabsicherung_PflegestufeI
        {
            get { return this.getBestehendePflegeabsicherung_PflegestufeI(); }
            set { this.setBestehendePflegeabsicherung_PflegestufeI(value); }
        }
    } // von class PVRSzenario
} // von namespace
