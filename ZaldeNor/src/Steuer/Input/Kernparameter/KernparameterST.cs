/*
 * Maps a year to a cached IKernparameterST object, one per year range, so every request for the
 * same range gets the same object back. Each object is created lazily on its first request and
 * kept in a static field after that. The private constructor leaves the static method as the only
 * way to use the class.
 */
using ZaldeNor.Steuer.Input.Kernparameter;

namespace ZaldeNor.Steuer.Input.Kernparameter
{
    public class KernparameterST
    {
        /// <summary>
        /// Each field caches the object for one year range; it stays null until the first request
        /// for that range and is then reused.
        /// </summary>
        private static IKernparameterST instance2014 = null;
        private static IKernparameterST instance2015 = null;
        private static IKernparameterST instance2016 = null;
        private static IKernparameterST instance2017 = null;
        private static IKernparameterST instance2018 = null;
        private static IKernparameterST instance2019 = null;
        private static IKernparameterST instance2020 = null;
        private static IKernparameterST instance2021 = null;

        private KernparameterST() { }

        public static IKernparameterST getKernparameter(int year)
        {
            // Every year up to 2014 is served by the 2014 set, however far in the past it is.
            if (year <= 2014)
            {
                if (instance2014 == null)
                {
                    instance2014 = new KernparameterST2014();
                }
                return instance2014;
            }
            if (year == 2015)
            {
                if (instance2015 == null)
                {
                    instance2015 = new KernparameterST2015();
                }
                return instance2015;
            }
            if (year == 2016)
            {
                if (instance2016 == null)
                {
                    instance2016 = new KernparameterST2016();
                }
                return instance2016;
            }
            if (year == 2017)
            {
                if (instance2017 == null)
                {
                    instance2017 = new KernparameterST2017();
                }
                return instance2017;
            }
            if (year == 2018)
            {
                if (instance2018 == null)
                {
                    instance2018 = new KernparameterST2018();
                }
                return instance2018;
            }
            if (year == 2019)
            {
                if (instance2019 == null)
                {
                    instance2019 = new KernparameterST2019();
                }
                return instance2019;
            }
            if (year == 2020)
            {
                if (instance2020 == null)
                {
                    instance2020 = new KernparameterST2020();
                }
                return instance2020;
            }

            // Any year after 2020 falls through to here, so 2021 and all later years share the
            // 2021 set; for example, 2030 returns instance2021.
            if (instance2021 == null)
            {
                instance2021 = new KernparameterST2021();
            }
            return instance2021;
        }
    }
}
