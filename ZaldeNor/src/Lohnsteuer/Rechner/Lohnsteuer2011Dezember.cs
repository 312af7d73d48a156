/*
 * Computes the wage tax, solidarity surcharge and church tax base for one pay period, plus the
 * extra tax on a one-off payment and on multi-year pay. Period amounts in cents are annualised in
 * euros. Pension and age relief, allowances and provision lump sums are subtracted, and the result
 * goes through a piecewise tariff and is split back into a period share in cents. The one-off and
 * multi-year figures are each the difference between two annual calculations, one with the extra
 * pay and one without. Every step passes data through shared instance fields, so calculate must
 * run mapInput first, the steps in its fixed order, and mapOutput last.
 */
using System;
using EvraRia.Util;
using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;

namespace ZaldeNor.Lohnsteuer.Rechner
{
    /// <summary>
    /// Computes annual wage tax, solidarity surcharge and church tax bases for one employee. Money
    /// inputs arrive in cents and are converted to euros, and the results are converted back to
    /// cents. All working values are instance fields that the steps overwrite, so every step reads
    /// whatever the previous step left behind.
    /// </summary>
    public sealed class Lohnsteuer2011Dezember : BaseCalculator
    {

        private const decimal ZAHL0 = 0m;
        private const decimal ZAHL1 = 1m;
        private const decimal ZAHL2 = 2m;
        private const decimal ZAHL3 = 3m;
        private const decimal ZAHL4 = 4m;
        private const decimal ZAHL5 = 5m;
        private const decimal ZAHL6 = 6m;
        private const decimal ZAHL7 = 7m;
        private const decimal ZAHL8 = 8m;
        private const decimal ZAHL9 = 9m;
        private const decimal ZAHL10 = 10m;
        private const decimal ZAHL11 = 11m;
        private const decimal ZAHL12 = 12m;
        private const decimal ZAHL100 = 100m;
        private const decimal ZAHL360 = 360m;
        private const decimal ZAHL500 = 500m;
        private const decimal ZAHL700 = 700m;
        /// <summary>
        /// Defaults that mapInput overwrites. When af is 0, MRE4JL resets f to 1. Otherwise f
        /// scales each annual tax result before it is floored.
        /// </summary>
        private int af = 1;
        private int AJAHR;
        private int ALTER1;
        private decimal ENTSCH;
        private decimal f = 1.0m;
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
        /// Cap on the pension provision base that UPEVP applies when KRV is 1. When KRV is 0 it
        /// applies a separate literal cap.
        /// </summary>
        private readonly decimal RENTBEMESSUNGSGR_OST_2011 = 57600;
        private decimal RENTBEMESSUNGSGR_WEST = 66000;
        /// <summary>
        /// Rate for the pension relief, indexed by J from MRE4. J always lies between 1 and 36, so
        /// element 0 is never read.
        /// </summary>
        private readonly decimal[] TAB1 = {.0m, .4m, .384m, .368m, .352m, .336m, .32m, .304m, .288m, .272m,
        .256m, .24m, .224m, .208m, .192m, .176m, .16m, .152m, .144m, .136m, .128m, .12m, .112m, .104m,
        .096m, .088m, .08m, .072m, .064m, .056m, .048m, .04m, .032m, .024m, .016m, .008m, .0m};
        /// <summary>
        /// Euro cap on the pension relief FVB and FVBSO, indexed by J.
        /// </summary>
        private readonly decimal[] TAB2 = {0, 3000m, 2880m, 2760m, 2640m, 2520m,
        2400m, 2280m, 2160m, 2040m, 1920m, 1800m, 1680m, 1560m, 1440m, 1320m, 1200m, 1140m, 1080m, 1020m, 960m,
        900m, 840m, 780m, 720m, 660m, 600m, 540m, 480m, 420m, 360m, 300m, 240m, 180m, 120m, 60m, 0m};
        /// <summary>
        /// Euro cap on the pension supplement FVBZ and FVBZSO, indexed by J.
        /// </summary>
        private readonly decimal[] TAB3 = {0, 900m, 864m, 828m, 792m, 756m,
        720m, 684m, 648m, 612m, 576m, 540m, 504m, 468m, 432m, 396m, 360m, 342m, 324m, 306m, 288m, 270m, 252m,
        234m, 216m, 198m, 180m, 162m, 144m, 126m, 108m, 90m, 72m, 54m, 36m, 18m, 0m};
        /// <summary>
        /// Rate for the age relief, indexed by K from MRE4ALTE, which also lies between 1 and 36.
        /// </summary>
        private readonly decimal[] TAB4 = {.0m, .4m, .384m, .368m, .352m, .336m, .32m, .304m, .288m, .272m,
        .256m, .24m, .224m, .208m, .192m, .176m, .16m, .152m, .144m, .136m, .128m, .12m, .112m, .104m,
        .096m, .088m, .08m, .072m, .064m, .056m, .048m, .04m, .032m, .024m, .016m, .008m, .0m};
        /// <summary>
        /// Euro cap on the age relief ALTE, indexed by K.
        /// </summary>
        private readonly decimal[] TAB5 = {0, 1900m, 1824m, 1748m, 1672m, 1596m,
        1520m, 1444m, 1368m, 1292m, 1216m, 1140m, 1064m, 988m, 912m, 836m, 760m, 722m, 684m, 646m, 608m, 570m,
        532m, 494m, 456m, 418m, 380m, 342m, 304m, 266m, 228m, 190m, 152m, 114m, 76m, 38m, 0m};
        private decimal zveEkSt;
        private decimal zveGemeinsam;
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
        private decimal KVSATZAG;
        private decimal KVSATZAN;
        private int KZTAB;
        private decimal LSTJAHR;
        private decimal LST1;
        private decimal LST2;
        private decimal LST3;
        private decimal LSTOSO;
        private decimal LSTSO;
        private decimal MIST;
        private decimal PVSATZAG;
        private decimal PVSATZAN;
        private decimal RW;
        private decimal SAP;
        private decimal SOLZFREI;
        private decimal SOLZJ;
        private decimal SOLZMIN;
        private decimal ST;
        private decimal ST1;
        private decimal ST2;
        private decimal STOVMT;
        private decimal VBEZB;
        private decimal VBEZBSO;
        private decimal VHB;
        private decimal VSP;
        private decimal VSPN;
        private readonly decimal VSPMAX1;
        private readonly decimal VSPMAX2;
        private readonly decimal VSPO;
        private decimal VSPREST;
        private decimal VSPVOR;
        private decimal VSP1;
        private decimal VSP2;
        private decimal VSPKURZ;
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

