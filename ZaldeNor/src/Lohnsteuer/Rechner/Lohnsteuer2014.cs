/*
 * Computes yearly tax amounts from period pay data and hands period and extra-payment results to
 * an output object. calculate copies every input into private fields through mapInput, turns the
 * period wage into a yearly amount, subtracts allowances and deductions to reach a taxable amount,
 * applies the piecewise tariff in UPTAB14, and then splits yearly results back to the pay period
 * with UPANTEIL. All steps read and overwrite the same instance fields instead of passing
 * arguments, so they must run in the order calculate uses. Helpers such as MRE4ABZ are re-run to
 * reset fields like ZRE4VP that later steps cap or reduce. MSONST and MVMT repeat the yearly
 * computation with extra payments included and report the differences.
 */
using System;
using ZaldeNor.Lohnsteuer.Base;
using EvraRia.Util;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;

namespace ZaldeNor.Lohnsteuer.Rechner {
    /// <summary>
    /// Amounts read from input are in hundredths; steps divide them by ZAHL100 to work in whole
    /// units and multiply by ZAHL100 again for results.
    /// </summary>
    public sealed class Lohnsteuer2014 : BaseCalculator {

        // Zu Kapitel 0

        private decimal f = 1.0M;
        /// <summary>
        /// Named numbers used by the steps: ZAHL100 converts between hundredths and whole units,
        /// and ZAHL12 and ZAHL360 scale period values to a year.
        /// </summary>
        private const decimal ZAHL0 = 0M;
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
        private const decimal ZAHL1000 = 1000M;
        /// <summary>
        /// Caps applied to ZRE4VP in UPEVP: KRV 0 uses the WEST value, KRV 1 the OST value, and KRV
        /// above 1 skips the cap and sets VSP1 to zero.
        /// </summary>
        private const decimal RENTBEMESSUNGSGR_OST = 60000M;
        private const decimal RENTBEMESSUNGSGR_WEST = 71400M;

		// Kap I.3

		private int af = 1;
		/// <summary>
		/// Input values copied by mapInput; the amounts among them are in hundredths.
		/// </summary>
		private int AJAHR = 0;
        private int ALTER1 = 0;
        private decimal ENTSCH = 0;
        private decimal JFREIB = 0;
        private decimal JHINZU = 0;
        private decimal JRE4 = 0;
        private decimal JVBEZ = 0;
        private decimal LZZFREIB = 0;
        private decimal LZZHINZU = 0;
        private decimal PKPV = 0;
        private int PKV = 0;
        private int PVS = 0;
        private int PVZ = 0;
        private int R = 0;
        private decimal RE4 = 0;
        private decimal SONSTB = 0;
        private decimal STERBE = 0;
        private int VJAHR = 0;
        private int ZMVB = 0;
        private decimal JRE4ENT = 0;
        private decimal SONSTENT = 0;

        // Kap II.2

        private decimal BK = 0;
        private decimal BKS = 0;
        private decimal BKV = 0;
        private decimal LSTLZZ = 0;
        private decimal SOLZLZZ = 0;
        private decimal SOLZS = 0;
        private decimal SOLZV = 0;
        private decimal STS = 0;
        private decimal STV = 0;
        private decimal VKVLZZ = 0;
        private decimal VKVSONST = 0;

        // Working vars from Fussnote 1. Kap II. 1

        private int KRV = 0; 
        private int LZZ = 0;
        private int STKL = 0;
        private decimal VBEZ = 0;
        private decimal VBEZM = 0;
        private decimal VBEZS = 0;
        private decimal VBS = 0;
        private decimal VKAPA = 0;
        private decimal VMT = 0;
        private decimal ZKF = 0;

        // Working vars from Fussnote 1. Proramm Ablaufplan Pkt 34 ff

        private decimal zveEkSt = 0;
        private decimal zveGemeinsam = 0;

        // zu M18.3

