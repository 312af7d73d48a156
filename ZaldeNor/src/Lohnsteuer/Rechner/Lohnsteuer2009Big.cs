/*
 * Computes one set of wage-tax results from a single input record. Period amounts are scaled to a
 * year, table-driven allowances are subtracted, and a piecewise tax formula is applied; yearly
 * results are then split back into the pay period and nine values are written out. Every helper
 * talks to the others only through the private fields, so each one reads what earlier ones left
 * and overwrites shared fields such as ZRE4J, FVB, ZVE, X and ST. That makes calculate's call
 * order essential. After the regular run, MSOLZ, MSONST and MVMT rerun the same pipeline with
 * extra yearly amounts and report the differences.
 */
using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;
using EvraRia.Util;
namespace ZaldeNor.Lohnsteuer.Rechner
{
    
    ///
    /// ////////////////////////////////////////////////////////////////////////
    /// *************************** LOHNSTEUERJAHR 2009 ***********************
    /// ///////////////////////////////////////////////////////////////////////
    /// 
    public sealed class Lohnsteuer2009Big : BaseCalculator
    {
        
        /// <summary>
        /// Named decimal constants keep all arithmetic in decimal. ZAHL12, ZAHL360 and ZAHL700
        /// drive period scaling, ZAHL100 moves between input scale and whole units, and ZAHL5 and
        /// ZAHL500 drive the fifth-based method in MLSTJAHR.
        /// </summary>
        private const decimal ZAHL1 = 1M;

        private const decimal ZAHL2 = 2M;

        private const decimal ZAHL3 = 3M;

        private const decimal ZAHL4 = 4M;

        private const decimal ZAHL5 = 5M;

        private const decimal ZAHL6 = 6M;

        private const decimal ZAHL7 = 7M;

        private const decimal ZAHL8 = 8M;

        private const decimal ZAHL9 = 9M;

        private const decimal ZAHL10 = 10M;

        private const decimal ZAHL11 = 11M;

        private const decimal ZAHL12 = 12M;

        private const decimal ZAHL100 = 100M;

        private const decimal ZAHL360 = 360M;

        private const decimal ZAHL500 = 500M;

        private const decimal ZAHL700 = 700M;

        /// <summary>
        /// Input fields, copied by mapInput. MSONST later overwrites LZZ and ZMVB, so anything
        /// after MSONST sees LZZ as 1.
        /// </summary>
        private int AJAHR;
        private int ALTER1;
        private decimal JFREIB;
        private decimal JHINZU;
        private decimal JRE4;
        private decimal JVBEZ;
        private int KRV;
        private int LZZ;
        private decimal LZZFREIB;
        private decimal LZZHINZU;
        private int R;
        private decimal RE4;
        private decimal SONSTB;
        private decimal STERBE;
        private int STKL;
        private decimal VBEZ;
        private decimal VBEZM;
        private decimal VBEZS;
        private decimal VBS;
        private int VJAHR;
        private decimal VKAPA;
        private decimal VMT;
        private decimal ZKF;
        private int ZMVB;

        /// <summary>
        /// Output fields, set by calculate, MSOLZ, MSONST and MVMT, and read only by mapOutput.
        /// </summary>
        private decimal BK;
        private decimal BKS;
        private decimal BKV;
        private decimal LSTLZZ;
        private decimal SOLZLZZ;
        private decimal SOLZS;
        private decimal SOLZV;
        private decimal STS;
        private decimal STV;
        /// <summary>
        /// Working fields shared between the helper methods; most are recomputed on each pass
        /// through the pipeline.
        /// </summary>
        private decimal ALTE;
        private decimal ANP;
        private decimal ANTEIL1;
        private decimal ANTEIL2;
        private decimal BMG;
        private decimal DIFF;
        private decimal EFA;
        private decimal FVB;
        private decimal FVBSO;
        private decimal FVBZ;
        private decimal FVBZSO;
        private decimal HBALTE;
        private decimal HFVB;
        private decimal HFVBZ;
        private decimal HFVBZSO;
        private int J;
        private decimal JBMG;
        private decimal JLFREIB;
        private decimal JLHINZU;
        private decimal JW;
        private int K;
        private int KENNVMT;
        private decimal KFB;
        private int KZTAB;
        private decimal LSTJAHR;
        private decimal LST1;
        private decimal LST2;
        private decimal LST3;
        private decimal LSTOSO;
        private decimal LSTSO;
        private decimal MIST;
        private decimal RW;
        private decimal SAP;
        private decimal SOLZFREI;
        private decimal SOLZJ;
        private decimal SOLZMIN;

        /// <summary>
        /// Holds the result of every tax computation. UPTAB09, UP5_6, MST5_6 and MLSTJAHR all
        /// overwrite it, so callers copy it right away into LSTJAHR, STOVMT, ST1, ST2, VERGL,
        /// LSTOSO, LST2 or LST3 before the next call.
        /// </summary>
        private decimal ST;

        private decimal ST1;

        private decimal ST2;

        private decimal STOVMT;

        private decimal VBEZB;

