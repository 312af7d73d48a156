/*
 * Provides pension parameters (Umrechnungswert, Ost and West Rentenwert,
 * Durchschnittsbruttoentgelt) for a date. getKernparameterGRV fills a static map on first use,
 * keyed by each set's start date, and returns the first set in key order that starts on or before
 * the date. Each set is a class returning fixed constants, and one instance of each is shared by
 * all callers. From 2015 to 2019, each July set changes only the two Rentenwerte. The following
 * January set keeps those Rentenwerte and changes Umrechnungswert and Durchschnittsbruttoentgelt.
 */
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.GRV.Input
{
    public class KernparameterGRV
    {
        /// <summary>
        /// Built once on the first call and then reused. Each key is the first day on which its set
        /// applies.
        /// </summary>
        private static MapJN<DateTimeJN, IKernparameterGRV> instances;
        public static IKernparameterGRV getKernparameterGRV(DateTimeJN date)
        {
            IKernparameterGRV returnKernparameterGRV = null;
            if (instances == null)
            {
                instances = new MapJN<DateTimeJN, IKernparameterGRV>();

                // Keys are added newest first. The search below returns the newest applicable set
                // only if the map iterates in insertion order.
                instances.put(new DateTimeJN(2020, 1, 1), new KernparameterGRV2020_I());

                instances.put(new DateTimeJN(2019, 7, 1), new KernparameterGRV2019_II());
                instances.put(new DateTimeJN(2019, 1, 1), new KernparameterGRV2019_I());

                instances.put(new DateTimeJN(2018, 7, 1), new KernparameterGRV2018_II());
                instances.put(new DateTimeJN(2018, 1, 1), new KernparameterGRV2018_I());

                instances.put(new DateTimeJN(2017, 7, 1), new KernparameterGRV2017_II());
                instances.put(new DateTimeJN(2017, 1, 1), new KernparameterGRV2017_I());

                instances.put(new DateTimeJN(2016, 7, 1), new KernparameterGRV2016_II());
                instances.put(new DateTimeJN(2016, 1, 1), new KernparameterGRV2016_I());

                instances.put(new DateTimeJN(2015, 7, 1), new KernparameterGRV2015_II());
                instances.put(new DateTimeJN(2015, 1, 1), new KernparameterGRV2015_I());
                
                instances.put(new DateTimeJN(2014, 1, 1), new KernparameterGRV2014());
            }

            foreach (DateTimeJN aDateKey in instances.getKeys())
            {
                // For 15 March 2018, the keys from 2020-01-01 down to 2018-07-01 lie after that
                // date, so the 2018-01-01 set is returned.
                if (date.compareDate(aDateKey) >= 0)
                {
                    returnKernparameterGRV = instances.get(aDateKey);
                    break;
                }
            }
            // No key matched, meaning the date lies before every start date. The lookup uses a
            // newly built date, so it finds the 2014 set only if keys are matched by value.
            if (returnKernparameterGRV == null)
            {
                returnKernparameterGRV = instances.get(new DateTimeJN(2014, 1, 1));
            }
            return returnKernparameterGRV;
        }

    }

    /// <summary>
    /// Oldest set: it covers all of 2014 and is the fallback for earlier dates.
    /// </summary>
    public class KernparameterGRV2014 : IKernparameterGRV
    {
        public decimal getUmrechnungswert()
        {
            return 1.1873m;
        }
        public decimal getAktuellerRentenwertOst()
        {
            return 25.74m;
        }
        public decimal getAktuellerRentenwertWest()
        {
            return 28.14m;
        }
        public decimal getDurchschnittsbruttoentgelt()
        {
            return 34857m;
        }
    }
    /// <summary>
    /// Unlike the later half-year steps, this set changes every value compared with 2014.
    /// </summary>
    public class KernparameterGRV2015_I : IKernparameterGRV
    {
        public decimal getUmrechnungswert()
        {
            return 1.1717m;
        }
        public decimal getAktuellerRentenwertOst()
        {
            return 26.39m;
        }
        public decimal getAktuellerRentenwertWest()
        {
            return 28.61m;
        }
        public decimal getDurchschnittsbruttoentgelt()
        {
            return 34999m;
        }
    }
    /// <summary>
    /// Differs from 2015_I only in the Ost and West Rentenwert.
    /// </summary>
    public class KernparameterGRV2015_II : IKernparameterGRV
    {
        public decimal getUmrechnungswert()
        {
            return 1.1717m;
        }
        public decimal getAktuellerRentenwertOst()
        {
            return 27.05m;
        }
        public decimal getAktuellerRentenwertWest()
        {
            return 29.21m;
        }
        public decimal getDurchschnittsbruttoentgelt()
        {
            return 34999m;
        }
    }
    public class KernparameterGRV2016_I : IKernparameterGRV
    {
        public decimal getUmrechnungswert()
        {
            return 1.1479m;
        }
        public decimal getAktuellerRentenwertOst()
        {
            return 27.05m;
        }
        public decimal getAktuellerRentenwertWest()
        {
            return 29.21m;
        }
        public decimal getDurchschnittsbruttoentgelt()
        {
            return 36267m;
        }
    }

    public class KernparameterGRV2016_II : IKernparameterGRV
    {
        public decimal getUmrechnungswert()
        {
            return 1.1479m;
        }
        public decimal getAktuellerRentenwertOst()
        {
            return 28.66m;
        }
        public decimal getAktuellerRentenwertWest()
        {
            return 30.45m;
        }
        public decimal getDurchschnittsbruttoentgelt()
        {
            return 36267m;
        }
    }
    public class KernparameterGRV2017_I : IKernparameterGRV
    {
        public decimal getUmrechnungswert()
        {
            return 1.1193m;
        }
        public decimal getAktuellerRentenwertOst()
        {
            return 28.66m;
        }
        public decimal getAktuellerRentenwertWest()
        {
            return 30.45m;
        }
        public decimal getDurchschnittsbruttoentgelt()
        {
            return 37103m;
        }
    }
    public class KernparameterGRV2017_II : IKernparameterGRV
    {
        public decimal getUmrechnungswert()
        {
            return 1.1193m;
        }
        public decimal getAktuellerRentenwertOst()
        {
            return 29.69m;
        }
        public decimal getAktuellerRentenwertWest()
        {
            return 31.03m;
        }
        public decimal getDurchschnittsbruttoentgelt()
        {
            return 37103m;
        }
    }
    public class KernparameterGRV2018_I : IKernparameterGRV
    {
        public decimal getUmrechnungswert()
        {
            return 1.1248m;
        }
        public decimal getAktuellerRentenwertOst()
        {
            return 29.69m;
        }
        public decimal getAktuellerRentenwertWest()
        {
            return 31.03m;
        }
        public decimal getDurchschnittsbruttoentgelt()
        {
            return 37873m;
        }
    }
    public class KernparameterGRV2018_II : IKernparameterGRV
    {
        public decimal getUmrechnungswert()
        {
            return 1.1248m;
        }
        public decimal getAktuellerRentenwertOst()
        {
            return 30.69m;
        }
        public decimal getAktuellerRentenwertWest()
        {
            return 32.03m;
        }
        public decimal getDurchschnittsbruttoentgelt()
        {
            return 37873m;
        }
    }
    public class KernparameterGRV2019_I : IKernparameterGRV
    {
        public decimal getUmrechnungswert()
        {
            return 1.0840m;
        }
        public decimal getAktuellerRentenwertOst()
        {
            return 30.69m;
        }
        public decimal getAktuellerRentenwertWest()
        {
            return 32.03m;
        }
        public decimal getDurchschnittsbruttoentgelt()
        {
            // Written without the m suffix; the int literal converts implicitly to decimal with
            // the same value, as in 2019_II and 2020_I.
            return 38901;
        }
    }
    public class KernparameterGRV2019_II : IKernparameterGRV
    {
        public decimal getUmrechnungswert()
        {
            return 1.0840m;
        }
        public decimal getAktuellerRentenwertOst()
        {
            return 31.89m;
        }
        public decimal getAktuellerRentenwertWest()
        {
            return 33.05m;
        }
        public decimal getDurchschnittsbruttoentgelt()
        {
            return 38901;
        }
    }
    /// <summary>
    /// Newest set, returned for every date from 1 January 2020 on.
    /// </summary>
    public class KernparameterGRV2020_I : IKernparameterGRV
    {
        public decimal getUmrechnungswert()
        {
            return 1.0700m;
        }
        public decimal getAktuellerRentenwertOst()
        {
            return 31.89m;
        }
        public decimal getAktuellerRentenwertWest()
        {
            return 33.05m;
        }
        public decimal getDurchschnittsbruttoentgelt()
        {
            return 40551;
        }
    }
}
