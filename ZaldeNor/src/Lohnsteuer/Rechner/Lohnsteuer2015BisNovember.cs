/*
 * Computes yearly wage-tax figures from the input object and writes period, other-payment and
 * multi-year results to the output object. Input money amounts are in cents. They are divided by
 * 100 into euros, run through allowances, deductions and a piecewise yearly tariff, and the
 * results are multiplied back into cents. The helpers take no parameters and return nothing; each
 * reads instance fields left by earlier steps. The call order in calculate, MSONST, MVMT and
 * MOSONST therefore matters: later steps overwrite ZRE4J, ZVBEZJ, FVB, ZRE4VP, ST and LZZ that
 * earlier steps relied on.
 */
namespace ZaldeNor.Lohnsteuer.Rechner
{

	using System;
	using BaseCalculator = ZaldeNor.Lohnsteuer.Base.BaseCalculator;
	using ILohnsteuerInput = ZaldeNor.Lohnsteuer.Input.ILohnsteuerInput;
	using ILohnsteuerOutput = ZaldeNor.Lohnsteuer.Output.ILohnsteuerOutput;
	using MathUtilsJN = EvraRia.Util.MathUtilsJN;

    /// <summary>
    /// All working state lives in instance fields, so two overlapping calculate calls on one
    /// instance would overwrite each other's intermediate values.
    /// </summary>
    public sealed class Lohnsteuer2015BisNovember : BaseCalculator
	{

		//Eingabewerte

		private int af = 1;

		/// <summary>
		/// Factor applied to the floored yearly tax and to STS and STV; MRE4JL forces it to 1 when
		/// af is 0.
		/// </summary>
		private decimal f = 1.0M;

		/// <summary>
		/// Amount in cents; MRE4ABZ subtracts it from ZRE4VP only while KENNVMT is 2.
		/// </summary>
		private decimal ENTSCH;

		/// <summary>
		/// Selects index K into TAB4 and TAB5, clamped to the range 1 to 36.
		/// </summary>
		private int AJAHR;

		/// <summary>
		/// Zero makes MRE4ALTE set ALTE to 0 and skip the tables.
		/// </summary>
		private int ALTER1;

		private decimal JFREIB;

		private decimal JHINZU;

		private decimal JRE4;

		private decimal JVBEZ;

		/// <summary>
		/// Values 0 and 1 pick the BBGRV cap in MPARA; values above 1 make UPEVP set VSP1 to 0.
		/// </summary>
		private int KRV;

		/// <summary>
		/// Added as a percentage to the fixed 7% employee rate in MPARA.
		/// </summary>
		private decimal KVZ;

		/// <summary>
		/// Period code: 1 is used unscaled, 2 scales by 12, 3 by 360/7, and any other value by 360.
		/// MSONST overwrites it with 1.
		/// </summary>
		private int LZZ;

		private decimal LZZFREIB;

		private decimal LZZHINZU;

		/// <summary>
		/// Per-period amount in cents; MVSP multiplies it by 12 and converts it to euros.
		/// </summary>
		private decimal PKPV;

		/// <summary>
		/// Zero derives VSP3 from rates; above zero uses PKPV instead, and 2 also subtracts the
		/// employer-rate share.
		/// </summary>
		private int PKV;

		private int PVS;

		private int PVZ;

		/// <summary>
		/// Above zero, the BK, BKS and BKV outputs are filled; otherwise they are 0.
		/// </summary>
		private int R;

		private decimal RE4;

		private decimal SONSTB;

		private decimal STERBE;

		/// <summary>
		/// Class 3 doubles KZTAB, classes 5 and 6 go through MST5_6, and class 6 gets no FVBZ, SAP
		/// or KFB.
		/// </summary>
		private int STKL;

		private decimal VBEZ;

		private decimal VBEZM;

		private decimal VBEZS;

		private decimal VBS;

		/// <summary>
		/// Selects index J into TAB1 to TAB3, clamped to 1 to 36.
		/// </summary>
		private int VJAHR;

		private decimal VKAPA;

		private decimal VMT;

		private decimal ZKF;

		/// <summary>
		/// Month count used to prorate the TAB2 and TAB3 caps when LZZ is 1; MSONST replaces 0 with
		/// 12.
		/// </summary>
		private int ZMVB;

		private decimal JRE4ENT;

		private decimal SONSTENT;

		//Ausgabewerte
		private decimal BK;

		private decimal BKS;

		private decimal BKV;

		private decimal LSTLZZ;

		private decimal SOLZLZZ;

		private decimal SOLZS;

		private decimal SOLZV;

		private decimal STS;

		private decimal STV;

		private decimal VKVLZZ;

		private decimal VKVSONST;

		//Unterprogramm-übergreifende Hilfsvariablen
		private decimal zveEkSt = 0M;

		private decimal zveGemeinsam = 0M;

		private decimal ALTE = 0M;

		private decimal ANP = 0M;

		private decimal ANTEIL1 = 0M;

		private decimal BMG = 0M;

		private decimal BBGKVPV = 0M;

		private decimal BBGRV = 0M;

		private decimal DIFF = 0M;

		private decimal EFA = 0M;

		private decimal FVB = 0M;

		private decimal FVBSO = 0M;