        private decimal VBEZBSO;

        private decimal VHB;

        private decimal VSP;

        private decimal VSPN;

        private decimal VSP1;

        private decimal VSP2;

        private decimal VSPKURZ;

        private decimal VSPMAX1;

        private decimal VSPMAX2;

        private decimal VSPO;

        private decimal VSPREST;

        private decimal VSPVOR;

        private decimal X;

        private decimal Y;

        private decimal ZRE4;

        private decimal ZRE4J;

        private decimal ZRE4VP;

        private decimal ZTABFB;

        private decimal ZVBEZ;

        private decimal ZVBEZJ;

        private decimal ZVE;

        private decimal ZX;

        private decimal ZZX;

        private decimal HOCH;

        private decimal VERGL;

        /// <summary>
        /// TAB1 to TAB3 are indexed by J (from VJAHR) and TAB4 and TAB5 by K (from AJAHR). Both
        /// indexes run from 1 to 36, so entry 0 is never read. Values fall linearly from index 1 to
        /// zero at index 36. TAB1 and TAB4 are factors; the other tables hold amounts.
        /// </summary>
        private readonly decimal[] TAB1 = new [] {0.0M, 0.4M, 0.384M, 0.368M, 0.352M, 0.336M, 0.32M, 0.304M, 0.288M, 0.272M, 0.256M, 0.24M, 0.224M, 0.208M, 0.192M, 0.176M, 0.16M, 0.152M, 0.144M, 0.136M, 0.128M, 0.12M, 0.112M, 0.104M, 0.096M, 0.088M, 0.08M, 0.072M, 0.064M, 0.056M, 0.048M, 0.04M, 0.032M, 0.024M, 0.016M, 0.008M, 0.0M };
        /// <summary>
        /// Upper limit for FVB and FVBSO in MRE4; for LZZ 1, FVB's limit is prorated by ZMVB/12.
        /// </summary>
        private readonly decimal[] TAB2= new [] {0M, 3000, 2880, 2760, 2640, 2520, 2400, 2280, 2160, 2040, 1920, 1800, 1680, 1560, 1440, 1320, 1200, 1140, 1080, 1020, 960, 900, 840, 780, 720, 660, 600, 540, 480, 420, 360, 300, 240, 180, 120, 60, 0};
        /// <summary>
        /// Source value for FVBZ and the upper limit for FVBZSO in MRE4.
        /// </summary>
        private readonly decimal[] TAB3= new [] {0M, 900, 864, 828, 792, 756, 720, 684, 648, 612, 576, 540, 504, 468, 432, 396, 360, 342, 324, 306, 288, 270, 252, 234, 216, 198, 180, 162, 144, 126, 108, 90, 72, 54, 36, 18, 0};
        private readonly decimal[] TAB4= new [] {0.0M, 0.4M, 0.384M, 0.368M, 0.352M, 0.336M, 0.32M, 0.304M, 0.288M, 0.272M, 0.256M, 0.24M, 0.224M, 0.208M, 0.192M, 0.176M, 0.16M, 0.152M, 0.144M, 0.136M, 0.128M, 0.12M, 0.112M, 0.104M, 0.096M, 0.088M, 0.08M, 0.072M, 0.064M, 0.056M, 0.048M, 0.04M, 0.032M, 0.024M, 0.016M, 0.008M, 0.0M };
        /// <summary>
        /// Upper limit for ALTE in MRE4ALTE.
        /// </summary>
        private readonly decimal[] TAB5 = new [] {0M, 1900, 1824, 1748, 1672, 1596, 1520, 1444, 1368, 1292, 1216, 1140, 1064, 988, 912, 836, 760, 722, 684, 646, 608, 570, 532, 494, 456, 418, 380, 342, 304, 266, 228, 190, 152, 114, 76, 38, 0};

        /// <summary>
        /// Only hands input and output to the base class; nothing is computed until calculate runs.
        /// </summary>
        public Lohnsteuer2009Big(ILohnsteuerInput input, ILohnsteuerOutput output) : base(input, output)
        {
        }