        private decimal ALTE = 0;
        private decimal ANP = 0;
        private decimal ANTEIL1 = 0;
        private decimal BMG = 0;
        private decimal DIFF = 0;
        private decimal EFA = 0;
        private decimal FVB = 0;
        private decimal FVBSO = 0;
        private decimal FVBZ = 0;
        private decimal FVBZSO = 0;
        private decimal HBALTE = 0;
        private decimal HFVB = 0;
        private decimal HFVBZ = 0;
        private decimal HFVBZSO = 0;
        /// <summary>
        /// J and K index TAB1 to TAB5 by VJAHR and AJAHR: years before 2006 give 1, years up to
        /// 2039 give the year minus 2004, and 2040 onwards gives 36.
        /// </summary>
        private int J = 0;
        private decimal JBMG = 0;
        private decimal JLFREIB = 0;
        private decimal JLHINZU = 0;
        private decimal JW = 0;
        private int K = 0;
        /// <summary>
        /// Selects the mode: 1 makes MLSTJAHR spread VMT and VKAPA over five, 2 makes MRE4ABZ
        /// subtract ENTSCH from ZRE4VP, 0 does neither.
        /// </summary>
        private int KENNVMT = 0;
        private decimal KFB = 0;
        private decimal KVSATZAG = 0;
        private decimal KVSATZAN = 0;
        /// <summary>
        /// Set to 2 for STKL 3 in MZTABFB; UPMLST divides ZVE by it and UPTAB14 multiplies the tax
        /// by it, so the tariff runs on half the amount and the result is doubled.
        /// </summary>
        private int KZTAB = 0;
        private decimal LSTJAHR = 0;
        private decimal LST1 = 0;
        private decimal LST2 = 0;
        private decimal LST3 = 0;
        private decimal LSTOSO = 0;
        private decimal LSTSO = 0;
        private decimal MIST = 0;
        private decimal PVSATZAG = 0;
        private decimal PVSATZAN = 0;
        private decimal RW = 0;
        private decimal SAP = 0;
        private decimal SOLZFREI = 0;
        private decimal SOLZJ = 0;
        private decimal SOLZMIN = 0;
        private decimal ST = 0;
        private decimal ST1 = 0;
        private decimal ST2 = 0;
        private decimal STOVMT = 0;
        /// <summary>
        /// Rate for FVB indexed by J; MRE4 multiplies VBEZB in hundredths by it and divides by 100,
        /// so 0.4 at index 1 yields 40 % of the amount in whole units.
        /// </summary>
        private readonly decimal[] TAB1 = {
            0.0M, 0.4M, 0.384M, 0.368M, 0.352M, 0.336M, 0.32M, 0.304M, 0.288M, 0.272M,
            0.256M, 0.24M, 0.224M, 0.208M, 0.192M, 0.176M, 0.16M, 0.152M, 0.144M, 0.136M,
            0.128M, 0.12M, 0.112M, 0.104M, 0.096M, 0.088M, 0.08M, 0.072M, 0.064M, 0.056M,
            0.048M, 0.04M, 0.032M, 0.024M, 0.016M, 0.008M, 0.0M
        };
        /// <summary>
        /// Upper limit for FVB and FVBSO by J, in whole units.
        /// </summary>
        private readonly decimal[] TAB2 = {
            0M, 3000M, 2880M, 2760M, 2640M, 2520M, 2400M, 2280M, 2160M, 2040M,
            1920M, 1800M, 1680M, 1560M, 1440M, 1320M, 1200M, 1140M, 1080M, 1020M,
            960M, 900M, 840M, 780M, 720M, 660M, 600M, 540M, 480M, 420M,
            360M, 300M, 240M, 180M, 120M, 60M, 0M
        };
        /// <summary>
        /// Upper limit for FVBZ and FVBZSO by J, in whole units.
        /// </summary>
        private readonly decimal[] TAB3 = {
            0M, 900M, 864M, 828M, 792M, 756M, 720M, 684M, 648M, 612M,
            576M, 540M, 504M, 468M, 432M, 396M, 360M, 342M, 324M, 306M,
            288M, 270M, 252M, 234M, 216M, 198M, 180M, 162M, 144M, 126M,
            108M, 90M, 72M, 54M, 36M, 18M, 0M
        };
        /// <summary>
        /// Rate for ALTE by K, applied in MRE4ALTE to BMG, which is already in whole units.
        /// </summary>
        private readonly decimal[] TAB4 = {
            0.0M, 0.4M, 0.384M, 0.368M, 0.352M, 0.336M, 0.32M, 0.304M, 0.288M, 0.272M,
            0.256M, 0.24M, 0.224M, 0.208M, 0.192M, 0.176M, 0.16M, 0.152M, 0.144M, 0.136M,
            0.128M, 0.12M, 0.112M, 0.104M, 0.096M, 0.088M, 0.08M, 0.072M, 0.064M, 0.056M,
            0.048M, 0.04M, 0.032M, 0.024M, 0.016M, 0.008M, 0.0M
        };
        /// <summary>
        /// Upper limit for ALTE by K.
        /// </summary>
        private readonly decimal[] TAB5 = {
            0M, 1900M, 1824M, 1748M, 1672M, 1596M, 1520M, 1444M, 1368M, 1292M,
            1216M, 1140M, 1064M, 988M, 912M, 836M, 760M, 722M, 684M, 646M,
            608M, 570M, 532M, 494M, 456M, 418M, 380M, 342M, 304M, 266M,
            228M, 190M, 152M, 114M, 76M, 38M, 0M
        };
        private decimal VBEZB = 0;
        private decimal VBEZBSO = 0;
        private decimal VHB = 0;
        private decimal VSP = 0;
        private decimal VSPN = 0;
        private decimal VSP1 = 0;
        private decimal VSP2 = 0;
        private decimal VSP3 = 0;
        private decimal VSPKURZ = 0;
        private readonly decimal VSPMAX1;
        private readonly decimal VSPMAX2;
        private readonly decimal VSPO;
        private decimal VSPREST = 0;
        private decimal VSPVOR = 0;
        private decimal X = 0;
        private decimal Y = 0;
        private decimal ZRE4 = 0;
        private decimal ZRE4J = 0;
        private decimal ZRE4VP = 0;
        private decimal ZTABFB = 0;
        private decimal ZVBEZ = 0;
        private decimal ZVBEZJ = 0;
        private decimal ZVE = 0;
        private decimal ZX = 0;
        private decimal ZZX = 0;