        public Lohnsteuer2011Dezember(ILohnsteuerInput input, ILohnsteuerOutput output)
            : base(input, output)
        {
        }

        /**
    * calculate.
    */

        public override void calculate()
        {
            // The call order is fixed. Each step reads fields set by the one before it, and MSONST
            // and MVMT overwrite ZRE4J, ZVBEZJ and LZZ.
            mapInput();
            // Turns the period inputs into annual euros. Every later step reads ZRE4J, ZVBEZJ,
            // JLFREIB and JLHINZU.
            MRE4JL();
            // Clears the death-benefit base and the multi-year mode before the regular
            // calculation. These may still hold values that MSONST or MVMT set in an earlier
            // calculate on this instance.
            VBEZBSO = ZAHL0;
            KENNVMT = 0;
            // Works out the pension and age relief. MRE4ABZ then subtracts it, and MZTABFB adds
            // the allowances that depend on the reduced figures.
            MRE4();
            MRE4ABZ();
            MZTABFB();
            MLSTJAHR();
            // ST is the annual tax in euros and f is the factor from the input. Multiplying by 100
            // gives cents, for example 1234 euros becomes JW 123400.
            LSTJAHR = Math.Floor(ST*f);
            JW = LSTJAHR*100m;
            // Splits the annual tax JW in cents into the period share ANTEIL1.
            UPANTEIL();
            // The period wage tax is taken before the child allowance is added below, so KFB
            // affects only the solidarity and church tax base JBMG.
            LSTLZZ = ANTEIL1;
            if (ZKF.CompareTo(ZAHL0) == 1)
            {
                // This adds the child allowance to the table allowances and recomputes the tax.
                // LSTJAHR keeps the value computed without it.
                ZTABFB = MathUtilsJN.roundOff(ZTABFB + KFB);
                // MRE4ABZ is run again only to rebuild ZRE4VP, because UPEVP in the first MLSTJAHR
                // capped it in place. ZRE4 comes out the same, since its inputs did not change.
                MRE4ABZ();
                MLSTJAHR();
                JBMG = Math.Floor(ST*f);
            }
            else
            {
                JBMG = LSTJAHR;
            }
            // The surcharge and church base use JBMG. MSONST and MVMT then reuse the relief steps
            // with their own annual figures, so they must come after the period results are set.
            MSOLZ();
            MSONST();
            MVMT();
            mapOutput();
        }

        /**
    * UPANP12.
    */

        private void UPANP12()
        {
            if (LZZ == 1)
            {
                if ((ZRE4 - ZVBEZ).CompareTo((1000m)) == -1)
                {
                    ANP = Math.Ceiling(ANP + ZRE4 - ZVBEZ);
                }
                else
                {
                    ANP = ANP + 1000m;
                }
            }
            else
            {
                if ((ZRE4 - ZVBEZ).CompareTo((1880m)) == -1)
                {
                    ANP = Math.Ceiling(ANP + ZRE4 - ZVBEZ);
                }
                else
                {
                    ANP = ANP + 1880m;
                }
            }
        }