        /// <summary>
        /// Turns the period amounts RE4, VBEZ, LZZFREIB and LZZHINZU into yearly values divided by
        /// 100. LZZ 1 takes them as already yearly, 2 multiplies by 12, 3 by 360/7, and any other
        /// value by 360. Example: LZZ 3 with RE4 70000 gives 70000 × 360 / 700 = 36000; LZZ 4 with
        /// RE4 10000 gives 10000 × 360 / 100 = 36000.
        /// </summary>
        private void MRE4JL()
        {
            if ((LZZ == 1))
            {
                ZRE4J = MathUtilsJN.roundOff((RE4 / ZAHL100));
                ZVBEZJ = MathUtilsJN.roundOff((VBEZ / ZAHL100));
                JLFREIB = MathUtilsJN.roundOff((LZZFREIB / ZAHL100));
                JLHINZU = MathUtilsJN.roundOff((LZZHINZU / ZAHL100));
            }
            else
            {
                if ((LZZ == 2))
                {
                    ZRE4J = MathUtilsJN.roundOff((RE4 * ZAHL12 / ZAHL100));
                    ZVBEZJ = MathUtilsJN.roundOff((VBEZ * ZAHL12 / ZAHL100));
                    JLFREIB = MathUtilsJN.roundOff((LZZFREIB * ZAHL12 / ZAHL100));
                    JLHINZU = MathUtilsJN.roundOff((LZZHINZU * ZAHL12 / ZAHL100));
                }
                else
                {
                    if ((LZZ == 3))
                    {
                        ZRE4J = MathUtilsJN.roundOff((RE4 * ZAHL360 / ZAHL700));
                        ZVBEZJ = MathUtilsJN.roundOff((VBEZ * ZAHL360 / ZAHL700));
                        JLFREIB = MathUtilsJN.roundOff((LZZFREIB * ZAHL360 / ZAHL700));
                        JLHINZU = MathUtilsJN.roundOff((LZZHINZU * ZAHL360 / ZAHL700));
                    }
                    else
                    {
                        ZRE4J = MathUtilsJN.roundOff((RE4 * ZAHL360 / ZAHL100));
                        ZVBEZJ = MathUtilsJN.roundOff((VBEZ * ZAHL360 / ZAHL100));
                        JLFREIB = MathUtilsJN.roundOff((LZZFREIB * ZAHL360 / ZAHL100));
                        JLHINZU = MathUtilsJN.roundOff((LZZHINZU * ZAHL360 / ZAHL100));
                    }
                }
            }
        }

        /// <summary>
        /// Derives FVB and FVBZ from VBEZB, plus the variants FVBSO and FVBZSO that also count
        /// VBEZBSO. All four are zero when ZVBEZJ is 0. MRE4ALTE is called in every case.
        /// </summary>
        private void MRE4()
        {
            if ((ZVBEZJ == 0))
            {
                FVBZ = 0;
                FVB = 0;
                FVBZSO = 0;
                FVBSO = 0;
            }
            else
            {
                // J is 1 for years before 2006, the year minus 2004 up to 2039, and 36 from 2040
                // on. Example: VJAHR 2009 gives J 5, so TAB1 0.336, TAB2 2520 and TAB3 756.
                if ((VJAHR < 2006))
                {
                    J = 1;
                }
                else
                {
                    if ((VJAHR < 2040))
                    {
                        J = (VJAHR - 2004);
                    }
                    else
                    {
                        J = 36;
                    }
                }
                // With LZZ 1, the amount is VBEZM for ZMVB months plus VBEZS, and both limits are
                // prorated. Example: J 5 and ZMVB 6 give HFVB = 2520 / 12 × 6 = 1260 and FVBZ =
                // ceiling of 756 / 12 × 6 = 378.
                if ((LZZ == 1))
                {
                    VBEZB = ((VBEZM * ZMVB) + VBEZS);
                    HFVB = (TAB2[J] / ZAHL12 * ZMVB);
                    FVBZ = System.Math.Ceiling((TAB3[J] / ZAHL12 * ZMVB));
                }
                else
                {
                    // Every other LZZ assumes twelve months and uses the full table values.
                    VBEZB = MathUtilsJN.roundOff(((VBEZM * ZAHL12) + VBEZS));
                    HFVB = TAB2[J];
                    FVBZ = TAB3[J];
                }
                // Example: VBEZB 1000000 with TAB1 0.336 gives 3360, which is then cut to HFVB
                // 2520.
                FVB = MathUtilsJN.roundUp((VBEZB * TAB1[J] / ZAHL100));
                if ((FVB > HFVB))
                {
                    FVB = HFVB;
                }
                // The VBEZBSO share is added to the already capped FVB. The limit here is the full
                // TAB2 value, even when FVB itself was prorated.
                FVBSO = MathUtilsJN.roundUp((FVB + (VBEZBSO * TAB1[J] / ZAHL100)));
                if ((FVBSO > TAB2[J]))
                {
                    FVBSO = TAB2[J];
                }
                // HFVBZSO is what is left of VBEZB + VBEZBSO (divided by 100) after FVBSO. FVBZSO
                // is therefore bounded both by that remainder and by TAB3.
                HFVBZSO = MathUtilsJN.roundOff((((VBEZB + VBEZBSO) / ZAHL100) - FVBSO));
                FVBZSO = System.Math.Ceiling((FVBZ + (VBEZBSO / ZAHL100)));
                if ((FVBZSO > HFVBZSO))
                {
                    FVBZSO = System.Math.Ceiling(HFVBZSO);
                }
                if ((FVBZSO > TAB3[J]))
                {
                    FVBZSO = TAB3[J];
                }
                // Keeps FVB + FVBZ from exceeding VBEZB / 100.
                HFVBZ = MathUtilsJN.roundOff(((VBEZB / ZAHL100) - FVB));
                if ((FVBZ > HFVBZ))
                {
                    FVBZ = System.Math.Ceiling(HFVBZ);
                }
            }
            MRE4ALTE();
        }