        // M59

        private decimal HOCH = 0;
        private decimal VERGL = 0;
        private decimal VKV = 0;

        /// <summary>
        /// Input and output objects go to the base class; the steps reach them through getInput and
        /// getOutput.
        /// </summary>
        public Lohnsteuer2014(ILohnsteuerInput input, ILohnsteuerOutput output) : base(input, output) { }

        public override void calculate() {
            mapInput();
            MRE4JL();
            // Cleared so MRE4 adds no VBEZBSO share and MRE4ABZ and MLSTJAHR use the plain mode;
            // MSONST and MVMT set these later.
            VBEZBSO = 0;
            KENNVMT = 0;
            MRE4();
            MRE4ABZ();
            MZTABFB();
            MLSTJAHR();
            // f scales the yearly tax before rounding down; MRE4JL forces f to 1 when af is 0.
            LSTJAHR = Math.Floor(ST * f);

            // Abhängigkeit vom Lohnzahlungszeitraum innerhalb eines Jahres
            JW = LSTJAHR * ZAHL100;
            // LSTLZZ and VKVLZZ are taken from the first run, before the ZKF rerun below
            // overwrites ST and the VSP values.
            UPLSTLZZ();
            UPVKVLZZ();
            // With ZKF above zero, KFB is added to ZTABFB and the tax is recomputed only to get
            // JBMG, the base for MSOLZ and BK, while LSTLZZ keeps the result without KFB; MRE4ABZ
            // runs again to restore ZRE4VP, which UPEVP capped in the first run.
            if (ZKF.CompareTo(new decimal(0)) == 1) {
                ZTABFB = MathUtilsJN.roundOff(ZTABFB + KFB);
                MRE4ABZ();
                MLSTJAHR();
                JBMG = Math.Floor(ST * f);
            }
            else {
                JBMG = LSTJAHR;
            }
            // MSOLZ must come before MSONST, which sets LZZ to 1 and overwrites ZRE4J, ST and
            // other shared fields; MVMT reads LSTSO from MSONST.
            MSOLZ();
            MSONST();
            MVMT();
            mapOutput();
        }

        // Kapitel 12

        private void MRE4JL() {
            // Turns period amounts into yearly whole units: LZZ 1 is already yearly, 2 is
            // multiplied by 12, 3 by 360/7, any other value by 360, and all are divided by 100.
            // Example LZZ 2, RE4 300000: 300000 * 12 / 100 = 36000.
            if (LZZ == 1) {
                ZRE4J = MathUtilsJN.roundOff(RE4 / new decimal(100));
                ZVBEZJ = MathUtilsJN.roundOff(VBEZ / new decimal(100));
                JLFREIB = MathUtilsJN.roundOff(LZZFREIB / new decimal(100));
                JLHINZU = MathUtilsJN.roundOff(LZZHINZU / new decimal(100));
                
                
            }
            else if (LZZ == 2) {
                ZRE4J = MathUtilsJN.roundOff(RE4 * new decimal(12) / new decimal(100));
                ZVBEZJ = MathUtilsJN.roundOff(VBEZ * new decimal(12) /new decimal(100));
                JLFREIB = MathUtilsJN.roundOff(LZZFREIB * new decimal(12) / new decimal(100));
                JLHINZU = MathUtilsJN.roundOff(LZZHINZU * new decimal(12) / new decimal(100));
            }
            else if (LZZ == 3) {
                // Example RE4 70000: 70000 * 360 / 700 = 36000.
                ZRE4J = MathUtilsJN.roundOff(RE4 * new decimal(360) / new decimal(700));
                ZVBEZJ = MathUtilsJN.roundOff(VBEZ * new decimal(360) / new decimal(700));
                JLFREIB = MathUtilsJN.roundOff(LZZFREIB * new decimal(360) / new decimal(700));
                JLHINZU = MathUtilsJN.roundOff(LZZHINZU * new decimal(360) / new decimal(700));
            }
            else {
                ZRE4J = MathUtilsJN.roundOff(RE4 * new decimal(360) / new decimal(100));
                ZVBEZJ = MathUtilsJN.roundOff(VBEZ * new decimal(360) / new decimal(100));
                JLFREIB = MathUtilsJN.roundOff(LZZFREIB * new decimal(360) / new decimal(100));
                JLHINZU = MathUtilsJN.roundOff(LZZHINZU * new decimal(360) / new decimal(100));
            }
            // af of 0 switches off the factor f read in mapInput.
            if (af == 0) {
                f = 1;
            }
        }

        // Kapitel 13