        /**
    * MRE4JL.
    */

        private void MRE4JL()
        {
            // Converts cents to annual euros. LZZ 1 divides by 100 only, LZZ 2 multiplies by 12,
            // LZZ 3 by 360/7, and any other value by 360. For example, RE4 300000 with LZZ 2 gives
            // 36000, and RE4 70000 with LZZ 3 gives 70000*360/700 = 36000.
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
            // With af set to 0, the factor is forced to 1 and the input F is ignored.
            if (af == 0)
            {
                f = ZAHL1;
            }
        }

        /**
    * MRE4.
    */

        private void MRE4()
        {
            // Without pensions there is no pension relief of any kind. MRE4ALTE still runs below.
            if (ZVBEZJ.CompareTo(ZAHL0) == 0)
            {
                FVBZ = ZAHL0;
                FVB = ZAHL0;
                FVBZSO = ZAHL0;
                FVBSO = ZAHL0;
            }
            else
            {
                // Maps the pension start year to a table index from 1 to 36. Before 2006 the index
                // is 1, from 2040 it is 36, and for example 2011 gives 7.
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
                if (LZZ == 1)
                {
                    // For an annual calculation the monthly pension counts only for the ZMVB
                    // months paid, and the caps are prorated by ZMVB/12.
                    VBEZB = VBEZM * ZMVB + VBEZS;
                    // With J 7 and ZMVB 6, HFVB is 2280/12*6 = 1140 and FVBZ is ceil(684/12*6) =
                    // 342.
                    HFVB = TAB2[J]/ZAHL12 * ZMVB;
                    FVBZ = Math.Ceiling(TAB3[J]/ZAHL12 * ZMVB);
                }
                else
                {
                    VBEZB = MathUtilsJN.roundOff(VBEZM * ZAHL12 + VBEZS);
                    HFVB = TAB2[J];
                    FVBZ = TAB3[J];
                }
                // FVB is the index's percentage of the pension basis, capped at HFVB. VBEZB is in
                // cents, hence the division by 100.
                FVB = MathUtilsJN.roundUp(VBEZB*TAB1[J]/ZAHL100);
                if (FVB.CompareTo(HFVB) == 1)
                {
                    FVB = HFVB;
                }
                // Adds the rate on the death-benefit base VBEZBSO to FVB. That base is 0 in the
                // regular run and STERBE in the one-off runs. The cap is the full-year table
                // value, not a prorated one.
                FVBSO = MathUtilsJN.roundUp(FVB + VBEZBSO*TAB1[J]/ZAHL100);
                if (FVBSO.CompareTo(TAB2[J]) == 1)
                {
                    FVBSO = TAB2[J];
                }
                // FVBZSO may not exceed the pension remaining after FVBSO, and it may not exceed
                // the table maximum.
                HFVBZSO = MathUtilsJN.roundOff((VBEZB + VBEZBSO)/ZAHL100 - FVBSO);
                FVBZSO = Math.Ceiling(FVBZ + VBEZBSO/ZAHL100);
                if (FVBZSO.CompareTo(HFVBZSO) == 1)
                {
                    FVBZSO = Math.Ceiling(HFVBZSO);
                }
                if (FVBZSO.CompareTo(TAB3[J]) == 1)
                {
                    FVBZSO = TAB3[J];
                }
                // The supplement FVBZ may not exceed the pension left after FVB.
                HFVBZ = MathUtilsJN.roundOff(VBEZB/ZAHL100 - FVB);
                if (FVBZ.CompareTo(HFVBZ) == 1)
                {
                    FVBZ = Math.Ceiling(HFVBZ);
                }
            }
            MRE4ALTE();
        }

        /**
    * MRE4ALTE.
    */

        private void MRE4ALTE()
        {
            // ALTER1 of 0 means no age relief. ALTE must still be cleared here because MRE4ABZ
            // always subtracts it.
            if (ALTER1 == 0)
            {
                ALTE = ZAHL0;
            }
            else
            {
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
                // Only wage that is not pension earns age relief. With K 7 and BMG 10000, the
                // relief is 10000*0.304 = 3040, capped at TAB5[7] = 1444.
                BMG = ZRE4J - ZVBEZJ;
                ALTE = Math.Ceiling(BMG*TAB4[K]);
                HBALTE = TAB5[K];
                if (ALTE.CompareTo(HBALTE) == 1)
                {
                    ALTE = HBALTE;
                }
            }
        }

        /**
    * MRE4ABZ.
    */

