/*
 * calculate runs one complete pass. mapInput copies the input into fields and the year class fills
 * the parameters. The period pay is then turned into annual euros, reduced by the pension and age
 * reliefs and the table allowances, and taxed, and the annual results are split back to the pay
 * period. After that, the one-off and multi-year steps rerun the same chain on annual figures. The
 * steps share state only through the instance fields, so each helper reads what the earlier ones
 * left behind; for example, ST always holds the latest tariff result and X the latest tariff base.
 */
using System;
using EvraRia.Util;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;

namespace ZaldeNor.Lohnsteuer.Base
{
    /// <summary>
    /// The flow of the official wage-tax program flow charts (PAP) from 2010 on, which stays the
    /// same from year to year: annual wage from the period amounts, pension and age reliefs,
    /// table allowances, contribution allowance (Vorsorgepauschale), income tax tariff, classes 5
    /// and 6, solidarity surcharge, one-off and multi-year pay. Each year's class sets that year's
    /// parameters in MPARA. Amounts arrive and leave in cents.
    /// </summary>
    public abstract class LohnsteuerPap : BaseCalculator
    {
        private const decimal ZAHL0 = 0M;
        private const decimal ZAHL1 = 1M;
        private const decimal ZAHL2 = 2M;
        private const decimal ZAHL5 = 5M;
        private const decimal ZAHL7 = 7M;
        private const decimal ZAHL12 = 12M;
        private const decimal ZAHL100 = 100M;
        private const decimal ZAHL360 = 360M;
        private const decimal ZAHL500 = 500M;
        private const decimal ZAHL700 = 700M;
        /// <summary>
        /// Annual exemption limit of the surcharge in euros; MSOLZ multiplies it by KZTAB, so class
        /// 3 gets 1944.
        /// </summary>
        private const decimal SOLZFREI_JAHR = 972M;

        // Parameters of the year, set in MPARA: contribution ceilings and rates, the limits of
        // classes 5 and 6, allowances, and the tariff zones of section 32a EStG (zone 1 up to GFB,
        // zone 2 up to GRENZE2 with FAKTOR2, zone 3 up to GRENZE3 with FAKTOR3 and SOCKEL3, 42
        // percent less ABZUG4 up to GRENZE4, 45 percent less ABZUG5 above).
        protected decimal BBGRV, RVSATZAN, TBSVORV, BBGKVPV, KVSATZAN, KVSATZAG, PVSATZAN, PVSATZAG;
        /// <summary>
        /// ANPMAX caps the employee allowance in MZTABFB, KFBKIND is the child allowance per
        /// counted child (halved in class 4), and EFAJAHR goes into ZTABFB for class 2 only.
        /// </summary>
        protected decimal W1STKL5, W2STKL5, W3STKL5, ANPMAX, KFBKIND, EFAJAHR;
        protected decimal GFB, GRENZE2, FAKTOR2, GRENZE3, FAKTOR3, SOCKEL3, GRENZE4, ABZUG4, ABZUG5;

        // Eingabewerte
        private int af = 1;
        /// <summary>
        /// Multiplies the annual tax in LSTJAHR, JBMG, STS and STV; mapInput overwrites it from the
        /// input, and MRE4JL sets it back to 1 when af is 0.
        /// </summary>
        private decimal f = 1.0M;
        /// <summary>
        /// Protected so that MPARA in the year classes can read KRV and PVS; mapInput has filled
        /// them before MPARA runs.
        /// </summary>
        protected int KRV, PVS;
        protected decimal KVZ;
        /// <summary>
        /// LZZ picks the pay period of RE4, VBEZ, LZZFREIB and LZZHINZU; MSONST later sets it to 1,
        /// so everything computed after that point is annual.
        /// </summary>
        private int AJAHR, ALTER1, LZZ, PKV, PVZ, R, STKL, VJAHR, ZMVB;
        private decimal ENTSCH, JFREIB, JHINZU, JRE4, JRE4ENT, JVBEZ, LZZFREIB, LZZHINZU, PKPV, RE4, SONSTB, SONSTENT, STERBE, VBEZ, VBEZM, VBEZS, VBS, VKAPA, VMT, ZKF;

        // Ausgabewerte
        private decimal BK, BKS, BKV, LSTLZZ, SOLZLZZ, SOLZS, SOLZV, STS, STV, VKVLZZ, VKVSONST;