        private void MRE4() {
            // Derives FVB and FVBZ from the yearly VBEZ, plus FVBSO and FVBZSO, which also count
            // VBEZBSO; without VBEZ all four are zero. MRE4ALTE at the end refreshes ALTE on every
            // call.
            if (ZVBEZJ.CompareTo(new decimal(0)) == 0) {
                FVBZ = new decimal(0);
                FVB = new decimal(0);
                FVBZSO = new decimal(0);
                FVBSO = new decimal(0);
            }
            else {
                if (VJAHR < 2006) {
                    J = 1;
                }
                else if (VJAHR < 2040) {
                    J = VJAHR - 2004;
                }
                else {
                    J = 36;
                }
                // LZZ 1 scales VBEZB and the caps by ZMVB months. Example J 6, ZMVB 6: HFVB = 2400
                // / 12 * 6 = 1200 and FVBZ = ceil(720 / 12 * 6) = 360.
                if (LZZ == 1) {
                    VBEZB = VBEZM * ZMVB + VBEZS;
                    HFVB = TAB2[J] / new decimal(12) * ZMVB;
                    FVBZ = Math.Ceiling(TAB3[J] / new decimal(12) * ZMVB);
                }
                else {
                    VBEZB = MathUtilsJN.roundOff(VBEZM * ZAHL12 + VBEZS);
                    HFVB = TAB2[J];
                    FVBZ = TAB3[J];
                }
                // Example J 6, VBEZB 1000000: 1000000 * 0.32 / 100 = 3200, capped to HFVB 2400.
                FVB = MathUtilsJN.roundUp(VBEZB * TAB1[J] / ZAHL100);
                if (FVB.CompareTo(HFVB) == 1) {
                    FVB = HFVB;
                }
                // FVBSO adds the VBEZBSO share to FVB but is capped by the full TAB2 value, not by
                // HFVB.
                FVBSO = MathUtilsJN.roundUp(FVB + VBEZBSO * TAB1[J] / ZAHL100);
                if (FVBSO.CompareTo(TAB2[J]) == 1) {
                    FVBSO = TAB2[J];
                }
                // FVBZSO and FVBZ may not exceed what is left of the yearly VBEZ after FVBSO or
                // FVB, rounded up to whole units.
                HFVBZSO = MathUtilsJN.roundOff((VBEZB + VBEZBSO) / ZAHL100 - FVBSO);
                FVBZSO = Math.Ceiling(FVBZ + VBEZBSO / 100M);
                if (FVBZSO.CompareTo(HFVBZSO) == 1) {
                    FVBZSO = Math.Ceiling(HFVBZSO);
                }
                if (FVBZSO.CompareTo(TAB3[J]) == 1) {
                    FVBZSO = TAB3[J];
                }
                HFVBZ = MathUtilsJN.roundOff(VBEZB / ZAHL100 - FVB);
                if (FVBZ.CompareTo(HFVBZ) == 1) {
                    FVBZ = Math.Ceiling(HFVBZ);
                }
            }
            MRE4ALTE();
        }

        // Kapitel 14

        private void MRE4ALTE() {
            // ALTE is zero when ALTER1 is 0; otherwise it is TAB4[K] of BMG (the yearly wage minus
            // VBEZ), rounded up and capped by TAB5[K]. Example K 6, BMG 10000: 3200 capped to
            // 1520.
            if (ALTER1 == 0) {
                ALTE = new decimal(0);
            }
            else {
                if (AJAHR < 2006) {
                    K = 1;
                }
                else if (AJAHR < 2040) {
                    K = AJAHR - 2004;
                }
                else {
                    K = 36;
                }
                BMG = ZRE4J - ZVBEZJ;
                ALTE = Math.Ceiling(BMG * TAB4[K]);
                HBALTE = TAB5[K];
                if (ALTE.CompareTo(HBALTE) == 1) {
                    ALTE = HBALTE;
                }
            }
        }

        // Kapitel 15

        private void MRE4ABZ() {
            // ZRE4 is the yearly wage minus FVB, ALTE and JLFREIB plus JLHINZU, floored at zero.
            // ZRE4VP restarts from ZRE4J on every call, undoing caps and reductions from earlier
            // runs; callers rely on this before each MLSTJAHR.
            ZRE4 = MathUtilsJN.roundOff(ZRE4J - FVB - ALTE - JLFREIB + JLHINZU);
            if (ZRE4.CompareTo(new decimal(0)) == -1) {
                ZRE4 = new decimal(0);
            }
            ZRE4VP = ZRE4J;
            if (KENNVMT == 2) {
                ZRE4VP = MathUtilsJN.roundOff(ZRE4VP - ENTSCH / new decimal(100));
            }
            // Uses whatever FVB holds, so after MRE4SONST swaps in FVBSO it reflects that amount.
            ZVBEZ = MathUtilsJN.roundOff(ZVBEZJ - FVB);
            if (ZVBEZ.CompareTo(new decimal(0)) == -1) {
                ZVBEZ = new decimal(0);
            }
        }

        // Kapitel 16