        /// <summary>
        /// ALTE stays 0 when ALTER1 is 0. Otherwise K is derived from AJAHR the same way J is, and
        /// ALTE is the part of ZRE4J not counted in ZVBEZJ, times TAB4[K], rounded up and capped by
        /// TAB5[K]. Example: AJAHR 2009 gives K 5, and BMG 10000 gives 3360, which is capped at
        /// 1596.
        /// </summary>
        private void MRE4ALTE()
        {
            if ((ALTER1 == 0))
            {
                ALTE = 0;
            }
            else
            {
                if ((AJAHR < 2006))
                {
                    K = 1;
                }
                else
                {
                    if ((AJAHR < 2040))
                    {
                        K = (AJAHR - 2004);
                    }
                    else
                    {
                        K = 36;
                    }
                }
                BMG = (ZRE4J - ZVBEZJ);
                ALTE = MathUtilsJN.roundUp((BMG * TAB4[K]));
                HBALTE = TAB5[K];
                if ((ALTE > HBALTE))
                {
                    ALTE = HBALTE;
                }
            }
        }

        /// <summary>
        /// Builds three bases from the current FVB and ALTE, each floored at 0. ZRE4 also applies
        /// JLFREIB and JLHINZU and feeds ZVE. ZRE4VP leaves them out and feeds UPEVP and MVSP.
        /// ZVBEZ feeds MZTABFB.
        /// </summary>
        private void MRE4ABZ()
        {
            ZRE4 = MathUtilsJN.roundOff((ZRE4J - FVB - ALTE - JLFREIB + JLHINZU));
            if ((ZRE4 < 0))
            {
                ZRE4 = 0;
            }
            ZRE4VP = MathUtilsJN.roundOff((ZRE4J - FVB - ALTE));
            if ((ZRE4VP < 0))
            {
                ZRE4VP = 0;
            }
            ZVBEZ = MathUtilsJN.roundOff((ZVBEZJ - FVB));
            if ((ZVBEZ < 0))
            {
                ZVBEZ = 0;
            }
        }

        /// <summary>
        /// Sums the table allowances into ZTABFB. ANP is reset on each call. EFA is set only for
        /// STKL 2 and SAP only for classes 1 to 4, so in other cases they keep whatever value the
        /// fields already hold.
        /// </summary>
        private void MZTABFB()
        {
            ANP = 0;

            // FVBZ may not exceed ZVBEZ and is cut down to its whole-number part.
            if ((((ZVBEZ >= 0) 
                        && (ZVBEZ < FVBZ))))
            {
                FVBZ = System.Math.Floor(ZVBEZ);
            }
            if ((STKL < 6))
            {
                //C--   ARBEITNEHMER-PAUSCHBETRAG FÜR WERBUNGSKOSTEN
                if ((ZVBEZ > 0))
                {
                    // ANP takes at most 102 from ZVBEZ − FVBZ. Example: ZVBEZ 80 and FVBZ 30 give
                    // 50.
                    decimal hvbez = (ZVBEZ - FVBZ);
                    if ((hvbez < 102M))
                    {
                        ANP = System.Math.Floor((ZVBEZ - FVBZ));
                    }
                    else
                    {
                        ANP = 102;
                    }
                }
            }
            else
            {
                // Class 6 and above get neither FVBZ nor FVBZSO.
                FVBZ = 0;
                FVBZSO = 0;
            }
            // At most 920 from the part of ZRE4 above ZVBEZ is added to ANP. Example: ANP 50 with
            // a 500 difference gives 550; with a 2000 difference it gives 970.
            if ((((STKL < 6) 
                        && (ZRE4 > ZVBEZ))))
            {
                decimal hre4 = (ZRE4 - ZVBEZ);
                if ((hre4 < 920))
                {
                    ANP = System.Math.Ceiling((ANP + ZRE4 - ZVBEZ));
                }
                else
                {
                    ANP = (ANP + 920);
                }
            }
            //C--    KINDERFREIBETRAG
            KZTAB = 1;
            // Only STKL 3 sets KZTAB to 2, which later halves X in UPMLST and doubles the limits
            // and tax amounts.
            if ((STKL == 1))
            {
                SAP = (36);
                KFB = System.Math.Floor((ZKF * (6024)));
            }
            else
            {
                if ((STKL == 2))
                {
                    EFA = (1308);
                    SAP = (36);
                    KFB = System.Math.Floor((ZKF * (6024)));
                }
                else
                {
                    if ((STKL == 3))
                    {
                        KZTAB = 2;
                        SAP = (72);
                        KFB = System.Math.Floor((ZKF * (6024)));
                    }
                    else
                    {
                        if ((STKL == 4))
                        {
                            SAP = (36);
                            // STKL 4 uses half the per-child amount of classes 1 to 3.
                            KFB = System.Math.Floor((ZKF * (3012)));
                        }
                        else
                        {
                            // Classes above 4 get no KFB, and EFA and SAP are not assigned.
                            KFB = 0;
                        }
                    }
                }
            }
            // KFB is not included here; calculate adds it only for the JBMG run.
            ZTABFB = MathUtilsJN.roundOff((EFA + ANP + SAP + FVBZ));
        }