        // Hilfsvariablen
        private int J, K, KENNVMT, KZTAB;
        private decimal ALTE, ANP, ANTEIL1, BMG, DIFF, EFA, FVB, FVBSO, FVBZ, FVBZSO, HBALTE, HFVB;
        private decimal HFVBZ, HFVBZSO, HOCH, JBMG, JLFREIB, JLHINZU, JW, KFB, LSTJAHR, LST1, LST2, LST3;
        private decimal LSTOSO, LSTSO, MIST, RW, SAP, SOLZFREI, SOLZJ, SOLZMIN, ST, ST1, ST2, STOVMT;
        private decimal VBEZB, VBEZBSO, VERGL, VHB, VSP, VSPN, VSP1, VSP2, VKV, VSP3, X, Y;
        private decimal ZRE4, ZRE4J, ZRE4VP, ZTABFB, ZVBEZ, ZVBEZJ, ZVE, ZX, ZZX;

        // Versorgungsfreibetrag (TAB1 to TAB3) and Altersentlastungsbetrag (TAB4, TAB5) by start year
        private static readonly decimal[] TAB1 = {
            0.0M, 0.4M, 0.384M, 0.368M, 0.352M, 0.336M, 0.32M, 0.304M, 0.288M, 0.272M, 0.256M, 0.24M, 0.224M,
            0.208M, 0.192M, 0.176M, 0.16M, 0.152M, 0.144M, 0.136M, 0.128M, 0.12M, 0.112M, 0.104M, 0.096M,
            0.088M, 0.08M, 0.072M, 0.064M, 0.056M, 0.048M, 0.04M, 0.032M, 0.024M, 0.016M, 0.008M, 0.0M };
        /// <summary>
        /// TAB1 to TAB3 are indexed by J from MRE4, which runs from 1 (start years before 2006) to
        /// 36 (from 2040), so index 0 is never read. TAB1 holds fractions, since MRE4 multiplies
        /// pay in euros by them, and TAB2 caps FVB and FVBSO in euros.
        /// </summary>
        private static readonly decimal[] TAB2 = {
            0M, 3000M, 2880M, 2760M, 2640M, 2520M, 2400M, 2280M, 2160M, 2040M, 1920M, 1800M, 1680M, 1560M, 1440M,
            1320M, 1200M, 1140M, 1080M, 1020M, 960M, 900M, 840M, 780M, 720M, 660M, 600M, 540M, 480M, 420M, 360M,
            300M, 240M, 180M, 120M, 60M, 0M };
        /// <summary>
        /// Caps FVBZ and FVBZSO in euros; for annual pay (LZZ 1), MRE4 takes only ZMVB twelfths of
        /// it.
        /// </summary>
        private static readonly decimal[] TAB3 = {
            0M, 900M, 864M, 828M, 792M, 756M, 720M, 684M, 648M, 612M, 576M, 540M, 504M, 468M, 432M, 396M, 360M,
            342M, 324M, 306M, 288M, 270M, 252M, 234M, 216M, 198M, 180M, 162M, 144M, 126M, 108M, 90M, 72M, 54M,
            36M, 18M, 0M };
        /// <summary>
        /// Shares the array with TAB1, so the age relief uses the same fractions by year as the
        /// pension allowance.
        /// </summary>
        private static readonly decimal[] TAB4 = TAB1;
        private static readonly decimal[] TAB5 = {
            0M, 1900M, 1824M, 1748M, 1672M, 1596M, 1520M, 1444M, 1368M, 1292M, 1216M, 1140M, 1064M, 988M, 912M,
            836M, 760M, 722M, 684M, 646M, 608M, 570M, 532M, 494M, 456M, 418M, 380M, 342M, 304M, 266M, 228M,
            190M, 152M, 114M, 76M, 38M, 0M };

        protected LohnsteuerPap(ILohnsteuerInput input, ILohnsteuerOutput output) : base(input, output) { }

        public override void calculate()
        {
            mapInput();
            // Must follow mapInput, because the year's parameters depend on KRV and PVS. It must
            // also precede the PVZ surcharge below, which MPARA would otherwise overwrite.
            MPARA();
            if (PVZ == 1)
            {
                // Surcharge on the care rate for childless insured persons.
                PVSATZAN = PVSATZAN + 0.0025M;
            }
            MRE4JL();
            // MRE4 and MRE4ABZ read these two; they start at zero for the main pass, and only
            // MSONST and MVMT set them for their own passes.
            VBEZBSO = ZAHL0;
            KENNVMT = 0;
            MRE4();
            MRE4ABZ();
            MZTABFB();
            MLSTJAHR();
            // Saved here because the child allowance pass below overwrites ST. Example: ST 5000
            // with f 0.9 gives 4500.
            LSTJAHR = Math.Floor(ST * f);
            // The period tax is taken before the child allowance is added below; KFB only
            // changes JBMG, the base of the surcharge and the church tax.
            UPLSTLZZ();
            UPVKVLZZ();
            if (ZKF > ZAHL0)
            {
                ZTABFB = MathUtilsJN.roundOff(ZTABFB + KFB);
                // MRE4ABZ runs again so that ZRE4VP, which UPEVP and MVSP capped during the first
                // pass, restarts from ZRE4J before the tax is recomputed with KFB in ZTABFB.
                MRE4ABZ();
                MLSTJAHR();
                JBMG = Math.Floor(ST * f);
            }
            else
            {
                JBMG = LSTJAHR;
            }
            // MSOLZ must run before MSONST, which sets LZZ to 1, because UPANTEIL must still split
            // the surcharge and the church tax base by the original period.
            MSOLZ();
            MSONST();
            MVMT();
            mapOutput();
        }

