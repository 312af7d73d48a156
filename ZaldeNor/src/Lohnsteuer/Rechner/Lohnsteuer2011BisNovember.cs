using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;

namespace ZaldeNor.Lohnsteuer.Rechner
{
    /// <summary>
    /// Wage tax 2011 (January to November) after that year's official program flow chart (PAP).
    /// Arbeitnehmer-Pauschbetrag 920 euros, as paid until November; from December the
    /// raised 1000 euros apply (Lohnsteuer2011Dezember).
    /// </summary>
    public sealed class Lohnsteuer2011BisNovember : LohnsteuerPap
    {
        public Lohnsteuer2011BisNovember(ILohnsteuerInput input, ILohnsteuerOutput output) : base(input, output) { }

        protected override void MPARA()
        {
            if (KRV < 2)
            {
                BBGRV = KRV == 0 ? 66000M : 57600M;
                RVSATZAN = 0.0995M;
                TBSVORV = 0.44M;
            }
            BBGKVPV = 44550M;
            KVSATZAN = 0.079M;
            KVSATZAG = 0.07M;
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
