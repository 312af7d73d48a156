/*
 * Sets up the 2018 figures for the inherited wage tax flow; MPARA assigns them to fields declared
 * in LohnsteuerPap.
 */
using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;

namespace ZaldeNor.Lohnsteuer.Rechner
{
    /// <summary>
    /// Wage tax 2018 after that year's official program flow chart (PAP).
    /// Health part with the insurer's additional rate KVZ.
    /// </summary>
    public sealed class Lohnsteuer2018 : LohnsteuerPap
    {
        public Lohnsteuer2018(ILohnsteuerInput input, ILohnsteuerOutput output) : base(input, output) { }

        protected override void MPARA()
        {
            // For KRV 0 the ceiling is 78000, for KRV 1 it is 69600; any other KRV leaves the
            // pension ceiling, rate and TBSVORV unassigned here.
            if (KRV < 2)
            {
                BBGRV = KRV == 0 ? 78000M : 69600M;
                RVSATZAN = 0.093M;
                TBSVORV = 0.72M;
            }
            BBGKVPV = 53100M;
            // The employee health rate adds the full additional rate KVZ in percent to 0.07, e.g.
            // KVZ 1.0 gives 0.08.
            KVSATZAN = KVZ / 100M + 0.07M;
            KVSATZAG = 0.07M;
            PVSATZAN = PVS == 1 ? 0.01775M : 0.01275M;
            PVSATZAG = PVS == 1 ? 0.00775M : 0.01275M;
            W1STKL5 = 10440M;
            W2STKL5 = 27475M;
            W3STKL5 = 208426M;
            ANPMAX = 1000M;
            KFBKIND = 7428M;
            EFAJAHR = 1908M;
            GFB = 9000M;
            GRENZE2 = 13996M;
            FAKTOR2 = 997.8M;
            GRENZE3 = 54949M;
            FAKTOR3 = 220.13M;
            SOCKEL3 = 948.49M;
            GRENZE4 = 260532M;
            ABZUG4 = 8621.75M;
            ABZUG5 = 16437.7M;
        }
    }
}