        /// <summary>
        /// Sets the parameters of the year. KRV, PVS and KVZ are read from the input beforehand.
        /// </summary>
        protected abstract void MPARA();

        /// <summary>
        /// Turns period amounts in cents into annual euros: a month counts 12 times, a week 360/7
        /// times and a day 360 times. Example: LZZ 2 with RE4 300000 gives ZRE4J 3000 × 12 = 36000.
        /// </summary>
        private void MRE4JL()
        {
            // LZZ 1 is a year, 2 a month, 3 a week and 4 a day.
            if (LZZ == 1)
            {
                ZRE4J = MathUtilsJN.roundOff(RE4 / ZAHL100);
                ZVBEZJ = MathUtilsJN.roundOff(VBEZ / ZAHL100);
                JLFREIB = MathUtilsJN.roundOff(LZZFREIB / ZAHL100);
                JLHINZU = MathUtilsJN.roundOff(LZZHINZU / ZAHL100);
            }
            else if (LZZ == 2)
            {
                ZRE4J = MathUtilsJN.roundOff(RE4 * ZAHL12 / ZAHL100);
                ZVBEZJ = MathUtilsJN.roundOff(VBEZ * ZAHL12 / ZAHL100);
                JLFREIB = MathUtilsJN.roundOff(LZZFREIB * ZAHL12 / ZAHL100);
                JLHINZU = MathUtilsJN.roundOff(LZZHINZU * ZAHL12 / ZAHL100);
            }
            else if (LZZ == 3)
            {
                ZRE4J = MathUtilsJN.roundOff(RE4 * ZAHL360 / ZAHL700);
                ZVBEZJ = MathUtilsJN.roundOff(VBEZ * ZAHL360 / ZAHL700);
                JLFREIB = MathUtilsJN.roundOff(LZZFREIB * ZAHL360 / ZAHL700);
                JLHINZU = MathUtilsJN.roundOff(LZZHINZU * ZAHL360 / ZAHL700);
            }
            else
            {
                ZRE4J = MathUtilsJN.roundOff(RE4 * ZAHL360 / ZAHL100);
                ZVBEZJ = MathUtilsJN.roundOff(VBEZ * ZAHL360 / ZAHL100);
                JLFREIB = MathUtilsJN.roundOff(LZZFREIB * ZAHL360 / ZAHL100);
                JLHINZU = MathUtilsJN.roundOff(LZZHINZU * ZAHL360 / ZAHL100);
            }
            // With af 0 the factor from the input is dropped and the annual tax is taken whole.
            if (af == 0)
            {
                f = ZAHL1;
            }
        }