		private decimal FVBZ = 0M;

		private decimal FVBZSO = 0M;

		private decimal HBALTE = 0M;

		private decimal HFVB = 0M;

		private decimal HFVBZ = 0M;

		private decimal HFVBZSO = 0M;

		/// <summary>
		/// Index into TAB1 to TAB3, set in MRE4; index 0 is never reached.
		/// </summary>
		private int J;

		private decimal JBMG = 0M;

		private decimal JLFREIB = 0M;

		private decimal JLHINZU = 0M;

		/// <summary>
		/// Yearly amount in cents handed to UPANTEIL for conversion to the pay period.
		/// </summary>
		private decimal JW = 0M;

		private int K;

		/// <summary>
		/// Mode flag read by MRE4ABZ and MLSTJAHR: 0 is the plain run, 1 uses the one-fifth
		/// treatment of VMT and VKAPA, and 2 subtracts ENTSCH from ZRE4VP.
		/// </summary>
		private int KENNVMT;

		private decimal KFB = 0M;

		private decimal KVSATZAG = 0M;

		private decimal KVSATZAN = 0M;

		/// <summary>
		/// Either 1 or 2; UPMLST divides ZVE by it and UPTAB14 multiplies the tax back by it.
		/// </summary>
		private int KZTAB;

		private decimal LSTJAHR = 0M;

		private decimal LST1 = 0M;

		private decimal LST2 = 0M;

		private decimal LST3 = 0M;

		private decimal LSTOSO = 0M;

		private decimal LSTSO = 0M;

		private decimal MIST = 0M;

		private decimal PVSATZAG = 0M;

		private decimal PVSATZAN = 0M;

		private decimal RVSATZAN = 0M;

		private decimal RW = 0M;

		private decimal SAP = 0M;

		private decimal SOLZFREI = 0M;

		private decimal SOLZJ = 0M;

		private decimal SOLZMIN = 0M;

		private decimal ST = 0M;

		private decimal ST1 = 0M;

		private decimal ST2 = 0M;

		private decimal STOVMT = 0M;

		private decimal TBSVORV = 0M;

		private decimal VBEZB = 0M;

		private decimal VBEZBSO = 0M;

		private decimal VHB = 0M;

		private decimal VSP = 0M;

		private decimal VSPN = 0M;

		private decimal VSP1 = 0M;

		private decimal VSP2 = 0M;

		private decimal VSP3 = 0M;

		private decimal VSPKURZ = 0M;

		private readonly decimal VSPMAX1;

		private readonly decimal VSPMAX2;

		private readonly decimal VSPO;

		private decimal VSPREST = 0M;

		private decimal VSPVOR = 0M;

		private decimal X = 0M;

		private decimal Y = 0M;

		private decimal ZRE4 = 0M;

		private decimal ZRE4J = 0M;

		private decimal ZRE4VP = 0M;

		private decimal ZTABFB = 0M;

		private decimal ZVBEZ = 0M;

		private decimal ZVBEZJ = 0M;

		private decimal ZVE = 0M;

		private decimal ZX = 0M;

		private decimal ZZX = 0M;

		private decimal HOCH = 0M;

		private decimal VERGL = 0M;

		private decimal VKV = 0M;

		/// <summary>
		/// Rates indexed by J; MRE4 multiplies the pension amount in cents by the rate and divides
		/// by 100. TAB4 holds the same values.
		/// </summary>
		private readonly decimal[] TAB1 = new decimal[] {
		0.0M,
		0.4M,
		0.384M,
		0.368M,
		0.352M,
		0.336M,
		0.32M,
		0.304M,
		0.288M,
		0.272M,
		0.256M,
		0.24M,
		0.224M,
		0.208M,
		0.192M,
		0.176M,
		0.16M,
		0.152M,
		0.144M,
		0.136M,
		0.128M,
		0.12M,
		0.112M,
		0.104M,
		0.096M,
		0.088M,
		0.08M,
		0.072M,
		0.064M,
		0.056M,
		0.048M,
		0.04M,
		0.032M,
		0.024M,
		0.016M,
		0.008M,
		0.0M
	};

		/// <summary>
		/// Euro caps indexed by J for FVB and FVBSO.
		/// </summary>
		private readonly decimal[] TAB2 = new decimal[] {
		ZAHL0,
		new decimal(3000),
		new decimal(2880),
		new decimal(2760),
		new decimal(2640),
		new decimal(2520),
		new decimal(2400),
		new decimal(2280),
		new decimal(2160),
		new decimal(2040),
		new decimal(1920),
		new decimal(1800),
		new decimal(1680),
		new decimal(1560),
		new decimal(1440),
		new decimal(1320),
		new decimal(1200),
		new decimal(1140),
		new decimal(1080),
		new decimal(1020),
		new decimal(960),
		new decimal(900),
		new decimal(840),
		new decimal(780),
		new decimal(720),
		new decimal(660),
		new decimal(600),
		new decimal(540),
		new decimal(480),
		new decimal(420),
		new decimal(360),
		new decimal(300),
		new decimal(240),
		new decimal(180),
		new decimal(120),
		new decimal(60),
		ZAHL0
	};