        private void MZTABFB() {

            // ANP is rebuilt from zero: for STKL below 6, at most 102 from ZVBEZ after FVBZ plus
            // at most 1000 from the wage above ZVBEZ. Example ZVBEZ 0, ZRE4 600: ANP 600; with
            // ZRE4 5000 it is 1000. FVBZ is first lowered to ZVBEZ, cut to a whole number.
            ANP = 0;
            if ((ZVBEZ >= 0) && (ZVBEZ < FVBZ)) {
                FVBZ = (long)ZVBEZ;
            }
            if (STKL < 6) {
                if (ZVBEZ > 0) {
                    // Zahl - Zahl 
                    if (ZVBEZ - FVBZ < 102) {
                        ANP = Math.Ceiling(ZVBEZ - FVBZ);
                    }
                    else {
                        ANP = 102;
                    }
                }
            }
            else {
                // STKL 6 and above get no FVBZ or FVBZSO, and ANP stays 0.
                FVBZ = 0;
                FVBZSO = 0;
            }
            if (STKL < 6) {
                if (ZRE4 > ZVBEZ) {
                    // Zahl
                    if (ZRE4 - ZVBEZ < 1000) {
                        ANP = Math.Ceiling(ANP + ZRE4 - ZVBEZ);
                    }
                    else {
                        ANP = ANP + 1000;
                    }
                }
            }
            // KFB is computed for each STKL, but only the ZKF rerun in calculate adds it to
            // ZTABFB. Example ZKF 1.5, STKL 4: floor(1.5 * 3504) = 5256.
            KZTAB = 1;
            if (STKL == 1) {
                SAP = 36;
                KFB = Math.Floor(ZKF * new decimal(7008));
            }
            else if (STKL == 2) {
                EFA = new decimal(1308);
                SAP = 36;
                KFB = Math.Floor(ZKF * new decimal(7008));
            }
            else if (STKL == 3) {
                KZTAB = 2;
                SAP = 36;
                KFB = Math.Floor(ZKF * new decimal(7008));
            }
            else if (STKL == 4) {
                SAP = 36;
                KFB = Math.Floor(ZKF * new decimal(3504));
            }
            else if (STKL == 5) {
                SAP = 36;
                KFB = 0;
            }
            else {
                KFB = 0;
            }
            // ZTABFB sums EFA, ANP, SAP and FVBZ as they currently stand.
            ZTABFB = MathUtilsJN.roundOff(EFA + ANP + SAP + FVBZ);
        }

        // Kapitel 17

        private void MLSTJAHR() {
            // UPEVP sets VSP first; ZVE is then the wage after ZTABFB and VSP, taxed through
            // UPMLST. KENNVMT 1 adds the fifth rule for VMT and VKAPA.
            UPEVP();
            if (KENNVMT != 1) {
                ZVE = MathUtilsJN.roundOff(ZRE4 - ZTABFB - VSP);
                UPMLST();
            }
            else {
                ZVE = MathUtilsJN.roundOff(ZRE4 - ZTABFB - VSP - VMT / ZAHL100 - VKAPA / ZAHL100);
                // If income without the extra is negative, the tax is computed on a fifth of the
                // whole sum and multiplied by five.
                if (ZVE.CompareTo(new decimal(0)) == -1) {
                    ZVE = MathUtilsJN.roundOff((ZVE + VMT / ZAHL100 + VKAPA / ZAHL100) / ZAHL5);
                    UPMLST();
                    ST = Math.Floor(ST * ZAHL5);
                }
                else {
                    // Example: STOVMT 5000 and a tax of 5400 with a fifth of the extra added give
                    // 5000 + 400 * 5 = 7000.
                    UPMLST();
                    STOVMT = ST;
                    // Dividing by 500 turns hundredths into whole units and takes a fifth in one
                    // step.
                    ZVE = MathUtilsJN.roundOff(ZVE + (VMT + VKAPA) / new decimal(500));
                    UPMLST();
                    ST = Math.Floor(((ST - STOVMT) * ZAHL5) + STOVMT);
                }
            }
        }

        /// <summary>
        /// Yearly VKV split to the pay period through UPANTEIL into VKVLZZ.
        /// </summary>
        private void UPVKVLZZ() {
            UPVKV();
            JW = VKV;
            UPANTEIL();
            VKVLZZ = ANTEIL1;
        }

        /// <summary>
        /// VKV is the larger of VSP2 and VSP3 in hundredths when PKV is above 0, else 0; it reads
        /// the values left by the last UPEVP.
        /// </summary>
        private void UPVKV () {
            if (PKV > 0) {
                if (VSP2 > VSP3) {
                    VKV = VSP2 * ZAHL100;
                }
                else {
                    VKV = VSP3 * ZAHL100;
                }
            }
            else {
                VKV = 0;
            }
        }

        /// <summary>
        /// LSTJAHR in hundredths, split to the period through UPANTEIL.
        /// </summary>
        private void UPLSTLZZ() {
            JW = LSTJAHR * ZAHL100;
            UPANTEIL();
            LSTLZZ = ANTEIL1;
        }

        private void UPMLST() {
            // ZVE below 1 counts as 0. X is ZVE divided by KZTAB, rounded down; STKL 1 to 4 go
            // straight to UPTAB14, 5 and 6 through MST5_6.
            if (ZVE.CompareTo(new decimal(1)) == -1) {
                ZVE = 0;
                X = 0;
            }
            else {
                X = Math.Floor(ZVE / KZTAB);
            }
            if (STKL < 5) {
                UPTAB14();
            }
            else {
                MST5_6();
            }
        }
        