        /// <summary>
        /// Computes FVB and FVBZ, plus variants FVBSO and FVBZSO that include the one-off pension
        /// pay VBEZBSO; MRE4SONST swaps the variants in. Example: VJAHR 2010 gives J 6; monthly
        /// VBEZM 200000 makes VBEZB 2400000, FVB 7680 is capped at TAB2[6] 2400, and FVBZ is
        /// TAB3[6] 720.
        /// </summary>
        private void MRE4()
        {
            if (ZVBEZJ == ZAHL0)
            {
                FVBZ = ZAHL0;
                FVB = ZAHL0;
                FVBZSO = ZAHL0;
                FVBSO = ZAHL0;
            }
            else
            {
                J = VJAHR < 2006 ? 1 : VJAHR < 2040 ? VJAHR - 2004 : 36;
                if (LZZ == 1)
                {
                    // For annual pay only ZMVB months of pension count, and the caps shrink in
                    // proportion; ZMVB 0 leaves only VBEZS and zero caps until MSONST raises it to
                    // 12.
                    VBEZB = VBEZM * ZMVB + VBEZS;
                    HFVB = TAB2[J] / ZAHL12 * ZMVB;
                    FVBZ = Math.Ceiling(TAB3[J] / ZAHL12 * ZMVB);
                }
                else
                {
                    VBEZB = MathUtilsJN.roundOff(VBEZM * ZAHL12 + VBEZS);
                    HFVB = TAB2[J];
                    FVBZ = TAB3[J];
                }
                FVB = MathUtilsJN.roundUp(VBEZB * TAB1[J] / ZAHL100);
                if (FVB > HFVB)
                {
                    FVB = HFVB;
                }
                FVBSO = MathUtilsJN.roundUp(FVB + VBEZBSO * TAB1[J] / ZAHL100);
                if (FVBSO > TAB2[J])
                {
                    FVBSO = TAB2[J];
                }
                // FVBZSO may exceed neither the pension pay left after FVBSO nor TAB3[J].
                HFVBZSO = MathUtilsJN.roundOff((VBEZB + VBEZBSO) / ZAHL100 - FVBSO);
                FVBZSO = Math.Ceiling(FVBZ + VBEZBSO / ZAHL100);
                if (FVBZSO > HFVBZSO)
                {
                    FVBZSO = Math.Ceiling(HFVBZSO);
                }
                if (FVBZSO > TAB3[J])
                {
                    FVBZSO = TAB3[J];
                }
                // FVBZ may not exceed the pension pay left after FVB, so FVB and FVBZ together
                // stay within the pension pay, apart from rounding up.
                HFVBZ = MathUtilsJN.roundOff(VBEZB / ZAHL100 - FVB);
                if (FVBZ > HFVBZ)
                {
                    FVBZ = Math.Ceiling(HFVBZ);
                }
            }
            MRE4ALTE();
        }

        /// <summary>
        /// Age relief on pay that is not pension pay, with K taken from AJAHR the way J is taken
        /// from VJAHR; ALTER1 0 skips it. Example: AJAHR 2010 gives K 6, and BMG 10000 gives 3200,
        /// capped at TAB5[6] 1520.
        /// </summary>
        private void MRE4ALTE()
        {
            if (ALTER1 == 0)
            {
                ALTE = ZAHL0;
            }
            else
            {
                K = AJAHR < 2006 ? 1 : AJAHR < 2040 ? AJAHR - 2004 : 36;
                BMG = ZRE4J - ZVBEZJ;
                ALTE = Math.Ceiling(BMG * TAB4[K]);
                HBALTE = TAB5[K];
                if (ALTE > HBALTE)
                {
                    ALTE = HBALTE;
                }
            }
        }

        /// <summary>
        /// ZRE4 is never below zero. ZRE4VP restarts from ZRE4J on every call, and the later passes
        /// rely on that because UPEVP and MVSP cap it in place.
        /// </summary>
        private void MRE4ABZ()
        {
            ZRE4 = MathUtilsJN.roundOff(ZRE4J - FVB - ALTE - JLFREIB + JLHINZU);
            if (ZRE4 < ZAHL0)
            {
                ZRE4 = ZAHL0;
            }
            ZRE4VP = ZRE4J;
            if (KENNVMT == 2)
            {
                ZRE4VP = MathUtilsJN.roundOff(ZRE4VP - ENTSCH / ZAHL100);
            }
            ZVBEZ = MathUtilsJN.roundOff(ZVBEZJ - FVB);
            if (ZVBEZ < ZAHL0)
            {
                ZVBEZ = ZAHL0;
            }
        }

        private void MZTABFB()
        {
            ANP = ZAHL0;
            // The cast to long rounds the nonnegative ZVBEZ down to whole euros.
            if (ZVBEZ >= ZAHL0 && ZVBEZ < FVBZ)
            {
                FVBZ = (long)ZVBEZ;
            }
            if (STKL < 6)
            {
                if (ZVBEZ > ZAHL0)
                {
                    ANP = ZVBEZ - FVBZ < 102M ? Math.Ceiling(ZVBEZ - FVBZ) : 102M;
                }
            }
            else
            {
                FVBZ = ZAHL0;
                FVBZSO = ZAHL0;
            }
            // Active pay adds up to ANPMAX on top of the pension part. Example: ZRE4 30000, ZVBEZ
            // 0 and ANPMAX 920 give ANP 920.
            if (STKL < 6 && ZRE4 > ZVBEZ)
            {
                // Arbeitnehmer-Pauschbetrag
                ANP = ZRE4 - ZVBEZ < ANPMAX ? Math.Ceiling(ANP + ZRE4 - ZVBEZ) : ANP + ANPMAX;
            }
            // KZTAB becomes 2 only in class 3: UPMLST then halves the tariff base and UPTAB
            // doubles the tax.
            KZTAB = 1;
            if (STKL == 1)
            {
                SAP = 36M;
                KFB = Math.Floor(ZKF * KFBKIND);
            }
            else if (STKL == 2)
            {
                EFA = EFAJAHR;
                SAP = 36M;
                KFB = Math.Floor(ZKF * KFBKIND);
            }
            else if (STKL == 3)
            {
                KZTAB = 2;
                SAP = 36M;
                KFB = Math.Floor(ZKF * KFBKIND);
            }
            else if (STKL == 4)
            {
                SAP = 36M;
                KFB = Math.Floor(ZKF * KFBKIND / ZAHL2);
            }
            else if (STKL == 5)
            {
                SAP = 36M;
                KFB = ZAHL0;
            }
            else
            {
                KFB = ZAHL0;
            }
            ZTABFB = MathUtilsJN.roundOff(EFA + ANP + SAP + FVBZ);
        }

