/*
 * Holds the 2016 values for the shared wage tax flow; MPARA fills the rate and limit fields
 * inherited from LohnsteuerPap.
 */
using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;

namespace ZaldeNor.Lohnsteuer.Rechner
{
    /// <summary>
    /// Wage tax 2016 after that year's official program flow chart (PAP).
    /// Health part with the insurer's additional rate KVZ.
    /// </summary>
    public sealed class Lohnsteuer2016 : LohnsteuerPap
    {
        public Lohnsteuer2016(ILohnsteuerInput input, ILohnsteuerOutput output) : base(input, output) { }

        protected override void MPARA()
        {
            // KRV 0 selects the ceiling 74400 and KRV 1 selects 64800; larger KRV values skip the
            // pension fields entirely.
            if (KRV < 2)
            {
                BBGRV = KRV == 0 ? 74400M : 64800M;
                RVSATZAN = 0.0935M;
                TBSVORV = 0.64M;
            }
            BBGKVPV = 50850M;
            // KVZ is given in percent, so KVZ 1.1 yields 0.011 + 0.07 = 0.081 for the employee,
            // while the employer stays at 0.07.
            KVSATZAN = KVZ / 100M + 0.07M;
            KVSATZAG = 0.07M;
            PVSATZAN = PVS == 1 ? 0.01675M : 0.01175M;
            PVSATZAG = PVS == 1 ? 0.00675M : 0.01175M;
            W1STKL5 = 10070M;
            W2STKL5 = 26832M;
            W3STKL5 = 203557M;
            ANPMAX = 1000M;
            KFBKIND = 7248M;
            EFAJAHR = 1908M;
            GFB = 8652M;
            GRENZE2 = 13669M;
            FAKTOR2 = 993.62M;
            GRENZE3 = 53665M;
            FAKTOR3 = 225.40M;
            SOCKEL3 = 952.48M;
            GRENZE4 = 254446M;
            ABZUG4 = 8394.14M;
            ABZUG5 = 16027.52M;
        }
    }
}