        private void UPEVP() {
            // VSP1 is zero for KRV above 1; otherwise ZRE4VP is capped in place and VSP1 = ZRE4VP
            // * 0.56 * 0.0945. Example ZRE4VP 50000: 28000, then 2646.
            if (KRV > 1) {
                VSP1 = 0;
            }
            else {
                if (KRV == 0) {
                    
                    if (ZRE4VP.CompareTo(RENTBEMESSUNGSGR_WEST) == 1) {
                        ZRE4VP = RENTBEMESSUNGSGR_WEST;
                    }
                }
                else {
                    if (ZRE4VP.CompareTo(RENTBEMESSUNGSGR_OST) == 1) {
                        ZRE4VP = RENTBEMESSUNGSGR_OST;
                    }
                }
                VSP1 = MathUtilsJN.roundOff(ZRE4VP * 0.56M);
                VSP1 = MathUtilsJN.roundOff(VSP1 * 0.0945M);
            }
            // VSP2 is 12 % of ZRE4VP capped by VHB, 3000 for STKL 3 and 1900 otherwise. Example
            // ZRE4VP 20000: 2400, capped to 1900.
            VSP2 = MathUtilsJN.roundOff(ZRE4VP * 0.12M);
            if (STKL == 3) {
                VHB = 3000;
            }
            else {
                VHB = 1900;
            }
            if (VSP2.CompareTo(VHB) == 1) {
                VSP2 = VHB;
            }
            // VSPN competes with the VSP from MVSP, and the larger becomes VSP.
            VSPN = Math.Ceiling(VSP1 + VSP2);
            MVSP();
            if (VSPN.CompareTo(VSP) == 1) {
                VSP = MathUtilsJN.roundOff(VSPN);
            }
        }

        private void MVSP() {
            // ZRE4VP is capped again at 48600, below both caps in UPEVP, and the cap stays in the
            // field.
            if (ZRE4VP.CompareTo(new decimal(48600)) == 1) {
                ZRE4VP = new decimal(48600);
            }
            // PKV above 0: VSP3 is PKPV times 12 / 100, and for PKV 2 ZRE4VP times KVSATZAG plus
            // PVSATZAG is taken off; STKL 6 gets 0.
            if (PKV > 0) {
                if (STKL == 6) {
                    VSP3 = new decimal(0);
                }
                else {
                    VSP3 = PKPV * 0.12M;
                    if (PKV == 2) {
                        KVSATZAG = 0.07M;
                        if (PVS == 1) {
                            PVSATZAG = 0.00525M;
                        }
                        else {
                            PVSATZAG = 0.01025M;
                        }
                        VSP3 = MathUtilsJN.roundOff(VSP3 - ZRE4VP * (KVSATZAG + PVSATZAG));
                    }
                }
            }
            else {
                // PKV 0: VSP3 is ZRE4VP times KVSATZAN plus PVSATZAN, where PVS 1 and PVZ 1 raise
                // the second rate. Example ZRE4VP 40000, PVS 0, PVZ 0: 40000 * 0.08925 = 3570.
                KVSATZAN = 0.079M;
                if (PVS == 1) {
                    PVSATZAN = 0.01525M;
                }
                else {
                    PVSATZAN = 0.01025M;
                }
                if (PVZ == 1) {
                    PVSATZAN = PVSATZAN + 0.0025M;
                }
                VSP3 = MathUtilsJN.roundOff(ZRE4VP * (KVSATZAN + PVSATZAN));
            }
            VSP = Math.Ceiling(VSP3 + VSP1);
        }

        private void UMVSP() {
            VSPVOR = MathUtilsJN.roundOff(VSPVOR - ZRE4VP * 0.16M);
            if (VSPVOR.CompareTo(new decimal(0)) == -1) {
                VSPVOR = new decimal(0);
            }
            if (VSPO.CompareTo(VSPVOR) == 1) {
                VSP = VSPVOR;
                VSPREST = VSPO - VSPVOR;
                if (VSPREST.CompareTo(VSPMAX1) == 1) {
                    VSP = VSP + VSPMAX1;
                    VSPREST = MathUtilsJN.roundUp((VSPREST - VSPMAX1) / new decimal(2));
                    if (VSPREST.CompareTo(VSPMAX2) == 1) {
                        VSP = Math.Floor(VSP + VSPMAX2);
                    }
                    else {
                        VSP = Math.Floor(VSP + VSPREST);
                    }
                }
                else {
                    VSP = Math.Floor(VSP + VSPREST);
                }
            }
            else {
                VSP = Math.Floor(VSPO);
            }
        }