        /// <summary>
        /// UPEVP must run first, because ZVE subtracts the VSP it sets from ZRE4VP.
        /// </summary>
        private void MLSTJAHR()
        {
            UPEVP();
            if (KENNVMT != 1)
            {
                ZVE = MathUtilsJN.roundOff(ZRE4 - ZTABFB - VSP);
                UPMLST();
            }
            else
            {
                // Multi-year pay is taxed by the one-fifth rule.
                ZVE = MathUtilsJN.roundOff(ZRE4 - ZTABFB - VSP - VMT / ZAHL100 - VKAPA / ZAHL100);
                // If the pay without the extra amounts is negative, the remainder plus VMT and a
                // fifth of VKAPA is taxed, and the result is multiplied by 5.
                if (ZVE < ZAHL0)
                {
                    ZVE = MathUtilsJN.roundOff(ZVE + VMT / ZAHL100 + VKAPA / ZAHL100 / ZAHL5);
                    UPMLST();
                    ST = Math.Floor(ST * ZAHL5);
                }
                else
                {
                    // Otherwise the tax STOVMT on the pay without the extras is raised by five
                    // times the tax on a fifth of them. Example: STOVMT 5000 and 5400 with the
                    // fifth give 400 × 5 + 5000 = 7000.
                    UPMLST();
                    STOVMT = ST;
                    ZVE = MathUtilsJN.roundOff(ZVE + (VMT + VKAPA) / ZAHL500);
                    UPMLST();
                    ST = Math.Floor((ST - STOVMT) * ZAHL5 + STOVMT);
                }
            }
        }

        private void UPVKVLZZ()
        {
            UPVKV();
            JW = VKV;
            UPANTEIL();
            VKVLZZ = ANTEIL1;
        }

        private void UPVKV()
        {
            // With PKV above 0, VKV is the larger of VSP2 and VSP3 in cents, both as left by the
            // latest MLSTJAHR.
            if (PKV > 0)
            {
                VKV = VSP2 > VSP3 ? VSP2 * ZAHL100 : VSP3 * ZAHL100;
            }
            else
            {
                VKV = ZAHL0;
            }
        }

        private void UPLSTLZZ()
        {
            JW = LSTJAHR * ZAHL100;
            UPANTEIL();
            LSTLZZ = ANTEIL1;
        }

        private void UPMLST()
        {
            // ZVE under one euro counts as zero; classes 5 and 6 go through MST5_6 instead of the
            // plain tariff.
            if (ZVE < ZAHL1)
            {
                ZVE = ZAHL0;
                X = ZAHL0;
            }
            else
            {
                X = Math.Floor(ZVE / KZTAB);
            }
            if (STKL < 5)
            {
                UPTAB();
            }
            else
            {
                MST5_6();
            }
        }

        private void UPEVP()
        {
            // Vorsorgepauschale: pension part, minimum allowance, health and care part.
            if (KRV > 1)
            {
                VSP1 = ZAHL0;
            }
            else
            {
                // The cap changes ZRE4VP itself, and MVSP then caps it again at BBGKVPV.
                if (ZRE4VP > BBGRV)
                {
                    ZRE4VP = BBGRV;
                }
                VSP1 = MathUtilsJN.roundOff(TBSVORV * ZRE4VP);
                VSP1 = MathUtilsJN.roundOff(VSP1 * RVSATZAN);
            }
            VSP2 = MathUtilsJN.roundOff(ZRE4VP * 0.12M);
            VHB = STKL == 3 ? 3000M : 1900M;
            if (VSP2 > VHB)
            {
                VSP2 = VHB;
            }
            VSPN = Math.Ceiling(VSP1 + VSP2);
            MVSP();
            // VSP is the larger value. Example with the 2010 values, statutory insurance, PVS 0
            // and ZRE4VP 40000: VSP1 1592, VSP2 capped at 1900, VSPN 3492; MVSP gives VSP3 3430
            // and VSP 5022, so VSP stays 5022.
            if (VSPN > VSP)
            {
                VSP = MathUtilsJN.roundOff(VSPN);
            }
        }

