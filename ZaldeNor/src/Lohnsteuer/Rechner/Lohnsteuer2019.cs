/*
 * Supplies the 2019 values for the inherited wage tax flow; MPARA writes them into LohnsteuerPap's
 * fields.
 */
using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;

namespace ZaldeNor.Lohnsteuer.Rechner
{
    /// <summary>
    /// Wage tax 2019 after that year's official program flow chart (PAP).
    /// Additional rate KVZ shared half and half with the employer.
    /// </summary>
    public sealed class Lohnsteuer2019 : LohnsteuerPap
    {
        public Lohnsteuer2019(ILohnsteuerInput input, ILohnsteuerOutput output) : base(input, output) { }

        protected override void MPARA()
        {
            if (KRV < 2)
            {
                // KRV 0 uses the ceiling 80400 and KRV 1 uses 73800; other KRV values bypass these
                // pension settings.
                BBGRV = KRV == 0 ? 80400M : 73800M;
                RVSATZAN = 0.093M;
                TBSVORV = 0.76M;
            }
            BBGKVPV = 54450M;
            // Only half of the additional rate KVZ falls on the employee, e.g. KVZ 0.9 gives
            // 0.0045 + 0.07 = 0.0745.
            KVSATZAN = KVZ / 2M / 100M + 0.07M;
            // The employer rate is fixed at 0.0745 here and does not follow KVZ.
            KVSATZAG = 0.0045M + 0.07M;
            PVSATZAN = PVS == 1 ? 0.02025M : 0.01525M;
            PVSATZAG = PVS == 1 ? 0.01025M : 0.01525M;
            W1STKL5 = 10635M;
            W2STKL5 = 27980M;
            W3STKL5 = 212486M;
            ANPMAX = 1000M;
            KFBKIND = 7620M;
            EFAJAHR = 1908M;
            GFB = 9168M;
            GRENZE2 = 14254M;
            FAKTOR2 = 980.14M;
            GRENZE3 = 55960M;
            FAKTOR3 = 216.16M;
            SOCKEL3 = 965.58M;
            GRENZE4 = 265326M;
            ABZUG4 = 8780.9M;
            ABZUG5 = 16740.68M;
        }
    }
}