        private void MST5_6() {
            // Tax for STKL 5 and 6 on ZZX: up to 26441 it comes from UP5_6, above it each further
            // unit adds 42 %, and above 200584 45 %. The 73140.06 equals (200584 - 26441) * 0.42,
            // the whole 42 % band.
            ZZX = X;
            if (ZZX.CompareTo(new decimal(26441)) == 1) {
                ZX = 26441;
                UP5_6();
                if (ZZX.CompareTo(new decimal(200584)) == 1) {
                    ST = Math.Floor(ST + 73140.06M);
                    ST = Math.Floor(ST + (ZZX - new decimal(200584)) * 0.45M);
                }
                else {
                    ST = Math.Floor(ST + (ZZX - new decimal(26441)) * 0.42M);
                }
            }
            else {
                // Above 9763 and up to 26441 the result is the smaller of UP5_6 on the full amount
                // and UP5_6 at 9763 plus 42 % of the rest.
                ZX = ZZX;
                UP5_6();
                if (ZZX.CompareTo(new decimal(9763)) == 1) {
                    VERGL = ST;
                    ZX = 9763;
                    UP5_6();
                    HOCH = Math.Floor(ST + (ZZX - new decimal(9763)) * 0.42M);
                    if (HOCH.CompareTo(VERGL) == -1) {
                        ST = HOCH;
                    }
                    else {
                        ST = VERGL;
                    }
                }
            }
        }

        private void UP5_6() {
            // ST becomes the larger of twice the tariff difference between 1.25 and 0.75 times ZX
            // and 14 % of ZX rounded down. X is overwritten because UPTAB14 reads it; KZTAB is 1
            // here, as only STKL 3 sets 2.
            X = MathUtilsJN.roundOff(ZX * 1.25M);
            UPTAB14();
            ST1 = ST;
            X = MathUtilsJN.roundOff(ZX * 0.75M);
            UPTAB14();
            ST2 = ST;
            DIFF = (ST1 - ST2) * new decimal(2);
            MIST = Math.Floor(ZX * 0.14M);
            if (MIST.CompareTo(DIFF) == 1) {
                ST = MIST;
            }
            else {
                ST = DIFF;
            }
        }

        private void MSOLZ() {
            // SOLZFREI doubles with KZTAB. Above it SOLZJ is the smaller of 5.5 % of JBMG and 20 %
            // of the excess. Example JBMG 1000, KZTAB 1: 55 against 28 * 0.2 = 5.6, so the 20 %
            // value is taken.
            SOLZFREI = 972 * KZTAB;
            if (JBMG.CompareTo(SOLZFREI) == 1) {

                SOLZJ = MathUtilsJN.roundOff(JBMG * 0.055M);
                SOLZMIN = MathUtilsJN.roundOff((JBMG - SOLZFREI) * 0.2M);
                if (SOLZMIN.CompareTo(SOLZJ) == -1) {
                    SOLZJ = SOLZMIN;
                }
                // SOLZJ is in whole units; times 100 and rounded down it becomes the hundredths JW
                // for UPANTEIL.
                JW = Math.Floor(SOLZJ * ZAHL100);
                UPANTEIL();
                SOLZLZZ = ANTEIL1;
            }
            else {
                SOLZLZZ = 0;
            }
            // With R above 0, BK is JBMG in hundredths for the period.
            if (R > 0) {
                JW = JBMG * ZAHL100;
                UPANTEIL();
                BK = ANTEIL1;
            }
            else {
                BK = 0;
            }
        }

        private void UPANTEIL() {
            // Splits the yearly JW into ANTEIL1, rounded down: LZZ 1 keeps the whole year, 2 takes
            // a twelfth, 3 seven 360ths, others a 360th. Example JW 120001 with LZZ 2 gives 10000.
            if (LZZ == 1) {
                ANTEIL1 = JW;
            }
            else if (LZZ == 2) {
                ANTEIL1 = Math.Floor(JW / ZAHL12);
            }
            else if (LZZ == 3) {
                ANTEIL1 = Math.Floor(JW * ZAHL7 / ZAHL360);
            }
            else {
                ANTEIL1 = Math.Floor(JW / ZAHL360);
            }
        }

        private void MSONST() {
            // LZZ is forced to 1 so MRE4 treats following runs as yearly with ZMVB months, 12 when
            // ZMVB is 0; this still holds when MVMT runs.
            LZZ = 1;
            if (ZMVB == 0) {
                ZMVB = 12;
            }
            // SONSTB of zero clears all its results without any recomputation.
            if (SONSTB.CompareTo(new decimal(0)) == 0) {
                VKVSONST = new decimal(0);
                LSTSO = new decimal(0);
                STS = new decimal(0);
                SOLZS = new decimal(0);
                BKS = new decimal(0);
            }
            else {
                // MOSONST yields LSTOSO without SONSTB; VKV is taken before and after the run with
                // SONSTB, so VKVSONST holds the increase.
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
                // The difference in hundredths is scaled by f and rounded down to whole units,
                // then floored at zero. Example LSTSO 512345, LSTOSO 400000, f 1: 112345 becomes
                // 112300.
                STS = Math.Floor((LSTSO - LSTOSO) * f / ZAHL100) * ZAHL100;
                if (STS.CompareTo(new decimal(0)) == -1) {
                    STS = new decimal(0);
                }
                // SOLZS is 5.5 % of STS rounded down; BKS copies STS when R is above 0.
                SOLZS = Math.Floor(STS * 0.055M);
                if (R > 0) {
                    BKS = STS;
                }
                else {
                    BKS = 0;
                }
            }

        }