        private void MVSP()
        {
            if (ZRE4VP > BBGKVPV)
            {
                ZRE4VP = BBGKVPV;
            }
            if (PKV > 0)
            {
                if (STKL == 6)
                {
                    VSP3 = ZAHL0;
                }
                else
                {
                    // PKPV is the monthly private premium in cents; with PKV 2 the employer's
                    // subsidy is taken off.
                    VSP3 = PKPV * ZAHL12 / ZAHL100;
                    if (PKV == 2)
                    {
                        VSP3 = MathUtilsJN.roundOff(VSP3 - ZRE4VP * (KVSATZAG + PVSATZAG));
                    }
                }
            }
            else
            {
                VSP3 = MathUtilsJN.roundOff(ZRE4VP * (KVSATZAN + PVSATZAN));
            }
            VSP = Math.Ceiling(VSP3 + VSP1);
        }

        private void MST5_6()
        {
            // Classes 5 and 6: minimum tax, 42 percent above W2STKL5 and 45 percent above W3STKL5.
            ZZX = X;
            // ZZX keeps the base because UP5_6 overwrites X. Above W2STKL5, the part up to it goes
            // through UP5_6 and the rest is added at flat rates.
            if (ZZX > W2STKL5)
            {
                ZX = W2STKL5;
                UP5_6();
                if (ZZX > W3STKL5)
                {
                    ST = Math.Floor(ST + (W3STKL5 - W2STKL5) * 0.42M);
                    ST = Math.Floor(ST + (ZZX - W3STKL5) * 0.45M);
                }
                else
                {
                    ST = Math.Floor(ST + (ZZX - W2STKL5) * 0.42M);
                }
            }
            else
            {
                ZX = ZZX;
                UP5_6();
                // Between W1STKL5 and W2STKL5 the result is compared with the tax at W1STKL5 plus
                // 42 percent of the excess, and the smaller value counts.
                if (ZZX > W1STKL5)
                {
                    VERGL = ST;
                    ZX = W1STKL5;
                    UP5_6();
                    HOCH = Math.Floor(ST + (ZZX - W1STKL5) * 0.42M);
                    ST = HOCH < VERGL ? HOCH : VERGL;
                }
            }
        }

        /// <summary>
        /// Twice the tariff difference between 1.25 and 0.75 times ZX, but at least 14 percent of
        /// ZX. Example with the 2010 tariff and ZX 10000: 813 at 12500 and 0 at 7500 give DIFF
        /// 1626, which beats MIST 1400.
        /// </summary>
        private void UP5_6()
        {
            X = MathUtilsJN.roundOff(ZX * 1.25M);
            UPTAB();
            ST1 = ST;
            X = MathUtilsJN.roundOff(ZX * 0.75M);
            UPTAB();
            ST2 = ST;
            DIFF = (ST1 - ST2) * ZAHL2;
            MIST = Math.Floor(ZX * 0.14M);
            ST = MIST > DIFF ? MIST : DIFF;
        }

        private void MSOLZ()
        {
            // Example: JBMG 1072 with KZTAB 1 gives about 59 at 5.5 percent, but 20 percent of the
            // 100 over 972 is 20, so SOLZJ is 20 and JW 2000 cents.
            SOLZFREI = SOLZFREI_JAHR * KZTAB;
            if (JBMG > SOLZFREI)
            {
                // 5.5 percent, but no more than 20 percent of the excess over the exemption limit.
                SOLZJ = MathUtilsJN.roundOff(JBMG * 5.5M / ZAHL100);
                SOLZMIN = MathUtilsJN.roundOff((JBMG - SOLZFREI) * 20M / ZAHL100);
                if (SOLZMIN < SOLZJ)
                {
                    SOLZJ = SOLZMIN;
                }
                JW = Math.Floor(SOLZJ * ZAHL100);
                UPANTEIL();
                SOLZLZZ = ANTEIL1;
            }
            else
            {
                SOLZLZZ = ZAHL0;
            }
            // The church tax base is JBMG in cents for the period, set only when R is above 0.
            if (R > 0)
            {
                JW = JBMG * ZAHL100;
                UPANTEIL();
                BK = ANTEIL1;
            }
            else
            {
                BK = ZAHL0;
            }
        }