        /// <summary>
        /// Turns ZRE4 into ZVE and the tax in ST. VSP comes from UPEVP for classes below 5 and is 0
        /// otherwise. With KENNVMT 0, VMT and VKAPA count fully through ZRE4J. With KENNVMT 1, they
        /// are taxed by the fifth method.
        /// </summary>
        private void MLSTJAHR()
        {
            

            if ((STKL < 5))
            {
                UPEVP();
            }
            else
            {
                VSP = 0;
            }
            if ((KENNVMT == 0))
            {
                ZVE = MathUtilsJN.roundOff((ZRE4 - ZTABFB - VSP));
                UPMLST();
            }
            else
            {
                // VMT and VKAPA are divided by 100, like the other yearly amounts, and taken out
                // of the base first.
                ZVE = MathUtilsJN.roundOff((ZRE4 - ZTABFB - VSP - (VMT/ZAHL100) - (VKAPA/ZAHL100)));
                if ((ZVE < 0))
                {
                    // If the base without them is negative, a fifth of the total is taxed and the
                    // tax multiplied by 5. Example: ZVE −1000 with 6000 added back gives 5000 / 5
                    // = 1000, which lies below UPTAB09's lowest threshold, so the tax is 0.
                    ZVE = MathUtilsJN.roundOff((ZVE + (VMT/ZAHL100) + (VKAPA/ZAHL100)) / ZAHL5);
                    UPMLST();
                    ST = System.Math.Floor((ST * ZAHL5));
                }
                else
                {
                    // Tax without the amounts, then with one fifth added (÷500 = ÷100 then ÷5);
                    // the difference counts five times. Example: STOVMT 3000 and ST 3400 give
                    // floor(400 × 5 + 3000) = 5000.
                    UPMLST();
                    STOVMT = ST;
                    ZVE = MathUtilsJN.roundOff((ZVE + ((VMT + VKAPA) / ZAHL500)));
                    UPMLST();
                    ST = System.Math.Floor((((ST - STOVMT) * ZAHL5) + STOVMT));
                }
            }
        }

        /// <summary>
        /// A ZVE below 1 counts as 0. X is ZVE divided by KZTAB and floored, and UPTAB09 multiplies
        /// by KZTAB again. Example: ZVE 40001 with KZTAB 2 gives X 20000, and the resulting tax is
        /// doubled.
        /// </summary>
        private void UPMLST()
        {
            if ((ZVE < ZAHL1))
            {
                ZVE = 0;
                X = 0;
            }
            else
            {
                X = System.Math.Floor((ZVE / KZTAB));
            }
            // Classes 5 and above use the MST5_6 variant, which calls UPTAB09 several times
            // itself.
            if ((STKL < 5))
            {
                UPTAB09();
            }
            else
            {
                MST5_6();
            }
        }

        /// <summary>
        /// Computes VSPN from two capped shares of ZRE4VP, then keeps the larger of VSPN and MVSP's
        /// VSP.
        /// </summary>
        private void UPEVP()
        {
            // VSP1 is 0 when KRV is above 0. Otherwise ZRE4VP itself is capped at 64800; MVSP
            // reads the capped field afterwards, and the field is recomputed by the next MRE4ABZ.
            // Example: 40000 × 0.36 = 14400, and 14400 × 0.0995 = 1432.8 before rounding.
            if ((KRV > 0))
            {
                VSP1 = 0;
            }
            else
            {
                if ((ZRE4VP > 64800))
                {
                    ZRE4VP = 64800;
                }
                VSP1 = MathUtilsJN.roundOff((ZRE4VP * 0.36M));
                VSP1 = MathUtilsJN.roundOff((VSP1 * 0.0995M));
            }
            // Example: ZRE4VP 40000 gives 4400, capped at 1500 (or at 3000 when KZTAB is 2).
            VSP2 = MathUtilsJN.roundOff((ZRE4VP * 0.11M));
            VHB = MathUtilsJN.roundOff((KZTAB * 1500M));
            if ((VSP2 > VHB))
            {
                VSP2 = VHB;
            }
            VSPN = System.Math.Ceiling((VSP1 + VSP2));
            MVSP();
            if ((VSPN > VSP))
            {
                VSP = MathUtilsJN.roundOff(VSPN);
            }
        }

        /// <summary>
        /// VSPO is 20% of ZRE4VP, and every limit scales with KZTAB. KRV 1 caps VSPO at VSPKURZ;
        /// any other KRV value goes through UMVSP.
        /// </summary>
        private void MVSP()
        {
            VSPO = MathUtilsJN.roundOff((ZRE4VP * 0.2M));
            VSPVOR = MathUtilsJN.roundOff((KZTAB * 3068M));
            VSPMAX1 = (KZTAB * 1334M);
            VSPMAX2 = (KZTAB * 667M);
            VSPKURZ = (KZTAB * 1134M);
            if ((KRV == 1))
            {
                if ((VSPO > VSPKURZ))
                {
                    VSP = VSPKURZ;
                }
                else
                {
                    VSP = System.Math.Floor(VSPO);
                }
            }
            else
            {
                UMVSP();
            }
        }