        private void MRE4ABZ()
        {
            // Taxable annual wage after the pension relief, the age relief and the annual free and
            // added amounts, never below 0.
            ZRE4 = MathUtilsJN.roundOff(ZRE4J - FVB - ALTE - JLFREIB + JLHINZU);
            if (ZRE4.CompareTo(ZAHL0) == -1)
            {
                ZRE4 = ZAHL0;
            }
            // The provision base starts from the unreduced annual wage. UPEVP and MVSP then cap it
            // in place, so every caller that needs it fresh must run this method again.
            ZRE4VP = ZRE4J;
            if (KENNVMT == 2)
            {
                // When KENNVMT is 2, the compensation ENTSCH is excluded from the provision base.
                ZRE4VP = MathUtilsJN.roundOff(ZRE4VP - ENTSCH/ZAHL100);
            }
            // Pension net of its relief, never below 0. MZTABFB reads it to limit the supplement
            // and the lump sums.
            ZVBEZ = MathUtilsJN.roundOff(ZVBEZJ - FVB);
            if (ZVBEZ.CompareTo(ZAHL0) == -1)
            {
                ZVBEZ = ZAHL0;
            }
        }

        /**
    * MZTABFB.
    */

        private void MZTABFB()
        {
            // ANP is rebuilt on each call, because UPANP12 adds to it.
            ANP = ZAHL0;
            if (ZVBEZ.CompareTo(ZAHL0) >= 0 && ZVBEZ.CompareTo(FVBZ) == -1)
            {
                // The pension supplement cannot exceed the pension itself. It is truncated to
                // whole euros.
                FVBZ = (long) ZVBEZ;
            }
            // Tax classes 6 and above get no lump sums and no pension supplement.
            if (STKL < 6)
            {
                if (ZVBEZ.CompareTo(ZAHL0) == 1)
                {
                    // The pension lump sum is what remains of the pension after FVBZ, at most 102.
                    if ((ZVBEZ - FVBZ).CompareTo(102m) == -1)
                    {
                        ANP = Math.Ceiling(ZVBEZ - FVBZ);
                    }
                    else
                    {
                        ANP = 102m;
                    }
                }
            }
            else
            {
                FVBZ = ZAHL0;
                FVBZSO = ZAHL0;
            }
            // The employee lump sum is added only when there is wage beyond the pension.
            if (STKL < 6 && ZRE4.CompareTo(ZVBEZ) == 1)
            {
                UPANP12();
            }
            // Class 3 uses the splitting divisor 2. The child allowance per child is 7008, or 3504
            // in class 4. For example, ZKF 1.5 in class 1 gives KFB 10512.
            KZTAB = 1;
            if (STKL == 1)
            {
                SAP = 36m;
                KFB = Math.Floor(ZKF*(7008m));
            }
            else if (STKL == 2)
            {
                EFA = 1308m;
                SAP = 36m;
                KFB = Math.Floor(ZKF*(7008m));
            }
            else if (STKL == 3)
            {
                KZTAB = 2;
                SAP = 36m;
                KFB = Math.Floor(ZKF*(7008m));
            }
            else if (STKL == 4)
            {
                SAP = 36m;
                KFB = Math.Floor(ZKF*(3504m));
            }
            else if (STKL == 5)
            {
                SAP = 36m;
                KFB = ZAHL0;
            }
            else
            {
                KFB = ZAHL0;
            }
            // EFA is never reset here, so it keeps the class 2 value set by an earlier call on
            // this instance.
            ZTABFB = MathUtilsJN.roundOff(EFA + ANP + SAP + FVBZ);
        }

        /**
    * MLSTJAHR.
    */

        private void MLSTJAHR()
        {
            // Must run first, because it sets VSP, which both branches subtract.
            UPEVP();
            if (KENNVMT != 1)
            {
                ZVE = MathUtilsJN.roundOff(ZRE4 - ZTABFB - VSP);
                UPMLST();
            }
            else
            {
                // Only KENNVMT 1 selects the one-fifth method. The multi-year pay VMT and the
                // capital payment VKAPA are in cents and are taken out of the base here.
                ZVE = MathUtilsJN.roundOff(ZRE4 - ZTABFB - VSP - VMT/ZAHL100 - VKAPA/ZAHL100);
                if (ZVE.CompareTo(ZAHL0) == -1)
                {
                    // If income without those payments is negative, a fifth of the whole sum is
                    // taxed, and the result is multiplied by 5.
                    ZVE = MathUtilsJN.roundOff((ZVE + VMT/ZAHL100 + VKAPA/ZAHL100)/ZAHL5);
                    // For example, ZVE -1000 with VMT+VKAPA of 5000 euros gives (−1000+5000)/5 =
                    // 800 as the income taxed.
                    UPMLST();
                    ST = Math.Floor(ST*ZAHL5);
                }
                else
                {
                    UPMLST();
                    STOVMT = ST;
                    // Taxes the base plus one fifth of the extra pay and multiplies the increase
                    // by 5. For example, ST 1000 without the extra and 1100 with it gives
                    // floor(100*5 + 1000) = 1500.
                    ZVE = MathUtilsJN.roundOff(ZVE + (VMT + VKAPA)/ZAHL500);
                    UPMLST();
                    ST = Math.Floor((ST - STOVMT)*ZAHL5 + STOVMT);
                }
            }
        }