        /// <summary>
        /// Splits an annual amount JW into the pay period and rounds down. Example: JW 2000 with
        /// LZZ 2 gives 166.
        /// </summary>
        private void UPANTEIL()
        {
            if (LZZ == 1)
            {
                ANTEIL1 = JW;
            }
            else if (LZZ == 2)
            {
                ANTEIL1 = Math.Floor(JW / ZAHL12);
            }
            else if (LZZ == 3)
            {
                ANTEIL1 = Math.Floor(JW * ZAHL7 / ZAHL360);
            }
            else
            {
                ANTEIL1 = Math.Floor(JW / ZAHL360);
            }
        }

        /// <summary>
        /// LSTOSO, the tax without SONSTB (from MOSONST), is subtracted from the tax with it, and
        /// STS is rounded down to whole euros. VKVSONST is the rise in VKV between the two passes.
        /// </summary>
        private void MSONST()
        {
            LZZ = 1;
            if (ZMVB == 0)
            {
                ZMVB = 12;
            }
            if (SONSTB == ZAHL0)
            {
                VKVSONST = ZAHL0;
                LSTSO = ZAHL0;
                STS = ZAHL0;
                SOLZS = ZAHL0;
                BKS = ZAHL0;
            }
            else
            {
                MOSONST();
                UPVKV();
                VKVSONST = VKV;
                ZRE4J = MathUtilsJN.roundOff((JRE4 + SONSTB) / ZAHL100);
                ZVBEZJ = MathUtilsJN.roundOff((JVBEZ + VBS) / ZAHL100);
                VBEZBSO = STERBE;
                MRE4SONST();
                MLSTJAHR();
                UPVKV();
                VKVSONST = VKV - VKVSONST;
                LSTSO = ST * ZAHL100;
                STS = Math.Floor((LSTSO - LSTOSO) * f / ZAHL100) * ZAHL100;
                if (STS < ZAHL0)
                {
                    STS = ZAHL0;
                }
                // The surcharge on the one-off tax is a flat 5.5 percent, with no exemption check
                // as in MSOLZ.
                SOLZS = Math.Floor(STS * 5.5M / ZAHL100);
                BKS = R > 0 ? STS : ZAHL0;
            }
        }

        /// <summary>
        /// LST1 is the tax without VMT and VKAPA, reusing LSTSO when one-off pay was taxed. LST3
        /// taxes them in full (KENNVMT 2) and LST2 by the one-fifth rule (KENNVMT 1). STV is the
        /// smaller rise over LST1, never below zero, rounded down to whole euros.
        /// </summary>
        private void MVMT()
        {
            if (VKAPA < ZAHL0)
            {
                VKAPA = ZAHL0;
            }
            if (VMT + VKAPA > ZAHL0)
            {
                if (LSTSO == ZAHL0)
                {
                    MOSONST();
                    LST1 = LSTOSO;
                }
                else
                {
                    LST1 = LSTSO;
                }
                VBEZBSO = STERBE + VKAPA;
                ZRE4J = MathUtilsJN.roundOff((JRE4 + SONSTB + VMT + VKAPA) / ZAHL100);
                ZVBEZJ = MathUtilsJN.roundOff((JVBEZ + VBS + VKAPA) / ZAHL100);
                KENNVMT = 2;
                MRE4SONST();
                MLSTJAHR();
                LST3 = ST * ZAHL100;
                // MRE4ABZ resets ZRE4VP, and with KENNVMT still 2 it takes ENTSCH off again.
                // ZTABFB from MRE4SONST stays for the one-fifth pass.
                MRE4ABZ();
                ZRE4VP = ZRE4VP - JRE4ENT / ZAHL100 - SONSTENT / ZAHL100;
                KENNVMT = 1;
                MLSTJAHR();
                LST2 = ST * ZAHL100;
                STV = LST2 - LST1;
                LST3 = LST3 - LST1;
                if (LST3 < STV)
                {
                    STV = LST3;
                }
                if (STV < ZAHL0)
                {
                    STV = ZAHL0;
                }
                else
                {
                    STV = Math.Floor(STV * f / ZAHL100) * ZAHL100;
                }
                SOLZV = Math.Floor(STV * 5.5M / ZAHL100);
                BKV = R > 0 ? STV : ZAHL0;
            }
            else
            {
                STV = ZAHL0;
                SOLZV = ZAHL0;
                BKV = ZAHL0;
            }
        }

