using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;

namespace ZaldeNor.Lohnsteuer.Rechner
{
    /// <summary>
    /// Wage tax 2020 after that year's official program flow chart (PAP).
    /// Additional rate KVZ shared half and half with the employer; also used for later years.
    /// </summary>
    public sealed class Lohnsteuer2020 : LohnsteuerPap
    {
        public Lohnsteuer2020(ILohnsteuerInput input, ILohnsteuerOutput output) : base(input, output) { }

        protected override void MPARA()
        {
            if (KRV < 2)
            {
                BBGRV = KRV == 0 ? 82800M : 77400M;
                RVSATZAN = 0.093M;
                TBSVORV = 0.80M;
            }
            BBGKVPV = 56250M;
            KVSATZAN = KVZ / 2M / 100M + 0.07M;
            KVSATZAG = 0.0055M + 0.07M;
            PVSATZAN = PVS == 1 ? 0.02025M : 0.01525M;
            PVSATZAG = PVS == 1 ? 0.01025M : 0.01525M;
            W1STKL5 = 10898M;
            W2STKL5 = 28526M;
            W3STKL5 = 216400M;
            ANPMAX = 1000M;
            KFBKIND = 7812M;
            EFAJAHR = 1908M;
            GFB = 9408M;
            GRENZE2 = 14532M;
            FAKTOR2 = 972.87M;
            GRENZE3 = 57051M;
            FAKTOR3 = 212.02M;
            SOCKEL3 = 972.79M;
            GRENZE4 = 270500M;
            ABZUG4 = 8963.74M;
            ABZUG5 = 17078.74M;
        }
    }
}
