using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;

namespace ZaldeNor.Lohnsteuer.Rechner
{
    /// <summary>
    /// Wage tax 2015 (December, after the mid-year rise of the basic allowance) after that year's official program flow chart (PAP).
    /// Basic allowance, child allowance and single-parent relief as raised in July 2015 for
    /// the whole year; the catch-up of the January to November relief inside a monthly December
    /// payment is not part of this calculator.
    /// </summary>
    public sealed class Lohnsteuer2015Dezember : LohnsteuerPap
    {
        public Lohnsteuer2015Dezember(ILohnsteuerInput input, ILohnsteuerOutput output) : base(input, output) { }

        protected override void MPARA()
        {
            if (KRV < 2)
            {
                BBGRV = KRV == 0 ? 72600M : 62400M;
                RVSATZAN = 0.0935M;
                TBSVORV = 0.60M;
            }
            BBGKVPV = 49500M;
            KVSATZAN = KVZ / 100M + 0.07M;
            KVSATZAG = 0.07M;
            PVSATZAN = PVS == 1 ? 0.01675M : 0.01175M;
            PVSATZAG = PVS == 1 ? 0.00675M : 0.01175M;
            W1STKL5 = 9763M;
            W2STKL5 = 26441M;
            W3STKL5 = 200584M;
            ANPMAX = 1000M;
            KFBKIND = 7152M;
            EFAJAHR = 1908M;
            GFB = 8472M;
            GRENZE2 = 13469M;
            FAKTOR2 = 997.6M;
            GRENZE3 = 52881M;
            FAKTOR3 = 228.74M;
            SOCKEL3 = 948.68M;
            GRENZE4 = 250730M;
            ABZUG4 = 8261.29M;
            ABZUG5 = 15783.19M;
        }
    }
}