        /**
    * UPMLST.
    */

        private void UPMLST()
        {
            // An income below 1 is treated as 0.
            if (ZVE.CompareTo(ZAHL1) == -1)
            {
                ZVE = ZAHL0;
                X = ZAHL0;
            }
            else
            {
                // In class 3, KZTAB is 2, so the tariff sees half the income and UPTAB10 doubles
                // the tax again. For example, ZVE 40001 gives X 20000.
                X = Math.Floor(ZVE/KZTAB);
            }
            // Classes 1 to 4 use the tariff directly. Classes 5 and 6 go through MST5_6.
            if (STKL < 5)
            {
                UPTAB10();
            }
            else
            {
                MST5_6();
            }
        }

        /**
    * UPEVP.
    */

        private void UPEVP()
        {
            // A KRV above 1 means no pension insurance part.
            if (KRV > 1)
            {
                VSP1 = ZAHL0;
            }
            else
            {
                // KRV 0 caps the base at 66000, and KRV 1 caps it at the lower field value. The
                // capped ZRE4VP stays in the field and is also what MVSP reads.
                if (KRV == 0)
                {
                    if (ZRE4VP.CompareTo((66000m)) == 1)
                    {
                        ZRE4VP = 66000m;
                    }
                }
                else if (ZRE4VP.CompareTo(RENTBEMESSUNGSGR_OST_2011) == 1)
                {
                    ZRE4VP = RENTBEMESSUNGSGR_OST_2011;
                }
                // The pension part is 44 percent of the capped wage times 9.95 percent. For
                // example, 66000 gives 29040, which gives 2889.48.
                VSP1 = MathUtilsJN.roundOff(ZRE4VP*0.44m);
                VSP1 = MathUtilsJN.roundOff(VSP1*0.0995m);
            }
            // The other part is 12 percent of the wage, capped at 3000 in class 3 and 1900
            // otherwise.
            VSP2 = MathUtilsJN.roundOff(ZRE4VP*0.12m);
            if (STKL == 3)
            {
                VHB = 3000m;
            }
            else
            {
                VHB = 1900m;
            }
            if (VSP2.CompareTo(VHB) == 1)
            {
                VSP2 = VHB;
            }
            // VSPN is the first candidate. MVSP computes the second into VSP, and the larger of
            // the two is kept.
            VSPN = Math.Ceiling(VSP1 + VSP2);
            MVSP();
            if (VSPN.CompareTo(VSP) == 1)
            {
                VSP = MathUtilsJN.roundOff(VSPN);
            }
        }

        /**
    * MVSP.
    */

        private void MVSP()
        {
            // Applies a further, lower cap on the same in-place base. It limits both the health
            // rates below and every later read of ZRE4VP until MRE4ABZ resets it.
            if (ZRE4VP.CompareTo(44550m) == 1)
            {
                ZRE4VP = 44550m;
            }
            // PKV above 0 uses the private premium PKPV, a monthly amount in cents annualised
            // here. When PKV is 2, the employer share rates are subtracted.
            if (PKV > 0)
            {
                if (STKL == 6)
                {
                    VSP = ZAHL0;
                }
                else
                {
                    // PKPV in cents is turned into an annual euro amount. For example, PKPV 30000
                    // gives 3600. In class 6 the private premium counts as 0.
                    VSP = PKPV*12m/ZAHL100;
                    if (PKV == 2)
                    {
                        KVSATZAG = 0.07m;
                        if (PVS == 1)
                        {
                            PVSATZAG = 0.00475m;
                        }
                        else
                        {
                            PVSATZAG = 0.00975m;
                        }
                        VSP = MathUtilsJN.roundOff(VSP - ZRE4VP*(KVSATZAG + PVSATZAG));
                    }
                }
            }
            else
            {
                // With PVS and PVZ both 0, the statutory rate is 0.079 + 0.00975. For example,
                // ZRE4VP 40000 gives 3550 before VSP1 is added.
                KVSATZAN = 0.079m;
                if (PVS == 1)
                {
                    PVSATZAN = 0.01475m;
                }
                else
                {
                    PVSATZAN = 0.00975m;
                }
                if (PVZ == 1)
                {
                    PVSATZAN = PVSATZAN + 0.0025m;
                }
                VSP = MathUtilsJN.roundOff(ZRE4VP*(KVSATZAN + PVSATZAN));
            }
            // Rounds up after adding the pension part VSP1.
            VSP = Math.Ceiling(VSP + VSP1);
        }