		/// <summary>
		/// Euro caps indexed by J for FVBZ and FVBZSO.
		/// </summary>
		private readonly decimal[] TAB3 = new decimal[] {
		ZAHL0,
		new decimal(900),
		new decimal(864),
		new decimal(828),
		new decimal(792),
		new decimal(756),
		new decimal(720),
		new decimal(684),
		new decimal(648),
		new decimal(612),
		new decimal(576),
		new decimal(540),
		new decimal(504),
		new decimal(468),
		new decimal(432),
		new decimal(396),
		new decimal(360),
		new decimal(342),
		new decimal(324),
		new decimal(306),
		new decimal(288),
		new decimal(270),
		new decimal(252),
		new decimal(234),
		new decimal(216),
		new decimal(198),
		new decimal(180),
		new decimal(162),
		new decimal(144),
		new decimal(126),
		new decimal(108),
		new decimal(90),
		new decimal(72),
		new decimal(54),
		new decimal(36),
		new decimal(18),
		ZAHL0
	};

		private readonly decimal[] TAB4 = new decimal[] {
		0.0M,
		0.4M,
		0.384M,
		0.368M,
		0.352M,
		0.336M,
		0.32M,
		0.304M,
		0.288M,
		0.272M,
		0.256M,
		0.24M,
		0.224M,
		0.208M,
		0.192M,
		0.176M,
		0.16M,
		0.152M,
		0.144M,
		0.136M,
		0.128M,
		0.12M,
		0.112M,
		0.104M,
		0.096M,
		0.088M,
		0.08M,
		0.072M,
		0.064M,
		0.056M,
		0.048M,
		0.04M,
		0.032M,
		0.024M,
		0.016M,
		0.008M,
		0.0M
	};

		/// <summary>
		/// Euro caps indexed by K for ALTE.
		/// </summary>
		private readonly decimal[] TAB5 = new decimal[] {
		ZAHL0,
		new decimal(1900),
		new decimal(1824),
		new decimal(1748),
		new decimal(1672),
		new decimal(1596),
		new decimal(1520),
		new decimal(1444),
		new decimal(1368),
		new decimal(1292),
		new decimal(1216),
		new decimal(1140),
		new decimal(1064),
		new decimal(988),
		new decimal(912),
		new decimal(836),
		new decimal(760),
		new decimal(722),
		new decimal(684),
		new decimal(646),
		new decimal(608),
		new decimal(570),
		new decimal(532),
		new decimal(494),
		new decimal(456),
		new decimal(418),
		new decimal(380),
		new decimal(342),
		new decimal(304),
		new decimal(266),
		new decimal(228),
		new decimal(190),
		new decimal(152),
		new decimal(114),
		new decimal(76),
		new decimal(38),
		ZAHL0
	};

		//decimal constants
		private static readonly decimal ZAHL0 = new decimal(0);

        private static readonly decimal ZAHL1 = new decimal(1);

        private static readonly decimal ZAHL2 = new decimal(2);

        private static readonly decimal ZAHL3 = new decimal(3);

        private static readonly decimal ZAHL4 = new decimal(4);

        private static readonly decimal ZAHL5 = new decimal(5);

        private static readonly decimal ZAHL6 = new decimal(6);

        private static readonly decimal ZAHL7 = new decimal(7);

        private static readonly decimal ZAHL8 = new decimal(8);

        private static readonly decimal ZAHL9 = new decimal(9);

        private static readonly decimal ZAHL10 = new decimal(10);

        private static readonly decimal ZAHL11 = new decimal(11);

        private static readonly decimal ZAHL12 = new decimal(12);

        private static readonly decimal ZAHL100 = new decimal(100);

        private static readonly decimal ZAHL360 = new decimal(360);

        private static readonly decimal ZAHL500 = new decimal(500);

        private static readonly decimal ZAHL700 = new decimal(700);

        private static readonly decimal ZAHL1000 = new decimal(1000);

        public Lohnsteuer2015BisNovember(ILohnsteuerInput input, ILohnsteuerOutput output) : base(input, output)
		{
			//reiner Durchlauf für LSt2015
		}