        /// <summary>
        /// Runs the whole chain on the annual inputs JRE4, JVBEZ, JFREIB and JHINZU; MSONST and
        /// MVMT use its LSTOSO in cents as the comparison tax.
        /// </summary>
        private void MOSONST()
        {
            ZRE4J = MathUtilsJN.roundOff(JRE4 / ZAHL100);
            ZVBEZJ = MathUtilsJN.roundOff(JVBEZ / ZAHL100);
            JLFREIB = MathUtilsJN.roundOff(JFREIB / ZAHL100);
            JLHINZU = MathUtilsJN.roundOff(JHINZU / ZAHL100);
            MRE4();
            MRE4ABZ();
            ZRE4VP = ZRE4VP - JRE4ENT / ZAHL100;
            MZTABFB();
            MLSTJAHR();
            LSTOSO = ST * ZAHL100;
        }

        /// <summary>
        /// Callers set ZRE4J, ZVBEZJ and VBEZBSO first; FVBSO and FVBZSO then replace FVB and FVBZ
        /// before MRE4ABZ and MZTABFB use them.
        /// </summary>
        private void MRE4SONST()
        {
            MRE4();
            FVB = FVBSO;
            MRE4ABZ();
            ZRE4VP = ZRE4VP - JRE4ENT / ZAHL100 - SONSTENT / ZAHL100;
            FVBZ = FVBZSO;
            MZTABFB();
        }

        /// <summary>
        /// Income tax tariff of the year on X, times KZTAB for the splitting table.
        /// </summary>
        private void UPTAB()
        {
            // Example with the 2010 values: X 12500 lies in zone 2, with Y 0.4496, RW about
            // 1810.11 and ST 813.
            if (X < GFB + ZAHL1)
            {
                ST = ZAHL0;
            }
            else if (X < GRENZE2 + ZAHL1)
            {
                Y = (X - GFB) / 10000M;
                RW = Y * FAKTOR2;
                RW = RW + 1400M;
                ST = Math.Floor(RW * Y);
            }
            else if (X < GRENZE3 + ZAHL1)
            {
                Y = (X - GRENZE2) / 10000M;
                RW = Y * FAKTOR3;
                RW = RW + 2397M;
                RW = RW * Y;
                ST = Math.Floor(RW + SOCKEL3);
            }
            else if (X < GRENZE4 + ZAHL1)
            {
                ST = Math.Floor(X * 0.42M - ABZUG4);
            }
            else
            {
                ST = Math.Floor(X * 0.45M - ABZUG5);
            }
            ST = ST * KZTAB;
        }

        private void mapInput()
        {
            LohnsteuerInputInternal input = getInput();
            af = input.AF;
            f = input.F;
            AJAHR = input.AJAHR;
            ALTER1 = input.ALTER1;
            ENTSCH = input.ENTSCH;
            JFREIB = input.JFREIB;
            JHINZU = input.JHINZU;
            JRE4 = input.JRE4;
            JRE4ENT = input.JRE4ENT;
            JVBEZ = input.JVBEZ;
            KRV = input.KRV;
            KVZ = input.KVZ;
            LZZ = input.LZZ;
            LZZFREIB = input.LZZFREIB;
            LZZHINZU = input.LZZHINZU;
            PKPV = input.PKPV;
            PKV = input.PKV;
            PVS = input.PVS;
            PVZ = input.PVZ;
            R = input.R;
            RE4 = input.RE4;
            SONSTB = input.SONSTB;
            SONSTENT = input.SONSTENT;
            STERBE = input.STERBE;
            STKL = input.STKL;
            VBEZ = input.VBEZ;
            VBEZM = input.VBEZM;
            VBEZS = input.VBEZS;
            VBS = input.VBS;
            VJAHR = input.VJAHR;
            VKAPA = input.VKAPA;
            VMT = input.VMT;
            ZKF = input.ZKF;
            ZMVB = input.ZMVB;
        }

        /// <summary>
        /// LSTLZZ, SOLZLZZ, BK and VKVLZZ are per pay period of the input LZZ, since they were
        /// computed before MSONST set LZZ to 1; the one-off and multi-year results are annual.
        /// </summary>
        private void mapOutput()
        {
            getOutput().setBK(BK);
            getOutput().setBKS(BKS);
            getOutput().setBKV(BKV);
            getOutput().setLSTLZZ(LSTLZZ);
            getOutput().setSOLZLZZ(SOLZLZZ);
            getOutput().setSOLZS(SOLZS);
            getOutput().setSOLZV(SOLZV);
            getOutput().setSTS(STS);
            getOutput().setSTV(STV);
            getOutput().setVKVLZZ(VKVLZZ);
            getOutput().setVKVSONST(VKVSONST);
        }
    }
}