        /**
    * UMVSP.
    */

        private void UMVSP()
        {
            VSPVOR = MathUtilsJN.roundOff(VSPVOR - ZRE4VP*0.16m);
            if (VSPVOR.CompareTo(ZAHL0) == -1)
            {
                VSPVOR = ZAHL0;
            }
            if (VSPO.CompareTo(VSPVOR) == 1)
            {
                VSP = VSPVOR;
                VSPREST = VSPO - VSPVOR;
                if (VSPREST.CompareTo(VSPMAX1) == 1)
                {
                    VSP = VSP + VSPMAX1;
                    VSPREST = MathUtilsJN.roundUp((VSPREST - VSPMAX1)/ZAHL2);
                    if (VSPREST.CompareTo(VSPMAX2) == 1)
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

        /**
    * MST5_6.
    */

        private void MST5_6()
        {
            // UP5_6 overwrites X, so the income from UPMLST is kept in ZZX for the comparisons
            // below.
            ZZX = X;
            // Above 26441 the tax at 26441 is extended linearly at 42 percent. For example, ZZX
            // 30000 adds floor of 3559*0.42, which is 1494.78 before flooring. Above 200584 a
            // fixed amount is added instead, and the excess is taxed at 45 percent.
            if (ZZX.CompareTo((26441m)) == 1)
            {
                ZX = 26441m;
                UP5_6();
                if (ZZX.CompareTo((200584m)) == 1)
                {
                    ST = Math.Floor(ST + 73140.06m);
                    ST = Math.Floor(ST + (ZZX - 200584m)*.45m);
                }
                else
                {
                    ST = Math.Floor(ST + (ZZX - 26441m)*.42m);
                }
            }
            else
            {
                ZX = ZZX;
                UP5_6();
                // Between 9429 and 26441 the result is the smaller of UP5_6 on the full income and
                // UP5_6 at 9429 plus 42 percent of the excess.
                if (ZZX.CompareTo(9429) == 1)
                {
                    VERGL = ST;
                    ZX = 9429;
                    UP5_6();
                    HOCH = Math.Floor(ST + (ZZX - 9429)*.42m);
                    if (HOCH.CompareTo(VERGL) == -1)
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

        /**
    * UP5_6.
    */

        private void UP5_6()
        {
            // Runs the ordinary tariff at 1.25 and at 0.75 times ZX and doubles the difference.
            // For example, ZX 10000 gives UPTAB10 at 12500, which is 813, and at 7500, which is 0,
            // so DIFF is 1626. That exceeds MIST 1400, so ST is 1626. The result is never below 14
            // percent of ZX.
            X = MathUtilsJN.roundOff(ZX*1.25m);
            UPTAB10();
            ST1 = ST;
            X = MathUtilsJN.roundOff(ZX*.75m);
            UPTAB10();
            ST2 = ST;
            DIFF = (ST1 - ST2)*2;
            MIST = Math.Floor(ZX*.14m);
            if (MIST.CompareTo(DIFF) == 1)
            {
                ST = MIST;
            }
            else
            {
                ST = DIFF;
            }
        }

        /**
    * MSOLZ.
    */

        private void MSOLZ()
        {
            // The exemption limit doubles in class 3. Up to that limit the period surcharge is 0.
            SOLZFREI = 972m*KZTAB;
            if (JBMG.CompareTo(SOLZFREI) == 1)
            {
                // The surcharge is 5.5 percent of JBMG but no more than 20 percent of the excess
                // over SOLZFREI. For example, JBMG 1000 in class 1 gives SOLZJ 55 against SOLZMIN
                // from 28*0.2 = 5.6, so the lower value wins.
                SOLZJ = MathUtilsJN.roundOff(JBMG*.055m);
                SOLZMIN = MathUtilsJN.roundOff((JBMG - SOLZFREI)*0.2m);
                if (SOLZMIN.CompareTo(SOLZJ) == -1)
                {
                    SOLZJ = SOLZMIN;
                }
                // Converted to cents before being split per period.
                JW = Math.Floor(SOLZJ*ZAHL100);
                UPANTEIL();
                SOLZLZZ = ANTEIL1;
            }
            else
            {
                SOLZLZZ = ZAHL0;
            }
            // BK is the church tax base and is filled only when R is above 0.
            if (R > 0)
            {
                // The church base is JBMG converted to cents and split per period like the tax.
                JW = JBMG*100m;
                UPANTEIL();
                BK = ANTEIL1;
            }
            else
            {
                BK = ZAHL0;
            }
        }

        /**
    * UPANTEIL.
    */

        private void UPANTEIL()
        {
            // The annual amount JW in cents is divided by the period factor. ANTEIL1 rounds down
            // and ANTEIL2 rounds up. For example, JW 100000 with LZZ 2 gives 8333 and 8334.
            // Callers here read only ANTEIL1.
            if (LZZ == 1)
            {
                ANTEIL1 = JW;
                ANTEIL2 = JW;
            }
            else if (LZZ == 2)
            {
                ANTEIL1 = Math.Floor(JW/ZAHL12);
                ANTEIL2 = Math.Ceiling(JW/ZAHL12);
            }
            else if (LZZ == 3)
            {
                ANTEIL1 = Math.Floor(JW*ZAHL7/ZAHL360);
                ANTEIL2 = Math.Ceiling(JW*ZAHL7/ZAHL360);
            }
            else
            {
                ANTEIL1 = Math.Floor(JW/ZAHL360);
                ANTEIL2 = Math.Ceiling(JW/ZAHL360);
            }
        }

        /**
    * MSONST.
    */

        private void MSONST()
        {
            // From here on the figures are annual, so LZZ is forced to 1. A ZMVB of 0 is treated
            // as 12 months.
            LZZ = 1;
            if (ZMVB == 0)
            {
                ZMVB = 12;
            }
            if (SONSTB.CompareTo(ZAHL0) == 0)
            {
                LSTSO = ZAHL0;
                STS = ZAHL0;
                SOLZS = ZAHL0;
                BKS = ZAHL0;
            }
            else
            {
                // LSTOSO is the tax without the one-off payment. The tax with it is computed next,
                // and STS is the difference.
                MOSONST();
                // The annual wage and pensions including the one-off payment SONSTB and the
                // pension one-off VBS, converted from cents to euros.
                ZRE4J = MathUtilsJN.roundOff((JRE4 + SONSTB)/ZAHL100);
                ZVBEZJ = MathUtilsJN.roundOff((JVBEZ + VBS)/ZAHL100);
                // The death benefit enters the relief calculation only through VBEZBSO, which MRE4
                // turns into FVBSO and FVBZSO.
                VBEZBSO = STERBE;
                MRE4SONST();
                MLSTJAHR();
                LSTSO = ST*ZAHL100;
                // The result is in cents, a multiple of 100, and clamped at 0.
                STS = Math.Floor((LSTSO - LSTOSO)*f/ZAHL100)*ZAHL100;
                if (STS.CompareTo(ZAHL0) == -1)
                {
                    STS = ZAHL0;
                }
                SOLZS = Math.Floor(STS*.055m);
                if (R > 0)
                {
                    BKS = STS;
                }
                else
                {
                    BKS = ZAHL0;
                }
            }
        }

        /**
    * MVMT.
    */

        private void MVMT()
        {
            // A negative capital payment is treated as 0 before the test and the sums below.
            if (VKAPA.CompareTo(ZAHL0) == -1)
            {
                VKAPA = ZAHL0;
            }
            if ((VMT + VKAPA).CompareTo(ZAHL0) == 1)
            {
                // LST1 is the baseline tax, which is the one-off result if there was one and
                // otherwise a fresh calculation without it.
                if (LSTSO.CompareTo(ZAHL0) == 0)
                {
                    MOSONST();
                    LST1 = LSTOSO;
                }
                else
                {
                    LST1 = LSTSO;
                }
                // The capital payment counts both as pay and as pension, so it receives pension
                // relief as part of the death-benefit base.
                VBEZBSO = STERBE + VKAPA;
                ZRE4J = MathUtilsJN.roundOff((JRE4 + SONSTB + VMT + VKAPA)/ZAHL100);
                ZVBEZJ = MathUtilsJN.roundOff((JVBEZ + VBS + VKAPA)/ZAHL100);
                // KENNVMT 2 makes MRE4ABZ take ENTSCH out of the provision base. The first
                // MLSTJAHR still taxes everything normally, because only KENNVMT 1 selects the
                // one-fifth method.
                KENNVMT = 2;
                // LST3 is the tax with everything taxed normally, and LST2 is the tax under the
                // one-fifth method. STV is the smaller increase over LST1.
                MRE4SONST();
                MLSTJAHR();
                LST3 = ST*ZAHL100;
                // Rebuilds ZRE4 and ZRE4VP, which UPEVP capped in place during the previous
                // MLSTJAHR. FVB still holds FVBSO from MRE4SONST, and the same deductions are
                // applied again.
                MRE4ABZ();
                ZRE4VP = ZRE4VP - JRE4ENT/ZAHL100 - SONSTENT/ZAHL100;
                // Switches MLSTJAHR to the one-fifth method for LST2. KENNVMT keeps this value
                // until the next calculate clears it.
                KENNVMT = 1;
                MLSTJAHR();
                LST2 = ST*ZAHL100;
                STV = LST2 - LST1;
                LST3 = LST3 - LST1;
                if (LST3.CompareTo(STV) == -1)
                {
                    STV = LST3;
                }
                if (STV.CompareTo(ZAHL0) == -1)
                {
                    STV = ZAHL0;
                }
                else
                {
                    // The increase is scaled by f and rounded down to whole euros, kept in cents.
                    // For example, 12345 with f 1 gives 12300.
                    STV = Math.Floor(STV*f/ZAHL100)*ZAHL100;
                }
                SOLZV = Math.Floor(STV*.055m);
                if (R > 0)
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

        /**
    * MOSONST.
    */

        private void MOSONST()
        {
            // Rebuilds the annual figures from the yearly inputs without the one-off payment, then
            // runs the whole relief, allowance and tariff chain again. The result lands in LSTOSO
            // in cents, and both MSONST and MVMT use it as the baseline.
            ZRE4J = MathUtilsJN.roundOff(JRE4/ZAHL100);
            ZVBEZJ = MathUtilsJN.roundOff(JVBEZ/ZAHL100);
            JLFREIB = MathUtilsJN.roundOff(JFREIB/ZAHL100);
            JLHINZU = MathUtilsJN.roundOff(JHINZU/ZAHL100);
            MRE4();
            MRE4ABZ();
            // Only the compensation JRE4ENT is removed from the provision base here. MRE4SONST
            // also removes SONSTENT.
            ZRE4VP = ZRE4VP - JRE4ENT/ZAHL100;
            MZTABFB();
            MLSTJAHR();
            LSTOSO = ST*ZAHL100;
        }

        /**
    * MRE4SONST.
    */

        private void MRE4SONST()
        {
            // MRE4 computes the regular and the one-off relief variants. FVB must be replaced by
            // FVBSO before MRE4ABZ uses it, and FVBZ by FVBZSO before MZTABFB adds it to the
            // allowances.
            MRE4();
            FVB = FVBSO;
            MRE4ABZ();
            ZRE4VP = ZRE4VP - JRE4ENT/ZAHL100 - SONSTENT/ZAHL100;
            FVBZ = FVBZSO;
            MZTABFB();
        }

        /**
    * UPTAB10.
    */

        private void UPTAB10()
        {
            // The annual tariff on X in euros, with zones bounded by the compared values. The
            // lowest zone pays nothing, and the top two zones are linear.
            if (X.CompareTo((8005m)) == -1)
            {
                ST = ZAHL0;
            }
            else if (X.CompareTo((13470m)) == -1)
            {
                Y = MathUtilsJN.roundOff((X - 8004m)/10000m, 6);
                RW = Y*(912.17m);
                RW = RW + 1400m;
                ST = Math.Floor(RW*Y);
            }
            else if (X.CompareTo((52882m)) == -1)
            {
                // For example, X 20000 gives Y 0.6531. RW is 0.6531*228.74 + 2397 = 2546.39, times
                // Y that is about 1663.05, and plus 1038 ST is 2701.
                Y = MathUtilsJN.roundOff((X - 13469m)/10000m, 6);
                RW = Y*(228.74m);
                RW = RW + (2397m);
                RW = RW*Y;
                ST = Math.Floor(RW + 1038m);
            }
            else if (X.CompareTo((250731m)) == -1)
            {
                // For example, X 60000 gives 60000*0.42 − 8172 = 17028.
                ST = Math.Floor(X*.42m - (8172m));
            }
            else
            {
                ST = Math.Floor(X*.45m - (15694m));
            }
            // Undoes the halving done in UPMLST, so class 3 pays twice the tax on half the income.
            ST = ST*KZTAB;
        }

        /**
    * map input to variables
    */

        public void mapInput()
        {
            // Copies every input field onto the working fields. Working fields that are not listed
            // here keep the values from any earlier calculate on this instance.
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

        /**
    * map output to output-object
    */

        public void mapOutput()
        {
            // Hands over the nine results. All of them are in cents, because every one is derived
            // from amounts that were multiplied by 100.
            getOutput().setBK(BK);
            getOutput().setBKS(BKS);
            getOutput().setBKV(BKV);
            getOutput().setLSTLZZ(LSTLZZ);
            getOutput().setSOLZLZZ(SOLZLZZ);
            getOutput().setSOLZS(SOLZS);
            getOutput().setSOLZV(SOLZV);
            getOutput().setSTS(STS);
            getOutput().setSTV(STV);
        }

    } //Klassenende
}
