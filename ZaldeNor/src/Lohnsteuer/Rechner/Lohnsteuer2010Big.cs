/*
 * Supplies the 2010 parameters to LohnsteuerPap by overriding MPARA only; the base calculate calls
 * it after mapInput, so KRV and PVS are already set.
 */
using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;

namespace ZaldeNor.Lohnsteuer.Rechner
{
    /// <summary>
    /// Wage tax 2010 after that year's official program flow chart (PAP).
    /// Arbeitnehmer-Pauschbetrag 920 euros; health part at the reduced rate of 14.3 percent.
    /// </summary>
    public sealed class Lohnsteuer2010Big : LohnsteuerPap
    {
        public Lohnsteuer2010Big(ILohnsteuerInput input, ILohnsteuerOutput output) : base(input, output) { }

        protected override void MPARA()
        {
            // With KRV 2 or more the pension fields stay unset, since UPEVP then sets VSP1 to zero
            // without reading them.
            if (KRV < 2)
            {
                BBGRV = KRV == 0 ? 66000M : 55800M;
                RVSATZAN = 0.0995M;
                TBSVORV = 0.40M;
            }
            BBGKVPV = 45000M;
            KVSATZAN = 0.076M;
            KVSATZAG = 0.067M;
            // PVS 1 gives the employee 0.01475 and the employer 0.00475, otherwise 0.00975 each;
            // calculate adds the PVZ surcharge afterwards.
            PVSATZAN = PVS == 1 ? 0.01475M : 0.00975M;
            PVSATZAG = PVS == 1 ? 0.00475M : 0.00975M;
            W1STKL5 = 9429M;
            W2STKL5 = 26441M;
            W3STKL5 = 200584M;
            ANPMAX = 920M;
            KFBKIND = 7008M;
            EFAJAHR = 1308M;
            GFB = 8004M;
            GRENZE2 = 13469M;
            FAKTOR2 = 912.17M;
            GRENZE3 = 52881M;
            FAKTOR3 = 228.74M;
            SOCKEL3 = 1038M;
            GRENZE4 = 250730M;
            ABZUG4 = 8172M;
            ABZUG5 = 15694M;
        }
    }
}
