/*
 * Provides the 2017 constants for the inherited wage tax flow, written by MPARA into fields that
 * LohnsteuerPap owns.
 */
using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;

namespace ZaldeNor.Lohnsteuer.Rechner
{
    /// <summary>
    /// Wage tax 2017 after that year's official program flow chart (PAP).
    /// Health part with the insurer's additional rate KVZ.
    /// </summary>
    public sealed class Lohnsteuer2017 : LohnsteuerPap
    {
        public Lohnsteuer2017(ILohnsteuerInput input, ILohnsteuerOutput output) : base(input, output) { }

        protected override void MPARA()
        {
            // Only KRV 0 or 1 writes the pension fields, with 76200 for KRV 0 and 68400 for KRV 1.
            if (KRV < 2)
            {
                BBGRV = KRV == 0 ? 76200M : 68400M;
                RVSATZAN = 0.0935M;
                TBSVORV = 0.68M;
            }
            BBGKVPV = 52200M;
            KVSATZAN = KVZ / 100M + 0.07M;
            KVSATZAG = 0.07M;
            // PVS 1 splits care as 0.01775 employee and 0.00775 employer; any other PVS gives both
            // 0.01275, so the combined rate is 0.0255 in either case.
            PVSATZAN = PVS == 1 ? 0.01775M : 0.01275M;
            PVSATZAG = PVS == 1 ? 0.00775M : 0.01275M;
            W1STKL5 = 10240M;
            W2STKL5 = 27029M;
            W3STKL5 = 205043M;
            ANPMAX = 1000M;
            KFBKIND = 7356M;
            EFAJAHR = 1908M;
            GFB = 8820M;
            GRENZE2 = 13769M;
            FAKTOR2 = 1007.27M;
            GRENZE3 = 54057M;
            FAKTOR3 = 223.76M;
            SOCKEL3 = 939.57M;
            GRENZE4 = 256303M;
            ABZUG4 = 8475.44M;
            ABZUG5 = 16164.53M;
        }
    }
}
