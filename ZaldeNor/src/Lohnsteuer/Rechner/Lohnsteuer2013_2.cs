/*
 * Computes a wage tax and related amounts for one pay period from the values read in mapInput, and
 * writes eleven results through mapOutput. calculate scales the period inputs up to an annual base
 * and deducts allowances and a provision amount. It then applies a piecewise tax formula and
 * splits the annual tax back to the period, which LZZ selects. It then recomputes the tax with a
 * child amount to get the base for the 5.5% surcharge and BK, and finally measures the extra tax
 * caused by one-off payments (SONSTB) and by VMT/VKAPA. All steps share instance fields rather
 * than parameters, so each helper reads what earlier helpers left behind and the call order in
 * calculate must be kept.
 */
using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;
using EvraRia.Util;
using System;

namespace ZaldeNor.Lohnsteuer.Rechner
{
    /// <summary>
    /// Each helper writes its results into the fields below rather than returning them, so an
    /// instance holds the state of one calculation at a time.
    /// </summary>
    public sealed class Lohnsteuer2013_2 : BaseCalculator
    {
        /// <summary>
        /// Named decimal constants used in place of literals throughout the arithmetic.
        /// </summary>
        private static readonly decimal ZAHL0 = 0;
        private static readonly decimal ZAHL1 = 1;
        private static readonly decimal ZAHL2 = 2;
        private static readonly decimal ZAHL3 = 3;
        private static readonly decimal ZAHL4 = 4;
        private static readonly decimal ZAHL5 = 5;
        private static readonly decimal ZAHL6 = 6;
        private static readonly decimal ZAHL7 = 7;
        private static readonly decimal ZAHL8 = 8;
        private static readonly decimal ZAHL9 = 9;
        private static readonly decimal ZAHL10 = 10;
        private static readonly decimal ZAHL11 = 11;
        private static readonly decimal ZAHL12 = 12;
        private static readonly decimal ZAHL100 = 100;
        private static readonly decimal ZAHL360 = 360;
        private static readonly decimal ZAHL500 = 500;
        private static readonly decimal ZAHL700 = 700;
        private static readonly decimal ZAHL1000 = 1000;
        /// <summary>
        /// Ceilings for ZRE4VP in UPEVP: the OST value applies when KRV is 1, the WEST value when
        /// KRV is 0.
        /// </summary>
        private static readonly decimal RENTBEMESSUNGSGR_OST_2013 = 58800;
        private static readonly decimal RENTBEMESSUNGSGR_WEST = 69600;

        /// <summary>
        /// Input fields set by mapInput; amounts arrive in hundredths and are scaled down by 100
        /// where they enter the annual base.
        /// </summary>
        private int af;
        private int AJAHR;
        private int ALTER1;
        private decimal ENTSCH;
        /// <summary>
        /// Factor applied to annual tax in LSTJAHR, JBMG, STS and STV; forced to 1 in MRE4JL when
        /// af is 0.
        /// </summary>
        private decimal f;
        private decimal JFREIB;
        private decimal JHINZU;
        private decimal JRE4;
        private decimal JVBEZ;
        private int KRV;
        private int LZZ;
        private decimal LZZFREIB;
        private decimal LZZHINZU;
        private decimal PKPV;
        private int PKV;
        private int PVS;
        private int PVZ;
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
        private decimal JRE4ENT;
        private decimal SONSTENT;

        /// <summary>
        /// Working values in whole units, rewritten by several passes of
        /// MRE4/MRE4ABZ/MZTABFB/MLSTJAHR during one calculate call.
        /// </summary>
        private decimal ALTE, ANP, ANTEIL1, BMG, DIFF, EFA, FVB, FVBSO, FVBZ, FVBZSO, HBALTE, HFVB, HFVBZ, HFVBZSO;
        private int J;
        private decimal JBMG, JLFREIB, JLHINZU, JW;
        private int K;
        private int KENNVMT;
        private decimal KFB, KVSATZAG, KVSATZAN;
        private int KZTAB;
        private decimal LSTJAHR, LST1, LST2, LST3, LSTOSO, LSTSO, MIST, PVSATZAG, PVSATZAN, RW, SAP, SOLZFREI,
                SOLZJ, SOLZMIN, ST, ST1, ST2, STOVMT, VBEZB, VBEZBSO, VHB, VSP, VSPN, VSP1, VSP2, VSP3, VSPKURZ,
                VSPMAX1, VSPMAX2, VSPO, VSPREST, VSPVOR, X, Y, ZRE4, ZRE4J, ZRE4VP, ZTABFB, ZVBEZ,
                ZVBEZJ, ZVE, ZX, ZZX;