		/* Unterprogramm Steuerberechnung für ein Kalenderjahr ab 2015 */
		public override void calculate()
		{
			mapInput();
			MPARA();
			MRE4JL();
			// Cleared so that the regular run ignores STERBE and the multi-year logic; MSONST and
			// MVMT set them again later.
			VBEZBSO = 0M;
			KENNVMT = 0;
			MRE4();
			MRE4ABZ();
			MZTABFB();
			MLSTJAHR();
			// ST is whole euros, so LSTJAHR is the yearly tax in euros after the factor f.
			LSTJAHR = System.Math.Floor(ST * f);
			JW = LSTJAHR * ZAHL100;
			UPLSTLZZ();
			UPVKVLZZ();
			// With children, the tax is recomputed with KFB added to ZTABFB to obtain JBMG, the
			// base for SOLZ and BK; LSTJAHR keeps the result without KFB. For example, ZKF 1 in
			// class 1 adds 7008 to ZTABFB.
			if (ZKF.CompareTo(ZAHL0) > 0)
			{
				ZTABFB = MathUtilsJN.roundOff(ZTABFB + KFB);
				MRE4ABZ();
				MLSTJAHR();
				JBMG = System.Math.Floor(ST * f);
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

		private void MPARA()
		{
			// For KRV 2 or higher, BBGRV, RVSATZAN and TBSVORV keep their earlier values, and
			// UPEVP never reads them.
			if (KRV < 2)
			{
				if (KRV == 0)
				{
					BBGRV = new decimal(72600);
				}
				else
				{
					BBGRV = new decimal(62400);
				}
				RVSATZAN = 0.0935M;
				TBSVORV = 0.60M;
			}
			BBGKVPV = new decimal(49500);
			// For example, KVZ 0.9 gives 0.009 + 0.07 = 0.079.
			KVSATZAN = KVZ / ZAHL100 + 0.07M;
			KVSATZAG = 0.07M;
			if (PVS == 1)
			{
				PVSATZAN = 0.01675M;
				PVSATZAG = 0.00675M;
			}
			else
			{
				PVSATZAN = 0.01175M;
				PVSATZAG = 0.01175M;
			}
			if (PVZ == 1)
			{
				PVSATZAN = PVSATZAN + 0.0025M;
			}
		}

		private void MRE4JL()
		{
			//S950
			if (LZZ == 1)
			{
				ZRE4J = MathUtilsJN.roundOff(RE4 / ZAHL100);
				ZVBEZJ = MathUtilsJN.roundOff(VBEZ / ZAHL100);
				JLFREIB = MathUtilsJN.roundOff(LZZFREIB / ZAHL100);
				JLHINZU = MathUtilsJN.roundOff(LZZHINZU / ZAHL100);
			}
			else if (LZZ == 2)
			{
				// For example, RE4 of 300000 cents with LZZ 2 gives 300000 * 12 / 100 = 36000
				// euros for the year.
				ZRE4J = MathUtilsJN.roundOff(RE4 * ZAHL12 / ZAHL100);
				ZVBEZJ = MathUtilsJN.roundOff(VBEZ * ZAHL12 / ZAHL100);
				JLFREIB = MathUtilsJN.roundOff(LZZFREIB * ZAHL12 / ZAHL100);
				JLHINZU = MathUtilsJN.roundOff(LZZHINZU * ZAHL12 / ZAHL100);
			}
			else if (LZZ == 3)
			{
				ZRE4J = MathUtilsJN.roundOff(RE4 * ZAHL360 / ZAHL700);
				ZVBEZJ = MathUtilsJN.roundOff(VBEZ * ZAHL360/ ZAHL700);
				JLFREIB = MathUtilsJN.roundOff(LZZFREIB * ZAHL360/ ZAHL700);
				JLHINZU = MathUtilsJN.roundOff(LZZHINZU * ZAHL360/ ZAHL700);
			}
			else
			{
				ZRE4J = MathUtilsJN.roundOff(RE4 * ZAHL360/ ZAHL100);
				ZVBEZJ = MathUtilsJN.roundOff(VBEZ * ZAHL360/ ZAHL100);
				JLFREIB = MathUtilsJN.roundOff(LZZFREIB * ZAHL360 / ZAHL100);
				JLHINZU = MathUtilsJN.roundOff(LZZHINZU * ZAHL360/ ZAHL100);
			}

			if (af == 0)
			{
				f = 1M;
			}
		}

		private void MRE4()
		{
			//S960
			if (ZVBEZJ.CompareTo(ZAHL0) == 0)
			{
				FVBZ = 0M;
				FVB = 0M;
				FVBZSO = 0M;
				FVBSO = 0M;
			}
			else
			{
				// For example, VJAHR 2010 gives J = 6, which selects TAB1 0.32, TAB2 2400 and TAB3
				// 720.
				if (VJAHR < 2006)
				{
					J = 1;
				}
				else
				{
					if (VJAHR < 2040)
					{
						J = VJAHR - 2004;
					}
					else
					{
						J = 36;
					}
				}
				// With LZZ 1, VBEZM counts for ZMVB months and the TAB2 and TAB3 caps are prorated
				// by ZMVB/12.
				if (LZZ == 1)
				{
					VBEZB = VBEZM * ZMVB + VBEZS;
					HFVB = TAB2[J] / ZAHL12 * ZMVB;
					FVBZ = System.Math.Ceiling(TAB3[J] / ZAHL12 * ZMVB);
				}
				else
				{
					VBEZB = MathUtilsJN.roundOff(VBEZM * ZAHL12 + VBEZS);
					HFVB = TAB2[J];
					FVBZ = TAB3[J];
				}
				// VBEZB is in cents, so dividing by 100 after the rate yields euros. For example,
				// 1200000 cents at 0.32 gives 3840, which is capped to HFVB 2400 for J 6.
				FVB = MathUtilsJN.roundUp(VBEZB * TAB1[J] / ZAHL100);
				if (FVB.CompareTo(HFVB) > 0)
				{
					FVB = HFVB;
				}
				// Same allowance, but including VBEZBSO, which is nonzero only during MSONST and
				// MVMT; it is capped at the full-year TAB2 value.
				FVBSO = MathUtilsJN.roundUp(FVB + VBEZBSO * TAB1[J] / ZAHL100);
				if (FVBSO.CompareTo(TAB2[J]) > 0)
				{
					FVBSO = TAB2[J];
				}
				// FVBZSO must not exceed the pension left after FVBSO, nor TAB3[J].
				HFVBZSO = MathUtilsJN.roundOff(((VBEZB + VBEZBSO) / ZAHL100 - FVBSO));
				FVBZSO = System.Math.Ceiling(FVBZ + VBEZBSO / ZAHL100);
				if (FVBZSO.CompareTo(HFVBZSO) > 0)
				{
					FVBZSO = System.Math.Ceiling(HFVBZSO);
				}
				if (FVBZSO.CompareTo(TAB3[J]) > 0)
				{
					FVBZSO = TAB3[J];
				}
				// FVBZ is likewise limited to the pension remaining after FVB.
				HFVBZ = MathUtilsJN.roundOff(VBEZB / ZAHL100 - FVB);
				if (FVBZ.CompareTo(HFVBZ) > 0)
				{
					FVBZ = System.Math.Ceiling(HFVBZ);
				}
			}
			MRE4ALTE();
		}

		private void MRE4ALTE()
		{
			//S1100
			if (ALTER1 == 0)
			{
				ALTE = 0M;
			}
			else
			{
				if (AJAHR < 2006)
				{
					K = 1;
				}
				else
				{
					if (AJAHR < 2040)
					{
						K = AJAHR - 2004;
					}
					else
					{
						K = 36;
					}
				}
				// Wages minus pensions, both already in euros, form the base for the TAB4 rate.
				BMG = ZRE4J - ZVBEZJ;
				ALTE = System.Math.Ceiling(BMG * TAB4[K]);
				HBALTE = TAB5[K];
				if (ALTE.CompareTo(HBALTE) > 0)
				{
					ALTE = HBALTE;
				}
			}
		}

		private void MRE4ABZ()
		{
			//S2670
			ZRE4 = MathUtilsJN.roundOff(ZRE4J - FVB - ALTE - JLFREIB + JLHINZU);
			if (ZRE4.CompareTo(ZAHL0) < 0)
			{
				ZRE4 = 0M;
			}
			// ZRE4VP starts from the full yearly wage again each time, undoing the caps UPEVP and
			// MVSP applied to it.
			ZRE4VP = ZRE4J;
			if (KENNVMT == 2)
			{
				ZRE4VP = MathUtilsJN.roundOff(ZRE4VP - ENTSCH / ZAHL100);
			}
			ZVBEZ = MathUtilsJN.roundOff(ZVBEZJ - FVB);
			if (ZVBEZ.CompareTo(ZAHL0) < 0)
			{
				ZVBEZ = 0M;
			}
		}

		private void MZTABFB()
		{
			//S3000
			ANP = 0M;
			// FVBZ may not exceed the remaining pension; the cast drops any fraction.
			if (ZVBEZ.CompareTo(ZAHL0) >= 0)
			{
				if (ZVBEZ.CompareTo(FVBZ) < 0)
				{
					FVBZ = ((long)ZVBEZ);
				}
			}
			if (STKL < 6)
			{
				if (ZVBEZ.CompareTo(ZAHL0) > 0)
				{
					if((ZVBEZ - FVBZ).CompareTo(new decimal(102)) < 0)
					{
						ANP = System.Math.Ceiling(ZVBEZ - FVBZ);
					}
					else
					{
						ANP = new decimal(102);
					}
				}
			}
			else
			{
				FVBZ = 0M;
				FVBZSO = 0M;
			}
			if (STKL < 6 && ZRE4.CompareTo(ZVBEZ) > 0)
			{
				if ((ZRE4 - ZVBEZ).CompareTo(new decimal(1000)) == -1)
				{
					ANP = System.Math.Ceiling(ANP + ZRE4 - ZVBEZ);
				}
				else
				{
					ANP = ANP + new decimal(1000);
				}
			}
			KZTAB = 1;
			if (STKL == 1)
			{
				SAP = new decimal(36);
				KFB = System.Math.Floor(ZKF * new decimal(7008));
			}
			else
			{
				if (STKL == 2)
				{
					// EFA is assigned only for class 2 and is not cleared for the other classes.
					EFA = new decimal(1308);
					SAP = new decimal(36);
					KFB = System.Math.Floor(ZKF * new decimal(7008));
				}
				else
				{
					if (STKL == 3)
					{
						KZTAB = 2;
						SAP = new decimal(36);
						KFB = System.Math.Floor(ZKF * new decimal(7008));
					}
					else
					{
						if (STKL == 4)
						{
							SAP = new decimal(36);
							KFB = System.Math.Floor(ZKF * new decimal(3504));
						}
						else
						{
							if (STKL == 5)
							{
								SAP = new decimal(36);
								KFB = 0M;
							}
							else
							{
								KFB = 0M;
							}
						}
					}
				}
			}
			// ZTABFB is the sum of table deductions that MLSTJAHR subtracts from ZRE4 together
			// with VSP.
			ZTABFB = MathUtilsJN.roundOff(EFA + ANP + SAP + FVBZ);
		}

		private void MLSTJAHR()
		{
			//S3130
			UPEVP();
			if (KENNVMT != 1)
			{
				// Normal path, used for KENNVMT 0 and 2.
				ZVE = MathUtilsJN.roundOff(ZRE4 - ZTABFB - VSP);
				UPMLST();
			}
			else
			{
				// With KENNVMT 1, the multi-year amounts are first left out. If the base then
				// turns negative, they are added back, one fifth of the whole sum is taxed and the
				// tax is multiplied by 5. Otherwise the tax on one fifth is computed on top, and
				// five times the increase is added.
				ZVE = MathUtilsJN.roundOff(ZRE4 - ZTABFB - VSP - VMT / ZAHL100 - VKAPA / ZAHL100);
				if (ZVE.CompareTo(ZAHL0) < 0)
				{
					// VMT and VKAPA are added back in full, converted to euros, and the whole sum
					// is divided by five.
					ZVE = MathUtilsJN.roundOff((ZVE + VMT / ZAHL100 + VKAPA / ZAHL100) / ZAHL5);
					UPMLST();
					ST = System.Math.Floor(ST * ZAHL5);
				}
				else
				{
					UPMLST();
					STOVMT = ST;
					// VMT and VKAPA are in cents, so dividing by 500 adds one fifth of their euro
					// value.
					ZVE = MathUtilsJN.roundOff(ZVE + (VMT + VKAPA) / ZAHL500);
					UPMLST();
					// For example, STOVMT 5000 and ST 5400 give (400 * 5) + 5000 = 7000.
					ST = System.Math.Floor((ST - STOVMT) * ZAHL5 + STOVMT);
				}
			}
		}

		private void UPVKVLZZ()
		{
			// The yearly VKV in cents is turned into the pay-period amount VKVLZZ.
			UPVKV();
			JW = VKV;
			UPANTEIL();
			VKVLZZ = ANTEIL1;
		}

		private void UPVKV()
		{
			//S3180
			if (PKV > 0)
			{
				// The larger of VSP2 and VSP3, converted to cents, is used only when PKV is above
				// zero.
				if (VSP2.CompareTo(VSP3) > 0)
				{
					VKV = VSP2 * ZAHL100;
				}
				else
				{
					VKV = VSP3 * ZAHL100;
				}
			}
			else
			{
				VKV = 0M;
			}
		}

		private void UPLSTLZZ()
		{
			//S3210
			JW = LSTJAHR * ZAHL100;
			UPANTEIL();
			LSTLZZ = ANTEIL1;
		}
		private void UPMLST()
		{
			//S3250
			if (ZVE.CompareTo(ZAHL1) < 0)
			{
				ZVE = 0M;
				X = 0M;
			}
			else
			{
				// For example, ZVE 40001 with KZTAB 2 gives X 20000, and UPTAB14 later doubles the
				// tax.
				X = System.Math.Floor(ZVE / KZTAB);
			}
			// Classes 5 and 6 go through MST5_6, which calls UPTAB14 several times.
			if (STKL < 5)
			{
				UPTAB14();
			}
			else
			{
				MST5_6();
			}
		}
		private void UPEVP()
		{
			//S3310
			if (KRV > 1)
			{
				VSP1 = 0M;
			}
			else
			{
				// This cap persists in ZRE4VP, and MVSP lowers it further to BBGKVPV before VSP3
				// is computed.
				if (ZRE4VP.CompareTo(BBGRV) > 0)
				{
					ZRE4VP = BBGRV;
				}
				VSP1 = MathUtilsJN.roundOff(TBSVORV * ZRE4VP);
				VSP1 = MathUtilsJN.roundOff(VSP1 * RVSATZAN);
			}
			// 12% of the wage, capped at 3000 for class 3 and at 1900 otherwise.
			VSP2 = MathUtilsJN.roundOff(ZRE4VP * 0.12M);
			if (STKL == 3)
			{
				VHB = new decimal(3000);
			}
			else
			{
				VHB = new decimal(1900);
			}
			if (VSP2.CompareTo(VHB) > 0)
			{
				VSP2 = VHB;
			}
			VSPN = System.Math.Ceiling(VSP1 + VSP2);
			MVSP();
			// VSP ends as the larger of the MVSP result and VSPN.
			if (VSPN.CompareTo(VSP) > 0)
			{
				VSP = MathUtilsJN.roundOff(VSPN);
			}
		}

		private void MVSP()
		{
			//S3390
			if (ZRE4VP.CompareTo(BBGKVPV) > 0)
			{
				ZRE4VP = BBGKVPV;
			}
			if (PKV > 0)
			{
				if (STKL == 6)
				{
					VSP3 = 0M;
				}
				else
				{
					// PKPV is converted from cents per period to a yearly euro amount.
					VSP3 = PKPV * 12M / ZAHL100;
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
			// VSP1 must already be set by UPEVP, because this sum uses it.
			VSP = System.Math.Ceiling(VSP3 + VSP1);
		}

		private void UMVSP()
		{
			VSPVOR = MathUtilsJN.roundOff(VSPVOR - ZRE4VP * 0.16M);
			if (VSPVOR.CompareTo(ZAHL0) < 0)
			{
				VSPVOR = 0M;
			}
			if (VSPO.CompareTo(VSPVOR) > 0)
			{
				VSP = VSPVOR;
				VSPREST = VSPO - VSPVOR;
				if (VSPREST.CompareTo(VSPMAX1) > 0)
				{
					VSP = VSP + VSPMAX1;
					VSPREST = MathUtilsJN.roundUp((VSPREST - VSPMAX1) / ZAHL2);
					if (VSPREST.CompareTo(VSPMAX2) > 0)
					{
						VSP = System.Math.Floor(VSP + VSPMAX2);
					}
					else
					{
						VSP = System.Math.Floor(VSP + VSPREST);
					}
				}
				else
				{
					VSP = System.Math.Floor(VSP + VSPREST);
				}
			}
			else
			{
				VSP = System.Math.Floor(VSPO);
			}
		}

		private void MST5_6()
		{
			//S3470
			ZZX = X;
			// Three ranges: above 26441 uses a capped base plus 42%; above 200584 it adds a fixed
			// amount plus 45% of the excess; lower inputs are handled by the comparison further
			// down.
			if (ZZX.CompareTo(new decimal(26441)) > 0)
			{
				ZX = new decimal(26441);
				UP5_6();
				if (ZZX.CompareTo(new decimal(200584)) > 0)
				{
					ST = System.Math.Floor(ST + 73140.06M);
					ST = System.Math.Floor(ST + (ZZX - new decimal(200584)) * 0.45M);
				}
				else
				{
					ST = System.Math.Floor(ST + (ZZX - new decimal(26441)) * 0.42M);
				}
			}
			else
			{
				ZX = ZZX;
				UP5_6();
				// Between 9763 and 26441, the tax is the smaller of the direct UP5_6 value and the
				// value at 9763 plus 42% of the excess.
				if (ZZX.CompareTo(new decimal(9763)) > 0)
				{
					VERGL = ST;
					ZX = new decimal(9763);
					UP5_6();
					HOCH = System.Math.Floor(ST + (ZZX - new decimal(9763)) * 0.42M);
					if (HOCH.CompareTo(VERGL) < 0)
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

		private void UP5_6()
		{
			//S3480
			X = MathUtilsJN.roundOff(ZX * 1.25M);
			UPTAB14();
			ST1 = ST;
			X = MathUtilsJN.roundOff(ZX * 0.75M);
			UPTAB14();
			ST2 = ST;
			DIFF = (ST1 - ST2) * 2M;
			MIST = System.Math.Floor(ZX * 0.14M);
			if (MIST.CompareTo(DIFF) > 0)
			{
				ST = MIST;
			}
			else
			{
				ST = DIFF;
			}
		}

		private void MSOLZ()
		{
			//S4110
			SOLZFREI = (int)(972M * KZTAB);
			if (JBMG.CompareTo(SOLZFREI) > 0)
			{
				// The smaller of 5.5% of JBMG and 20% of the excess is used. For example, JBMG
				// 1000 with limit 972 gives 55 against 5.6, so 5.6 is taken.
				SOLZJ = MathUtilsJN.roundOff(JBMG * 5.5M / ZAHL100);
				SOLZMIN = MathUtilsJN.roundOff((JBMG - SOLZFREI) * 20M / ZAHL100);
				if (SOLZMIN.CompareTo(SOLZJ) < 0)
				{
					SOLZJ = SOLZMIN;
				}
				JW = System.Math.Floor(SOLZJ * ZAHL100);
				UPANTEIL();
				SOLZLZZ = ANTEIL1;
			}
			else
			{
				SOLZLZZ = 0M;
			}
			if (R > 0)
			{
				// BK uses JBMG, which includes the KFB effect.
				JW = JBMG * ZAHL100;
				UPANTEIL();
				BK = ANTEIL1;
			}
			else
			{
				BK = 0M;
			}
		}

		private void UPANTEIL()
		{
			//S4310
			if (LZZ == 1)
			{
				ANTEIL1 = JW;
			}
			else
			{
				if (LZZ == 2)
				{
					ANTEIL1 = System.Math.Floor(JW / ZAHL12);
				}
				else
				{
					if (LZZ == 3)
					{
						ANTEIL1 = System.Math.Floor(JW * ZAHL7 / ZAHL360);
					}
					else
					{
						ANTEIL1 = System.Math.Floor(JW / ZAHL360);
					}
				}
			}
		}

		private void MSONST()
		{
			//S4150
			LZZ = 1;
			if(ZMVB == 0)
			{
				ZMVB = 12;
			}
			// Without SONSTB, all other-payment outputs are zero and MVMT later computes its own
			// baseline.
			if (SONSTB.CompareTo(ZAHL0) == 0)
			{
				VKVSONST = 0M;
				LSTSO = 0M;
				STS = 0M;
				SOLZS = 0M;
				BKS = 0M;
				return;
			}
			// Computes LSTOSO, the yearly tax without the other payment, and leaves VSP2 and VSP3
			// for the VKV read below.
			MOSONST();
			UPVKV();
			VKVSONST = VKV;
			// Recomputes with SONSTB added to the wage and STERBE passed as VBEZBSO into the
			// pension part.
			ZRE4J = MathUtilsJN.roundOff((JRE4 + SONSTB) / ZAHL100);
			ZVBEZJ = MathUtilsJN.roundOff((JVBEZ + VBS) / ZAHL100);
			VBEZBSO = STERBE;
			MRE4SONST();
			MLSTJAHR();
			UPVKV();
			VKVSONST = VKV - VKVSONST;
			LSTSO = ST * ZAHL100;
			// For example, LSTSO 600000 and LSTOSO 550000 with f 1 give 50000, meaning whole euros
			// expressed in cents.
			STS = System.Math.Floor((LSTSO - LSTOSO) * f / ZAHL100) * ZAHL100;
			if (STS.CompareTo(ZAHL0) < 0)
			{
				STS = 0M;
			}
			SOLZS = System.Math.Floor(STS * 5.5M / ZAHL100);
			if (R > 0)
			{
				BKS = STS;
			}
			else
			{
				BKS = 0M;
			}
		}

		private void MVMT()
		{
			//S4170
			if (VKAPA.CompareTo(ZAHL0) < 0)
			{
				VKAPA = 0M;
			}
			if ((VMT + VKAPA).CompareTo(ZAHL0) > 0)
			{
				// If MSONST produced LSTSO, it is the baseline; otherwise MOSONST computes one.
				if (LSTSO.CompareTo(ZAHL0) == 0)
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
				// First pass: every amount is taxed normally and ENTSCH is removed from ZRE4VP,
				// which gives LST3.
				KENNVMT = 2;
				MRE4SONST();
				MLSTJAHR();
				LST3 = ST * ZAHL100;
				// Rebuilds ZRE4VP, which the previous MLSTJAHR capped. KENNVMT is still 2, so
				// ENTSCH is subtracted again before the one-fifth pass.
				MRE4ABZ();
				ZRE4VP = ZRE4VP - JRE4ENT / ZAHL100 - SONSTENT / ZAHL100;
				KENNVMT = 1;
				MLSTJAHR();
				LST2 = ST * ZAHL100;
				// STV is the smaller of the two increases over LST1, clamped at zero and rounded
				// down to whole euros after f.
				STV = LST2 - LST1;
				LST3 = LST3 - LST1;
				if (LST3.CompareTo(STV) < 0)
				{
					STV = LST3;
				}
				if (STV.CompareTo(ZAHL0) < 0)
				{
					STV = 0M;
				}
				else
				{
					STV = System.Math.Floor(STV * f / ZAHL100) * ZAHL100;
				}
				SOLZV = System.Math.Floor(STV * 5.5M / ZAHL100);
				if (R > 0)
				{
					BKV = STV;
				}
				else
				{
					BKV = 0M;
				}
			}
			else
			{
				STV = 0M;
				SOLZV = 0M;
				BKV = 0M;
			}
		}

		private void MOSONST()
		{
			//S4230
			ZRE4J = MathUtilsJN.roundOff(JRE4 / ZAHL100);
			ZVBEZJ = MathUtilsJN.roundOff(JVBEZ / ZAHL100);
			JLFREIB = MathUtilsJN.roundOff(JFREIB / ZAHL100);
			JLHINZU = MathUtilsJN.roundOff(JHINZU / ZAHL100);
			MRE4();
			MRE4ABZ();
			// JRE4ENT, in cents, is removed from the deduction base only.
			ZRE4VP = ZRE4VP - JRE4ENT / ZAHL100;
			MZTABFB();
			MLSTJAHR();
			LSTOSO = ST * ZAHL100;
		}

		private void MRE4SONST()
		{
			//S4240
			MRE4();
			// Must run after MRE4 and before MRE4ABZ so that ZRE4 is reduced by FVBSO instead of
			// FVB.
			FVB = FVBSO;
			MRE4ABZ();
			ZRE4VP = ZRE4VP - JRE4ENT / ZAHL100 - SONSTENT / ZAHL100;
			// Set before MZTABFB, which caps FVBZ again and adds it into ZTABFB.
			FVBZ = FVBZSO;
			MZTABFB();
		}

		private void UPTAB14()
		{
			//S4830
			if (X.CompareTo(new decimal(8355)) < 0)
			{
				ST = 0M;
			}
			else
			{
				if (X.CompareTo(new decimal(13470)) < 0)
				{
					// Y is rounded to six decimal places before it is squared through RW * Y.
					Y = MathUtilsJN.roundOff((X - new decimal(8354)) / new decimal(10000), 6);
					RW = Y * 974.58M;
					RW = RW + new decimal(1400);
					ST = System.Math.Floor(RW * Y);
				}
				else
				{
					if (X.CompareTo(new decimal(52882)) < 0)
					{
						Y = MathUtilsJN.roundOff((X - new decimal(13469)) / new decimal(10000), 6);
						RW = Y * 228.74M;
						RW = RW + new decimal(2397);
						RW = RW * Y;
						ST = System.Math.Floor(RW + new decimal(971));
					}
					else
					{
						if (X.CompareTo(new decimal(250731)) < 0)
						{
							ST = System.Math.Floor(X * 0.42M - new decimal(8239));
						}
						else
						{
							ST = System.Math.Floor(X * 0.45M - new decimal(15761));
						}
					}
				}
			}
			// Undoes the KZTAB division of UPMLST. With KZTAB 2, the tax of half the base is
			// doubled.
			ST = ST * KZTAB;
		}

		/// <summary>
		/// Must run first in calculate; every helper reads the fields it fills.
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
			KVZ = getInput().KVZ;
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