        /// <summary>
        /// VSPVOR shrinks by 16% of ZRE4VP, down to no less than 0. The part of VSPO above it
        /// counts fully up to VSPMAX1, and the rest counts at half, up to VSPMAX2. Example with
        /// KZTAB 1 and ZRE4VP 30000: VSPO 6000 and VSPVOR 0; 1334 counts fully, the remaining 4666
        /// halves to 2333, which is capped at 667, so VSP is 2001.
        /// </summary>
        private void UMVSP()
        {
      
            VSPVOR = MathUtilsJN.roundOff((VSPVOR - ZRE4VP * 0.16M));
            if ((VSPVOR < 0))
            {
                VSPVOR = 0;
            }
            if ((VSPO > VSPVOR))
            {
                VSP = VSPVOR;
                VSPREST = (VSPO - VSPVOR);
                if ((VSPREST > VSPMAX1))
                {
                    VSP = (VSP + VSPMAX1);
                    VSPREST = MathUtilsJN.roundUp((VSPREST - VSPMAX1) / ZAHL2);
                    if ((VSPREST > VSPMAX2))
                    {
                        VSP = System.Math.Floor((VSP + VSPMAX2));
                    }
                    else
                    {
                        VSP = System.Math.Floor((VSP + VSPREST));
                    }
                }
                else
                {
                    VSP = System.Math.Floor((VSP + VSPREST));
                }
            }
            else
            {
                VSP = System.Math.Floor(VSPO);
            }
        }

        /// <summary>
        /// For classes 5 and 6, the tax on the part up to 26276 comes from UP5_6, and the excess is
        /// taxed at 42%. Above 200320, the fixed 73098.48 equals (200320 − 26276) × 0.42, and the
        /// excess over 200320 is taxed at 45%.
        /// </summary>
        private void MST5_6()
        {
            ZZX = X;
            if ((ZZX > 26276))
            {
                ZX = 26276;
                UP5_6();
                if ((ZZX > 200320))
                {
                    ST = System.Math.Floor((ST + 73098.48M));
                    ST = System.Math.Floor((ST + ((ZZX - 200320) * 0.45M)));
                }
                else
                {
                    ST = System.Math.Floor((ST + ((ZZX - 26276) * 0.42M)));
                }
            }
            else
            {
                ZX = ZZX;
                UP5_6();
                // Above 9225, a second estimate is formed: UP5_6 at 9225 plus 42% of the excess.
                // The smaller of the two estimates is kept.
                if ((ZZX > 9225))
                {
                    VERGL = ST;
                    ZX = 9225;
                    UP5_6();
                    HOCH = System.Math.Floor((ST + ((ZZX - 9225) * 0.42M)));
                    if ((HOCH < VERGL))
                    {
                        ST = HOCH;
                    }
                    else
                    {
                        ST = VERGL;
                    }
                }
            }
        }

        /// <summary>
        /// Runs UPTAB09 on 1.25 and 0.75 times ZX and takes twice the difference, or floor(14% of
        /// ZX) if that is larger. It overwrites X and, through UPTAB09, ST.
        /// </summary>
        private void UP5_6()
        {
            X = MathUtilsJN.roundOff((ZX * 1.25M));
            UPTAB09();
            ST1 = ST;
            X = MathUtilsJN.roundOff((ZX * .75M));
            UPTAB09();
            ST2 = ST;
            DIFF = ((ST1 - ST2) * 2);
            MIST = System.Math.Floor((ZX * 0.14M));
            if ((MIST > DIFF))
            {
                ST = MIST;
            }
            else
            {
                ST = DIFF;
            }
        }

        /// <summary>
        /// SOLZFREI scales with KZTAB. Above it, the yearly amount is the lesser of 5.5% of JBMG
        /// and 20% of the excess. Example with KZTAB 1 and JBMG 1200: 66 against 20% of 228 = 45.6,
        /// so about 45.6 is used. The amount is then scaled by 100 and split into the pay period.
        /// </summary>
        private void MSOLZ()
        {
            SOLZFREI = (972 * KZTAB);

            if ((JBMG > SOLZFREI))
            {
                SOLZJ = MathUtilsJN.roundOff(((JBMG * 5.5M) / ZAHL100));
                SOLZMIN = MathUtilsJN.roundOff((((JBMG - SOLZFREI) * 20M) / ZAHL100));
                if ((SOLZMIN < SOLZJ))
                {
                    SOLZJ = SOLZMIN;
                }
                JW = System.Math.Floor((SOLZJ * ZAHL100));
                UPANTEIL();
                SOLZLZZ = ANTEIL1;
            }
            else
            {
                SOLZLZZ = 0;
            }
            // When R is above 0, BK is JBMG scaled by 100 and split into the pay period, the same
            // way LSTLZZ is.
            if ((R > 0))
            {
                JW = (JBMG * ZAHL100);
                UPANTEIL();
                BK = ANTEIL1;
            }
            else
            {
                BK = 0;
            }
        }