        private void MVMT() {
            // Negative VKAPA counts as zero; with no VMT or VKAPA all three results are zero.
            if (VKAPA.CompareTo(new decimal(0)) == -1) {
                VKAPA = new decimal(0);
            }
            if ((VMT + VKAPA).CompareTo(new decimal(0)) == 1) {
                // LST1 is the tax without VMT and VKAPA: LSTSO if MSONST produced one, otherwise a
                // fresh MOSONST run.
                if (LSTSO.CompareTo(new decimal(0)) == 0) {
                    MOSONST();
                    LST1 = LSTOSO;
                }
                else {
                    LST1 = LSTSO;
                }
                // LST3 taxes VMT and VKAPA as ordinary pay; KENNVMT 2 makes MRE4ABZ inside
                // MRE4SONST subtract ENTSCH from ZRE4VP.
                VBEZBSO = STERBE + VKAPA;
                ZRE4J = MathUtilsJN.roundOff((JRE4 + SONSTB + VMT + VKAPA) / ZAHL100);
                ZVBEZJ = MathUtilsJN.roundOff((JVBEZ + VBS + VKAPA) / ZAHL100);
                KENNVMT = 2;
                MRE4SONST();
                MLSTJAHR();
                LST3 = ST * ZAHL100;
                // MRE4ABZ restores ZRE4VP after the previous UPEVP capped it; the run with KENNVMT
                // 1 then applies the fifth rule to give LST2.
                MRE4ABZ();
                ZRE4VP = ZRE4VP - JRE4ENT / ZAHL100 - SONSTENT / ZAHL100;
                KENNVMT = 1;
                MLSTJAHR();
                LST2 = ST * ZAHL100;
                // STV is the smaller of the two increases over LST1, floored at zero and otherwise
                // rounded down to whole units after f.
                STV = LST2 - LST1;
                LST3 = LST3 - LST1;
                if (LST3.CompareTo(STV) == -1) {
                    STV = LST3;
                }
                if (STV.CompareTo(new decimal(0)) == -1) {
                    STV = new decimal(0);
                }
                else {
                    STV = Math.Floor(STV * f / ZAHL100) * ZAHL100;
                }
                SOLZV = Math.Floor(STV * 0.055M);
                if (R > 0) {
                    BKV = STV;
                }
                else {
                    BKV = 0;
                }
            }
            else {
                STV = new decimal(0);
                SOLZV = new decimal(0);
                BKV = new decimal(0);
            }
        }

        private void MOSONST() {
            // Yearly tax without SONSTB, VMT or VKAPA, from the J amounts, stored in hundredths as
            // LSTOSO; JRE4ENT is taken off ZRE4VP before MZTABFB and MLSTJAHR use it.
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

        private void MRE4SONST() {
            // FVB and FVBZ are replaced by FVBSO and FVBZSO after MRE4, so MRE4ABZ and MZTABFB use
            // the amounts that count VBEZBSO; both JRE4ENT and SONSTENT reduce ZRE4VP.
            MRE4();
            FVB = FVBSO;
            MRE4ABZ();
            ZRE4VP = ZRE4VP - JRE4ENT / ZAHL100 - SONSTENT / ZAHL100;
            FVBZ = FVBZSO;
            MZTABFB();
        }

        private void UPTAB14() {
            // Tariff on X in whole units, rounded down and multiplied by KZTAB: 0 up to 8354, then
            // two quadratic zones starting at 8354 and 13469, then 42 % minus 8239 below 250731,
            // and 45 % minus 15761 beyond.
            if ((X.CompareTo(new decimal( 8354 + 1)) == -1)) {
                ST = 0;
            }
            else if ((X.CompareTo( new decimal (13469 + 1))) == -1) {

                // Example X 10354: Y 0.2, (194.916 + 1400) * 0.2 = 318.9832, so ST 318.
                Y = MathUtilsJN.roundOff((X - new decimal( 8354)) / new decimal( 10000), 6);
                RW = Y * 974.58M;
                RW = RW + new decimal(1400);
                ST = Math.Floor(RW * Y);
            }
            else if (X.CompareTo(new decimal(52882)) == -1) {

                // Example X 23469: Y 1, 228.74 + 2397 + 971 = 3596.74, so ST 3596.
                Y = MathUtilsJN.roundOff((X - new decimal(13469)) / new decimal(10000), 6);
                RW = Y * 228.74M;
                RW = RW + new decimal(2397);
                RW = RW * Y;
                ST = Math.Floor(RW + new decimal(971));
            }
            else if (X.CompareTo(new decimal(250731)) == -1) {
                // Example X 52882: 22210.44 - 8239 = 13971.44, so ST 13971.
                ST = Math.Floor(X * 0.42M - new decimal(8239));
            }
            else {
                ST = Math.Floor(X * 0.45M - new decimal(15761));
            }
            ST = ST * KZTAB;
        }

        // Mapping auf die "internen" Variablen

        public void mapInput() {
            // Copies every input value into a field; calculate calls it first because all steps
            // read only these fields.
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

        // Mapping von den "internen" Variablen auf den Output (vor allem die Kap IV Variablen Kap. IV.5

        public void mapOutput() {
            // Hands the eleven period and extra-payment results, all in hundredths, to the output.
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