        /// <summary>
        /// Results handed to the output object by mapOutput; the period amounts are in hundredths.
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
        private decimal zveEkSt;
        private decimal zveGemeinsam;
        private decimal HOCH;
        private decimal VERGL;
        private decimal VKV;
        private decimal VKVLZZ;
        private decimal VKVSONST;

        /// <summary>
        /// Rate and cap tables indexed by J (TAB1–TAB3) or K (TAB4–TAB5), both clamped to 1..36;
        /// index 0 is never read and index 36 is all zero.
        /// </summary>
        private decimal[] TAB1;
        private decimal[] TAB2;
        private decimal[] TAB3;
        private decimal[] TAB4;
        private decimal[] TAB5;

        public Lohnsteuer2013_2(ILohnsteuerInput input, ILohnsteuerOutput output)
            : base(input, output)
        {
            // Defaults that mapInput overwrites before any calculation.
            af = 1;
            f = 1.0m;
            TAB1 = new decimal[] { 0.0m, 0.4m, 0.384m, 0.368m, 0.352m, 0.336m, 0.32m, 0.304m, 0.288m, 0.272m, 0.256m, 0.24m, 0.224m,
                    0.208m, 0.192m, 0.176m, 0.16m, 0.152m, 0.144m, 0.136m, 0.128m, 0.12m,
                    0.112m, 0.104m, 0.096m, 0.088m, 0.08m, 0.072m, 0.064m, 0.056m, 0.048m, 0.04m, 0.032m, 0.024m, 0.016m, 0.008m, 0.0m };
            TAB2 = new decimal[] { 0, 3000, 2880, 2760, 2640, 2520, 2400, 2280, 2160, 2040, 1920, 1800, 1680, 1560,
                    1440, 1320, 1200, 1140, 1080, 1020, 960, 900, 840, 780, 720,
                    660, 600, 540, 480, 420, 360, 300, 240, 180, 120, 60, 0 };
            TAB3 = new decimal[] { 0, 900, 864, 828, 792, 756, 720, 684, 648, 612, 576, 540, 504, 468, 432, 396, 360,
                    342, 324, 306, 288, 270, 252, 234, 216,
                    198, 180, 162, 144, 126, 108, 90, 72, 54, 36, 18, 0 };
            TAB4 = new decimal[] { 0.0m, 0.4m, 0.384m, 0.368m, 0.352m, 0.336m, 0.32m, 0.304m, 0.288m, 0.272m, 0.256m, 0.24m, 0.224m,
                    0.208m, 0.192m, 0.176m, 0.16m, 0.152m, 0.144m, 0.136m, 0.128m, 0.12m,
                    0.112m, 0.104m, 0.096m, 0.088m, 0.08m, 0.072m, 0.064m, 0.056m, 0.048m, 0.04m, 0.032m, 0.024m, 0.016m, 0.008m, 0.0m };
            TAB5 = new decimal[] { 0, 1900, 1824, 1748, 1672, 1596, 1520, 1444, 1368, 1292, 1216, 1140, 1064, 988, 912,
                    836, 760, 722, 684, 646, 608, 570, 532, 494, 456, 418,
                    380, 342, 304, 266, 228, 190, 152, 114, 76, 38, 0 };
        }
        /// <summary>
        /// Entry point; the order of calls matters because each step reads fields set by the one
        /// before.
        /// </summary>
        public override void calculate()
        {
            mapInput();
            MRE4JL();
            // Cleared so the main pass computes FVBSO without the STERBE share and
            // MRE4ABZ/MLSTJAHR take their normal branch; MSONST and MVMT set these later.
            VBEZBSO = 0m;
            KENNVMT = 0;
            MRE4();
            MRE4ABZ();
            MZTABFB();
            MLSTJAHR();
            // Annual tax scaled by f and floored; the period split below uses this value before
            // the child amount is applied.
            LSTJAHR = Math.Floor(ST * f);
            JW = LSTJAHR * 100;

            UPLSTLZZ();
            // Period provision amount, derived from VSP2/VSP3 left by the MLSTJAHR run just above.
            UPVKVLZZ();

            // With children, KFB is added to the table deductions and the tax is rerun only to get
            // JBMG, the base for the surcharge and BK; LSTLZZ keeps the value without KFB.
            if (ZKF > 0m)
            {
                ZTABFB = MathUtilsJN.roundOff(ZTABFB + KFB);
                MRE4ABZ();
                MLSTJAHR();
                JBMG = Math.Floor(ST * f);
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

        /// <summary>
        /// Turns period amounts into annual whole units; e.g. LZZ 2 and RE4 300000 give
        /// 300000*12/100 = 3600 per year × 10 = 36000, and LZZ 3 with RE4 70000 gives 70000*360/700
        /// = 36000.
        /// </summary>
        private void MRE4JL()
        {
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
            // af 0 disables the factor so later multiplications by f leave the tax unchanged.
            if (af == 0)
            {
                f = ZAHL1;
            }

        }
        /// <summary>
        /// Computes FVB and FVBZ (and the SO variants that include VBEZBSO) from ZVBEZJ, then
        /// always runs MRE4ALTE; with ZVBEZJ zero all four are zero.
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
                // J picks the table row by VJAHR: before 2006 → 1, 2010 → 6, 2040 or later → 36,
                // whose row is all zero.
                if (VJAHR < 2006)
                {
                    J = 1;
                }
                else if (VJAHR < 2040)
                {
                    J = VJAHR - 2004;
                }
                else
                {
                    J = 36;
                }
                // With LZZ 1 the caps are prorated by ZMVB months; otherwise VBEZM is taken twelve
                // times and the full-year caps apply.
                if (LZZ == 1)
                {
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

                // Worked case: LZZ 2, VBEZM 100000, VBEZS 0, J 6 gives VBEZB 1200000, FVB =
                // 1200000*0.32/100 = 3840, capped at HFVB 2400.
                FVB = MathUtilsJN.roundUp(VBEZB * TAB1[J] / ZAHL100);
                if (FVB > HFVB)
                {
                    FVB = HFVB;
                }
                // The SO variant adds the rate on VBEZBSO to FVB but is capped by the full-year
                // TAB2 value, not by HFVB.
                FVBSO = MathUtilsJN.roundUp(FVB + VBEZBSO * TAB1[J] / ZAHL100);
                if (FVBSO > TAB2[J])
                {
                    FVBSO = TAB2[J];
                }
                // FVBZSO may not exceed what is left of VBEZB+VBEZBSO after FVBSO, nor the TAB3
                // row value.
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
                // FVBZ is likewise limited to the part of VBEZB left after FVB.
                HFVBZ = MathUtilsJN.roundOff(VBEZB / ZAHL100 - FVB);
                if (FVBZ > HFVBZ)
                {
                    FVBZ = Math.Ceiling(HFVBZ);
                }
            }
            MRE4ALTE();
        }
        /// <summary>
        /// ALTE is zero unless ALTER1 is nonzero; otherwise K is chosen from AJAHR the same way J
        /// is chosen from VJAHR.
        /// </summary>
        private void MRE4ALTE()
        {
            if (ALTER1 == 0)
            {
                ALTE = ZAHL0;
                return;
            }
            if (AJAHR < 2006)
            {
                K = 1;
            }
            else if (AJAHR < 2040)
            {
                K = AJAHR - 2004;
            }
            else
            {
                K = 36;
            }
            // Applies the rate to ZRE4J minus ZVBEZJ; e.g. K 6 and BMG 10000 give ceil(3200),
            // capped at TAB5[6] 1520.
            BMG = ZRE4J - ZVBEZJ;
            ALTE = Math.Ceiling(BMG * TAB4[K]);
            HBALTE = TAB5[K];
            if (ALTE > HBALTE)
            {
                ALTE = HBALTE;
            }
        }
        /// <summary>
        /// Builds the annual taxable base ZRE4 and the base ZRE4VP used for the provision amount;
        /// both may be altered again by callers after this returns.
        /// </summary>
        private void MRE4ABZ()
        {
            ZRE4 = MathUtilsJN.roundOff(ZRE4J - FVB - ALTE - JLFREIB + JLHINZU);
            // Deductions larger than income floor the base at zero instead of going negative.
            if (ZRE4 < ZAHL0)
            {
                ZRE4 = ZAHL0;
            }
            ZRE4VP = ZRE4J;
            // KENNVMT 2 is set only in MVMT, which removes ENTSCH from the provision base for its
            // LST3 run.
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
        /// <summary>
        /// Sums the fixed table deductions into ZTABFB and sets KZTAB and KFB from STKL.
        /// </summary>
        private void MZTABFB()
        {
            ANP = ZAHL0;
            // The cast to long drops any fraction, so FVBZ becomes the whole part of ZVBEZ when
            // ZVBEZ is smaller.
            if (ZVBEZ >= ZAHL0 && ZVBEZ < FVBZ)
            {
                FVBZ = (long)ZVBEZ;
            }
            // For STKL below 6, ANP takes the rest of ZVBEZ above FVBZ up to 102, then adds the
            // excess of ZRE4 over ZVBEZ up to 1000.
            if (STKL < 6)
            {
                if (ZVBEZ > ZAHL0)
                {
                    if (ZVBEZ - FVBZ < 102)
                    {
                        ANP = Math.Ceiling(ZVBEZ - FVBZ);
                    }
                    else
                    {
                        ANP = 102;
                    }
                }
            }
            else
            {
                FVBZ = 0;
                FVBZSO = 0;
            }
            // Example: STKL 1, ZVBEZ 0, ZRE4 36000 gives ANP 1000, so ZTABFB = 1000 + 36 + FVBZ
            // plus EFA.
            if (STKL < 6 && ZRE4 > ZVBEZ)
            {
                if (ZRE4 - ZVBEZ < 1000)
                {
                    ANP = Math.Ceiling(ANP + ZRE4 - ZVBEZ);
                }
                else
                {
                    ANP = ANP + ZAHL1000;
                }
            }
            KZTAB = 1;
            if (STKL == 1)
            {
                // KFB is ZKF times the per-child amount, floored; ZKF 1.5 in STKL 1 gives 10512.
                SAP = 36;
                KFB = Math.Floor(ZKF * 7008);
            }
            else if (STKL == 2)
            {
                // Only STKL 2 assigns EFA.
                EFA = 1308;
                SAP = 36;
                KFB = Math.Floor(ZKF * 7008);
            }
            else if (STKL == 3)
            {
                // KZTAB 2 makes UPMLST halve X and UPTAB13 double the tax.
                KZTAB = 2;
                SAP = 36;
                KFB = Math.Floor(ZKF * 7008);
            }
            else if (STKL == 4)
            {
                SAP = 36;
                KFB = Math.Floor(ZKF * 3504);
            }
            else if (STKL == 5)
            {
                SAP = 36;
                KFB = ZAHL0;
            }
            else
            {
                KFB = ZAHL0;
            }
            ZTABFB = MathUtilsJN.roundOff(EFA + ANP + SAP + FVBZ);
        }
        /// <summary>
        /// Computes ST for the current ZRE4/ZTABFB/VSP; the KENNVMT 1 branch taxes VMT and VKAPA at
        /// five times the tax increase of one fifth of them.
        /// </summary>
        private void MLSTJAHR()
        {
            // VSP must be refreshed first because ZVE subtracts it.
            UPEVP();
            if (KENNVMT != 1)
            {
                ZVE = MathUtilsJN.roundOff(ZRE4 - ZTABFB - VSP);
                UPMLST();
            }
            else
            {
                ZVE = MathUtilsJN.roundOff(ZRE4 - ZTABFB - VSP - VMT / ZAHL100 - VKAPA / ZAHL100);
                if (ZVE < ZAHL0)
                {
                    // VMT and VKAPA are added back in full and the whole sum is divided by five,
                    // so the result matches the expression shown.
                    ZVE = MathUtilsJN.roundOff((ZVE + VMT / ZAHL100 + VKAPA / ZAHL100) / ZAHL5);
                    UPMLST();
                    ST = Math.Floor(ST * ZAHL5);
                }
                else
                {
                    // STOVMT holds the tax without the extra income; (VMT+VKAPA)/500 is one fifth
                    // of it in whole units, e.g. base 5000 and 5400 with the fifth give 5000 +
                    // 400*5 = 7000.
                    UPMLST();
                    STOVMT = ST;
                    ZVE = MathUtilsJN.roundOff(ZVE + (VMT + VKAPA) / ZAHL500);
                    UPMLST();
                    ST = Math.Floor((ST - STOVMT) * ZAHL5 + STOVMT);
                }
            }
        }
        /// <summary>
        /// Splits VKV to the pay period through UPANTEIL, which reads JW.
        /// </summary>
        private void UPVKVLZZ()
        {
            UPVKV();
            JW = VKV;
            UPANTEIL();
            VKVLZZ = ANTEIL1;
        }
        /// <summary>
        /// Uses VSP2 and VSP3 from the latest UPEVP/MVSP run, so it is only meaningful after
        /// MLSTJAHR.
        /// </summary>
        private void UPVKV()
        {
            if (PKV > 0)
            {
                if (VSP2 > VSP3)
                {
                    // The larger of the two amounts is used, scaled to hundredths.
                    VKV = VSP2 * ZAHL100;
                }
                else
                {
                    VKV = VSP3 * ZAHL100;
                }
            }
            else
            {
                VKV = ZAHL0;
            }
        }
        /// <summary>
        /// JW carries the annual value in hundredths into UPANTEIL.
        /// </summary>
        private void UPLSTLZZ()
        {
            JW = LSTJAHR * ZAHL100;
            UPANTEIL();
            LSTLZZ = ANTEIL1;
        }
        /// <summary>
        /// Turns ZVE into X and dispatches to the tax formula; STKL 5 and 6 go through MST5_6.
        /// </summary>
        private void UPMLST()
        {
            // ZVE below 1 is treated as zero, giving zero tax in UPTAB13.
            if (ZVE < ZAHL1)
            {
                ZVE = ZAHL0;
                X = ZAHL0;
            }
            else
            {
                // With KZTAB 2 half the income is taxed and UPTAB13 doubles the result.
                X = Math.Floor(ZVE / KZTAB);
            }
            if (STKL < 5)
            {
                UPTAB13();
            }
            else
            {
                MST5_6();
            }
        }
        /// <summary>
        /// Computes VSPN from VSP1 and VSP2, lets MVSP compute VSP, then keeps the larger of the
        /// two in VSP.
        /// </summary>
        private void UPEVP()
        {
            // KRV above 1 leaves VSP1 at zero; 0 and 1 cap ZRE4VP at their own ceiling first, and
            // this cap stays in the field.
            if (KRV > 1)
            {
                VSP1 = ZAHL0;
            }
            else
            {
                if (KRV == 0)
                {
                    if (ZRE4VP > RENTBEMESSUNGSGR_WEST)
                    {
                        ZRE4VP = RENTBEMESSUNGSGR_WEST;
                    }
                }
                else
                {
                    if (ZRE4VP > RENTBEMESSUNGSGR_OST_2013)
                    {
                        ZRE4VP = RENTBEMESSUNGSGR_OST_2013;
                    }
                }
                // Two steps: 52% of the base, then 9.45% of that; a base of 36000 gives 18720,
                // then about 1769.
                VSP1 = MathUtilsJN.roundOff(ZRE4VP * 0.52m);
                VSP1 = MathUtilsJN.roundOff(VSP1 * 0.0945m);
            }
            // 12% of the base, limited by VHB; 36000 gives 4320, cut to 1900 outside STKL 3.
            VSP2 = MathUtilsJN.roundOff(ZRE4VP * 0.12m);
            if (STKL == 3)
            {
                VHB = 3000;
            }
            else
            {
                VHB = 1900;
            }
            if (VSP2 > VHB)
            {
                VSP2 = VHB;
            }
            VSPN = Math.Ceiling(VSP1 + VSP2);
            MVSP();
            if (VSPN > VSP)
            {
                VSP = MathUtilsJN.roundOff(VSPN);
            }
        }
        /// <summary>
        /// Computes VSP3 and VSP = ceil(VSP3 + VSP1); the cap on ZRE4VP here is written back to the
        /// field.
        /// </summary>
        private void MVSP()
        {
            if (ZRE4VP > 47250)
            {
                ZRE4VP = 47250;
            }
            // PKV above 0 uses the PKPV contribution, and PKV 2 subtracts an employer share
            // computed from ZRE4VP.
            if (PKV > ZAHL0)
            {
                if (STKL == 6)
                {
                    VSP3 = ZAHL0;
                }
                else
                {
                    VSP3 = PKPV * ZAHL12 / ZAHL100;
                    if (PKV == ZAHL2)
                    {
                        KVSATZAG = ZAHL7 / ZAHL100;
                        if (PVS == ZAHL1)
                        {
                            PVSATZAG = 0.00525m;
                        }
                        else
                        {
                            PVSATZAG = 0.01025m;
                        }
                        VSP3 = MathUtilsJN.roundOff(VSP3 - ZRE4VP * (KVSATZAG + PVSATZAG));
                    }
                }
            }
            else
            {
                // Otherwise rates are added up, e.g. PVS 0 and PVZ 1 give 0.079+0.01025+0.0025 =
                // 0.09175, so 36000 yields 3303.
                KVSATZAN = 0.079m;
                if (PVS == ZAHL1)
                {
                    PVSATZAN = 0.01525m;
                }
                else
                {
                    PVSATZAN = 0.01025m;
                }
                if (PVZ == ZAHL1)
                {
                    PVSATZAN = PVSATZAN + 0.0025m;
                }
                VSP3 = MathUtilsJN.roundOff((ZRE4VP * (KVSATZAN + PVSATZAN)));
            }
            VSP = Math.Ceiling(VSP3 + VSP1);
        }
        private void UMVSP()
        {
            VSPVOR = MathUtilsJN.roundOff(VSPVOR - ZRE4VP * 0.16m);
            if (VSPVOR < ZAHL0)
            {
                VSPVOR = ZAHL0;
            }
            if (VSPO > VSPVOR)
            {
                VSP = VSPVOR;
                VSPREST = VSPO - VSPVOR;
                if (VSPREST > VSPMAX1)
                {
                    VSP = VSP + VSPMAX1;
                    VSPREST = MathUtilsJN.roundUp((VSPREST - VSPMAX1) / ZAHL2);
                    if (VSPREST > VSPMAX2)
                    {
                        VSP = Math.Floor(VSP + VSPMAX2);
                    }
                    else
                    {
                        VSP = Math.Floor(VSP + VSPREST);
                    }
                }
                else
                {
                    VSP = Math.Floor(VSP + VSPREST);
                }
            }
            else
            {
                VSP = Math.Floor(VSPO);
            }
        }
        /// <summary>
        /// Tax for STKL 5 and 6 built from UP5_6, linear above 9550 and 26441.
        /// </summary>
        private void MST5_6()
        {
            ZZX = X;
            if (ZZX > 26441)
            {
                ZX = 26441;
                UP5_6();
                // 73140.06 equals (200584-26441)*0.42, the 42% slice up to 200584; only the amount
                // above it is taxed at 45%.
                if (ZZX > 200584)
                {
                    ST = Math.Floor(ST + 73140.06m);
                    ST = Math.Floor(ST + (ZZX - 200584) * 0.45m);
                }
                else
                {
                    ST = Math.Floor(ST + (ZZX - 26441) * 0.42m);
                }
            }
            else
            {
                ZX = ZZX;
                UP5_6();
                // Between 9550 and 26441, the lower of the direct UP5_6 value and the 9550 value
                // plus 42% of the excess is kept.
                if (ZZX > 9550)
                {
                    VERGL = ST;
                    ZX = 9550;
                    UP5_6();
                    HOCH = Math.Floor(ST + (ZZX - 9550) * 0.42m);
                    if (HOCH < VERGL)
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
        /// Taxes 1.25 and 0.75 times ZX and doubles the difference, with a minimum of 14% of ZX;
        /// overwrites X and ST.
        /// </summary>
        private void UP5_6()
        {
            X = MathUtilsJN.roundOff(ZX * 1.25m);
            UPTAB13();
            ST1 = ST;
            X = MathUtilsJN.roundOff(ZX * 0.75m);
            UPTAB13();
            ST2 = ST;
            DIFF = (ST1 - ST2) * ZAHL2;
            MIST = Math.Floor(ZX * 0.14m);
            if (MIST > DIFF)
            {
                ST = MIST;
            }
            else
            {
                ST = DIFF;
            }
        }
        /// <summary>
        /// Surcharge on JBMG: no charge up to 972 per KZTAB, then the lower of 5.5% and 20% of the
        /// excess.
        /// </summary>
        private void MSOLZ()
        {
            SOLZFREI = (972 * KZTAB);
            if (JBMG > SOLZFREI)
            {
                // Example with KZTAB 1: JBMG 5000 gives 275 against 805.6, so 275; JBMG 1200 gives
                // 66 against 45.6, so 45.6.
                SOLZJ = MathUtilsJN.roundOff(JBMG * 5.5m / ZAHL100);
                SOLZMIN = MathUtilsJN.roundOff((JBMG - SOLZFREI) * 20 / ZAHL100);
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
            // BK is the JBMG tax split to the period only when R is above 0.
            if (R > ZAHL0)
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
        /// Divides JW by the period: LZZ 1 keeps it, 2 divides by 12, 3 takes 7/360, any other
        /// value 1/360, flooring each result; e.g. 120000 with LZZ 2 gives 10000.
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
        /// Computes the extra tax on SONSTB as the difference between annual tax with and without
        /// it.
        /// </summary>
        private void MSONST()
        {
            // From here on the annual branch of MRE4 is used, which prorates by ZMVB, so a zero
            // ZMVB is taken as 12.
            LZZ = 1;
            if (ZMVB == 0)
            {
                ZMVB = 12;
            }
            if (SONSTB == 0.0m)
            {
                VKVSONST = ZAHL0;
                LSTSO = ZAHL0;
                STS = ZAHL0;
                SOLZS = ZAHL0;
                BKS = ZAHL0;
            }
            else
            {
                // MOSONST leaves LSTOSO and the VKV comparison value from the run without SONSTB.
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
                // The difference is scaled by f and floored to a whole 100 hundredths, e.g. 520000
                // − 450000 gives 70000.
                STS = Math.Floor((LSTSO - LSTOSO) * f / ZAHL100) * ZAHL100;
                if (STS < ZAHL0)
                {
                    STS = ZAHL0;
                }
                SOLZS = Math.Floor(STS * 5.5m / ZAHL100);
                if (R > ZAHL0)
                {
                    BKS = STS;
                }
                else
                {
                    BKS = ZAHL0;
                }
            }
        }
        /// <summary>
        /// Computes STV as the extra tax from VMT and VKAPA over LST1, using the lower of a direct
        /// run (LST3) and the one-fifth run (LST2).
        /// </summary>
        private void MVMT()
        {
            // A negative VKAPA is clamped to zero before it enters the sums.
            if (VKAPA < ZAHL0)
            {
                VKAPA = ZAHL0;
            }
            if (VMT + VKAPA > ZAHL0)
            {
                // LST1 reuses LSTSO when MSONST produced a nonzero value, otherwise reruns
                // MOSONST.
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
                // KENNVMT 2 makes MRE4ABZ remove ENTSCH from ZRE4VP for the LST3 run.
                KENNVMT = 2;
                MRE4SONST();
                MLSTJAHR();
                LST3 = ST * ZAHL100;
                MRE4ABZ();
                ZRE4VP = ZRE4VP - JRE4ENT / ZAHL100 - SONSTENT / ZAHL100;
                // KENNVMT 1 switches MLSTJAHR to the one-fifth branch; it is still set when
                // calculate returns.
                KENNVMT = 1;
                MLSTJAHR();
                LST2 = ST * ZAHL100;
                STV = LST2 - LST1;
                LST3 = LST3 - LST1;
                if (LST3 < STV)
                {
                    STV = LST3;
                }
                // A negative STV becomes zero; a positive one is scaled by f and floored to a
                // whole 100 hundredths.
                if (STV < ZAHL0)
                {
                    STV = ZAHL0;
                }
                else
                {
                    STV = Math.Floor(STV * f / ZAHL100) * ZAHL100;
                }
                SOLZV = Math.Floor(STV * 5.5m / ZAHL100);
                if (R > ZAHL0)
                {
                    BKV = STV;
                }
                else
                {
                    BKV = ZAHL0;
                }
            }
            else
            {
                STV = ZAHL0;
                SOLZV = ZAHL0;
                BKV = ZAHL0;
            }
        }
        /// <summary>
        /// Recomputes the annual tax without one-off payments from the J input fields, leaving it
        /// in LSTOSO in hundredths.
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
        /// Like the normal pass but uses FVBSO and FVBZSO, so VBEZBSO affects the deductions; FVBZ
        /// must be replaced before MZTABFB reads it.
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
        /// Piecewise annual tax on X; zero below 8131, two quadratic bands, then linear 42% and 45%
        /// bands, times KZTAB.
        /// </summary>
        private void UPTAB13()
        {
            if (X < 8131)
            {
                ST = ZAHL0;
            }
            else if (X < 13470)
            {
                Y = MathUtilsJN.roundOff((X - 8130) / 10000m, 6);
                RW = Y * 933.7m;
                RW = RW + 1400;
                ST = Math.Floor(RW * Y);
            }
            else if (X < 52882)
            {
                // Example: X 30000 gives Y 1.6531, (1.6531*228.74+2397)*1.6531 ≈ 4587.57, plus
                // 1014, floored to 5601.
                Y = MathUtilsJN.roundOff((X - 13469) / 10000m, 6);
                RW = Y * 228.74m;
                RW = RW + 2397;
                RW = RW * Y;
                ST = Math.Floor(RW + 1014);
            }
            else if (X < 250731)
            {
                // Example: X 60000 gives 60000*0.42 − 8196 = 17004.
                ST = Math.Floor(X * 0.42m - 8196);
            }
            else
            {
                ST = Math.Floor(X * 0.45m - 15718);
            }
            ST = ST * KZTAB;
        }


        /// <summary>
        /// Copies every input value into fields; calculate calls this first, so inputs changed
        /// later need a new calculate call.
        /// </summary>
        public void mapInput()
        {
            af = getInput().AF;
            f = getInput().F;
            ENTSCH = getInput().ENTSCH;
            AJAHR = getInput().AJAHR;
            ALTER1 = getInput().ALTER1;
            JFREIB = getInput().JFREIB;
            JHINZU = getInput().JHINZU;
            JRE4 = getInput().JRE4;
            JVBEZ = getInput().JVBEZ;
            KRV = getInput().KRV;
            LZZ = getInput().LZZ;
            LZZFREIB = getInput().LZZFREIB;
            LZZHINZU = getInput().LZZHINZU;
            PKPV = getInput().PKPV;
            PKV = getInput().PKV;
            PVS = getInput().PVS;
            PVZ = getInput().PVZ;
            R = getInput().R;
            RE4 = getInput().RE4;
            SONSTB = getInput().SONSTB;
            STERBE = getInput().STERBE;
            STKL = getInput().STKL;
            VBEZ = getInput().VBEZ;
            VBEZM = getInput().VBEZM;
            VBEZS = getInput().VBEZS;
            VBS = getInput().VBS;
            VJAHR = getInput().VJAHR;
            VKAPA = getInput().VKAPA;
            VMT = getInput().VMT;
            ZKF = getInput().ZKF;
            ZMVB = getInput().ZMVB;
            JRE4ENT = getInput().JRE4ENT;
            SONSTENT = getInput().SONSTENT;
        }

        /// <summary>
        /// Hands over the results; period and one-off amounts are in hundredths as computed above.
        /// </summary>
        public void mapOutput()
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