        /// <summary>
        /// Splits the yearly JW by LZZ into a rounded-down ANTEIL1 and a rounded-up ANTEIL2; the
        /// shown callers read only ANTEIL1. Example: JW 100000 with LZZ 2 gives 8333 and 8334.
        /// </summary>
        private void UPANTEIL()
        {
            if ((LZZ == 1))
            {
                ANTEIL1 = JW;
                ANTEIL2 = JW;
            }
            else
            {
                if ((LZZ == 2))
                {
                    ANTEIL1 = System.Math.Floor((JW / ZAHL12));
                    ANTEIL2 = System.Math.Ceiling((JW / ZAHL12));
                }
                else
                {
                    if ((LZZ == 3))
                    {
                        ANTEIL1 = System.Math.Floor((JW * ZAHL7 / ZAHL360));
                        ANTEIL2 = System.Math.Ceiling((JW * ZAHL7 / ZAHL360));
                    }
                    else
                    {
                        ANTEIL1 = System.Math.Floor((JW / ZAHL360));
                        ANTEIL2 = System.Math.Ceiling((JW / ZAHL360));
                    }
                }
            }
        }

        /// <summary>
        /// Forces LZZ to 1 and defaults ZMVB to 12, since everything from here on is yearly. When
        /// SONSTB is not 0, MOSONST first computes LSTOSO without it; the pipeline then reruns with
        /// SONSTB and VBS added, and STS is the difference, floored at 0.
        /// </summary>
        private void MSONST()
        {
            LZZ = 1;
            if ((ZMVB == 0))
            {
                ZMVB = 12;
            }

            if ((SONSTB == 0))
            {
                LSTSO = 0;
                STS = 0;
                SOLZS = 0;
                BKS = 0;
            }
            else
            {
                MOSONST();
                ZRE4J = MathUtilsJN.roundOff(((JRE4 + SONSTB) / ZAHL100));
                ZVBEZJ = MathUtilsJN.roundOff(((JVBEZ + VBS) / ZAHL100));
                // Must be set before MRE4SONST, so that FVBSO and FVBZSO include STERBE.
                VBEZBSO = STERBE;
                MRE4SONST();
                MLSTJAHR();
                // Scales the yearly tax back up by 100 to match LSTOSO and the output fields.
                LSTSO = (ST * ZAHL100);
                STS = (LSTSO - LSTOSO);
                if ((STS < 0))
                {
                    STS = 0;
                }
                // Unlike MSOLZ, there is no free amount here; 5.5% of STS is taken directly.
                SOLZS = System.Math.Floor(((STS * 5.5M) / ZAHL100));
                if ((R > 0))
                {
                    BKS = STS;
                }
                else
                {
                    BKS = 0;
                }
            }
        }

        /// <summary>
        /// A negative VKAPA is treated as 0. LST1 is the tax without VMT and VKAPA; LSTSO is reused
        /// when MSONST produced one. LST3 counts the amounts fully and LST2 uses the fifth method,
        /// and STV is the smaller increase over LST1, floored at 0.
        /// </summary>
        private void MVMT()
        {
            if ((VKAPA < 0))
            {
                VKAPA = 0;
            }
            if (((VMT + VKAPA) > 0))
            {
                if ((LSTSO == 0))
                {
                    MOSONST();
                    LST1 = LSTOSO;
                }
                else
                {
                    LST1 = LSTSO;
                }
                VBEZBSO = (STERBE + VKAPA);
                ZRE4J = MathUtilsJN.roundOff((((JRE4 + SONSTB) + VMT + VKAPA) / ZAHL100));
                ZVBEZJ = MathUtilsJN.roundOff((((JVBEZ + VBS) + VKAPA) / ZAHL100));
                MRE4SONST();
                MLSTJAHR();
                LST3 = (ST * ZAHL100);
                // LST3 was computed while KENNVMT was still 0. Setting it to 1 makes the second
                // MLSTJAHR take VMT and VKAPA out of ZVE and apply the fifth method.
                KENNVMT = 1;
                MLSTJAHR();
                LST2 = (ST * ZAHL100);
                STV = (LST2 - LST1);
                LST3 = (LST3 - LST1);
                if ((LST3 < STV))
                {
                    STV = LST3;
                }
                if ((STV < 0))
                {
                    STV = 0;
                }
                SOLZV = System.Math.Floor(((STV * 5.5M) / ZAHL100));
                if ((R > 0))
                {
                    BKV = STV;
                }
                else
                {
                    BKV = 0;
                }
            }
            else
            {
                STV = 0;
                SOLZV = 0;
                BKV = 0;
            }
        }

        /// <summary>
        /// Runs the full yearly pipeline from JRE4, JVBEZ, JFREIB and JHINZU, leaving out any extra
        /// payment, and stores the result as LSTOSO. It uses whatever VBEZBSO currently holds.
        /// </summary>
        private void MOSONST()
        {
            ZRE4J = MathUtilsJN.roundOff((JRE4 / ZAHL100));
            ZVBEZJ = MathUtilsJN.roundOff((JVBEZ / ZAHL100));
            JLFREIB = MathUtilsJN.roundOff((JFREIB / ZAHL100));
            JLHINZU = MathUtilsJN.roundOff((JHINZU / ZAHL100));
            MRE4();
            MRE4ABZ();
            MZTABFB();
            MLSTJAHR();
            LSTOSO = (ST * ZAHL100);
        }

