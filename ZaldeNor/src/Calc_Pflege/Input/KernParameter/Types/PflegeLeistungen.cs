/*
 * Holds statutory care insurance benefits per year and care level for home, day and full inpatient
 * care and looks them up. Each table maps a year to three amounts for levels I, II and III and is
 * filled by the constructor. Lookups for years not in the table fall back to the latest year
 * present.
 */
namespace ZaldeNor.Calc_Pflege.Input.KernParameter.Types
{
    using Common_Base_Calc.Types.Enums;
    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;

    public class PflegeLeistungen
    {
        /// <summary>
        /// Each array holds the amounts in level order: index 0 for level I, 1 for level II and 2
        /// for level III.
        /// </summary>
        private IMapJN<int, decimal[]> leistungHaeuslich;
        private IMapJN<int, decimal[]> leistungTeilstationaer;
        private IMapJN<int, decimal[]> leistungVollstationaer;

        public PflegeLeistungen()
        {
            leistungHaeuslich = new MapJN<int, decimal[]>();
            leistungTeilstationaer = new MapJN<int, decimal[]>();
            leistungVollstationaer = new MapJN<int, decimal[]>();

            initLeistungHaeuslich();
            initLeistungTeilstationaer();
            initLeistungVollstationaer();
        }

        public decimal getLeistungHaeuslich(int year, Pflegestufe pflegestufe)
        {
            return getLeistung(year, pflegestufe, leistungHaeuslich);
        }

        public decimal getLeistungTeilstationaer(int year, Pflegestufe pflegestufe)
        {
            return getLeistung(year, pflegestufe, leistungTeilstationaer);
        }

        public decimal getLeistungVollstationaer(int year, Pflegestufe pflegestufe)
        {
            return getLeistung(year, pflegestufe, leistungVollstationaer);
        }

        /// <summary>
        /// Shared lookup for all three care types, so the year fallback and the level-to-index
        /// mapping are the same everywhere.
        /// </summary>
        private decimal getLeistung(int year, Pflegestufe pflegestufe, IMapJN<int, decimal[]> leistungen)
        {
            if (leistungen.containsKey(year) == false)
            {
                // Finds the largest stored year. Every missing year, earlier or later, maps to it,
                // so both 2020 and 2005 read the 2015 row.
                int maxKey = 0;
                foreach (int key in leistungen.getKeys())
                {
                    maxKey = key > maxKey ? key : maxKey;
                }

                // An empty table leaves maxKey at 0, and with no entry for 0 the lookup returns 0
                // instead of failing.
                if (leistungen.containsKey(maxKey))
                {
                    year = maxKey;
                }
                else
                {
                    return 0;
                }
            }

            switch (pflegestufe)
            {
                case Pflegestufe.PflegestufeI:
                    return leistungen.get(year)[0];

                case Pflegestufe.PflegestufeII:
                    return leistungen.get(year)[1];

                case Pflegestufe.PflegestufeIII:
                    // For example, full inpatient care at level III in 2015, or in any missing
                    // year, returns 1612.
                    return leistungen.get(year)[2];

                default:
                    return leistungen.get(year)[0];
            }
        }

        /// <summary>
        /// Every level in every year from 2007 to 2015 is set to zero, and the day-care table below
        /// has the same content.
        /// </summary>
        private void initLeistungHaeuslich()
        {
            leistungHaeuslich.put(2007, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungHaeuslich.put(2008, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungHaeuslich.put(2009, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungHaeuslich.put(2010, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungHaeuslich.put(2011, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungHaeuslich.put(2012, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungHaeuslich.put(2013, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungHaeuslich.put(2014, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungHaeuslich.put(2015, new decimal[] { 0.0M, 0.0M, 0.0M });
        }

        private void initLeistungTeilstationaer()
        {
            leistungTeilstationaer.put(2007, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungTeilstationaer.put(2008, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungTeilstationaer.put(2009, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungTeilstationaer.put(2010, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungTeilstationaer.put(2011, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungTeilstationaer.put(2012, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungTeilstationaer.put(2013, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungTeilstationaer.put(2014, new decimal[] { 0.0M, 0.0M, 0.0M });
            leistungTeilstationaer.put(2015, new decimal[] { 0.0M, 0.0M, 0.0M });
        }

        /// <summary>
        /// Only the level III column changes across the years until 2015, when all three levels
        /// change.
        /// </summary>
        private void initLeistungVollstationaer()
        {
            leistungVollstationaer.put(2007, new decimal[] { 1023.0M, 1279.0M, 1432.0M });
            leistungVollstationaer.put(2008, new decimal[] { 1023.0M, 1279.0M, 1470.0M });
            leistungVollstationaer.put(2009, new decimal[] { 1023.0M, 1279.0M, 1470.0M });
            leistungVollstationaer.put(2010, new decimal[] { 1023.0M, 1279.0M, 1510.0M });
            leistungVollstationaer.put(2011, new decimal[] { 1023.0M, 1279.0M, 1510.0M });
            leistungVollstationaer.put(2012, new decimal[] { 1023.0M, 1279.0M, 1550.0M });
            leistungVollstationaer.put(2013, new decimal[] { 1023.0M, 1279.0M, 1550.0M });
            leistungVollstationaer.put(2014, new decimal[] { 1023.0M, 1279.0M, 1550.0M });
            leistungVollstationaer.put(2015, new decimal[] { 1064.0M, 1330.0M, 1612.0M });
        }

        /// <summary>
        /// The getters return the stored map and the setters replace it, so changes made through
        /// these properties change what later lookups return.
        /// </summary>
        public IMapJN<int, decimal[]> LeistungHaeuslich
        {
            get
            {
                return this.leistungHaeuslich;
            }

            set
            {
                this.leistungHaeuslich = value;
            }
        }

        public IMapJN<int, decimal[]> LeistungTeilstationaer
        {
            get
            {
                return this.leistungTeilstationaer;
            }

            set
            {
                this.leistungTeilstationaer = value;
            }
        }

        public IMapJN<int, decimal[]> LeistungVollstationaer
        {
            get
            {
                return this.leistungVollstationaer;
            }

            set
            {
                this.leistungVollstationaer = value;
            }
        }
    }
}