        /// <summary>
        /// The order matters: MRE4ABZ reads FVB and MZTABFB reads FVBZ, so the SO variants are
        /// swapped in just before each of them.
        /// </summary>
        private void MRE4SONST()
        {
            MRE4();
            FVB = FVBSO;
            MRE4ABZ();
            FVBZ = FVBZSO;
            MZTABFB();
        }

        /// <summary>
        /// Piecewise tax on X. It is 0 below 7835, then two quadratic zones and two linear zones,
        /// and the result is multiplied by KZTAB. Example: X 10000 gives Y 0.2166, RW = 0.2166 ×
        /// 939.68 + 1400 = 1603.5347, and ST = floor(347.3256) = 347.
        /// </summary>
        private void UPTAB09()
        {
            if ((X < 7835))
            {
                ST = 0;
            }
            else
            {
                if ((X < 13140))
                {
                    Y = MathUtilsJN.roundOff(((X - 7834) / 10000M), 6);
                    RW = (Y * 939.68M);
                    RW = (RW + 1400);
                    ST = System.Math.Floor((RW * Y));
                }
                else
                {
                    if ((X < 52552))
                    {
                        Y = MathUtilsJN.roundOff(((X - 13139) / 10000M), 6);
                        RW = (Y * 228.74M);
                        RW = (RW + 2397);
                        RW = (RW * Y);
                        ST = System.Math.Floor((RW + 1007));
                    }
                    else
                    {
                        if ((X < 250401))
                        {
                            // Example: X 60000 gives 25200 − 8064 = 17136.
                            ST = System.Math.Floor(((X * 0.42M) - 8064));
                        }
                        else
                        {
                            ST = System.Math.Floor(((X * 0.45M) - 15576));
                        }
                    }
                }
            }
            ST = (ST * KZTAB);
        }

        /// <summary>
        /// Has to run before any helper, since every helper reads these fields.
        /// </summary>
        public void mapInput()
        {
            LohnsteuerInputInternal vI = getInput();
            AJAHR = vI.AJAHR;
            ALTER1 = vI.ALTER1;
            JFREIB = vI.JFREIB;
            JHINZU = vI.JHINZU;
            JRE4 = vI.JRE4;
            JVBEZ = vI.JVBEZ;
            KRV = vI.KRV;
            LZZ = vI.LZZ;
            LZZFREIB = vI.LZZFREIB;
            LZZHINZU = vI.LZZHINZU;
            R = vI.R;
            RE4 = vI.RE4;
            SONSTB = vI.SONSTB;
            STERBE = vI.STERBE;
            STKL = vI.STKL;
            VBEZ = vI.VBEZ;
            VBEZM = vI.VBEZM;
            VBEZS = vI.VBEZS;
            VBS = vI.VBS;
            VJAHR = vI.VJAHR;
            VKAPA = vI.VKAPA;
            VMT = vI.VMT;
            ZKF = vI.ZKF;
            ZMVB = vI.ZMVB;
        }

        public void mapOutput()
        {
            ILohnsteuerOutput vO = getOutput();
            vO.setBK(BK);
            vO.setBKS(BKS);
            vO.setBKV(BKV);
            vO.setLSTLZZ(LSTLZZ);
            vO.setSOLZLZZ(SOLZLZZ);
            vO.setSOLZS(SOLZS);
            vO.setSOLZV(SOLZV);
            vO.setSTS(STS);
            vO.setSTV(STV);
        }

        /// <summary>
        /// Regular run first: yearly tax LSTJAHR, scaled by 100 and split into LSTLZZ. JBMG
        /// follows, then MSOLZ, MSONST and MVMT. MSONST must come before MVMT because it sets LSTSO
        /// and LZZ.
        /// </summary>
        public override void calculate()
        {
            mapInput();

            MRE4JL();
            // Zeroing VBEZBSO keeps extra amounts out of the regular run's FVBSO and FVBZSO.
            VBEZBSO = 0M;
            MRE4();
            MRE4ABZ();
            MZTABFB();
            KENNVMT = 0;
            MLSTJAHR();
            LSTJAHR = ST;
            JW = (LSTJAHR * ZAHL100);
            UPANTEIL();
            LSTLZZ = ANTEIL1;

            // With children, the tax is rerun with KFB added to ZTABFB to give JBMG. The raised
            // ZTABFB is later rebuilt by MZTABFB inside MSONST and MVMT.
            if ((ZKF > 0))
            {
                ZTABFB = MathUtilsJN.roundOff((ZTABFB + KFB));
                MLSTJAHR();
                JBMG = ST;
            }
            else
            {
                JBMG = LSTJAHR;
            }

            MSOLZ();
            MSONST();
            MVMT();
            mapOutput();
        }
    }
}
