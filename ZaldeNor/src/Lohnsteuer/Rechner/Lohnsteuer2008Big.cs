/*
 * Computes wage tax, solidarity surcharge and a church-tax base for one payment period, and
 * separately for one-off payments and for payments for several years, following the 2008 program
 * flow. calculate copies the input into fields and converts period amounts to yearly amounts. It
 * then subtracts pension and age reliefs and fixed allowances, runs the yearly tariff and splits
 * the result back to the period. Helpers pass data only through instance fields, so each one reads
 * what earlier calls left behind and the call order must be kept. The nine results are written to
 * the output object at the end.
 */
using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;
using EvraRia.Util;
using System;

namespace ZaldeNor.Lohnsteuer.Rechner {
	/// <summary>
	/// Übersetzung der Funktion Lohnsteuer2008Big 
	/// Copy(2) des Basic-Programms PAP2008 S.3
	/// </summary>
	public sealed class Lohnsteuer2008Big : BaseCalculator {

		// Konstanten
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

		private static readonly decimal ZAHL700 = 700;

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

		private decimal BK;

		private decimal BKS;

		private decimal BKV;

		private decimal LSTLZZ;

		private decimal SOLZLZZ;

		private decimal SOLZS;

		private decimal SOLZV;

		private decimal STS;

		private decimal STV;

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

		private decimal FVBZOSO;

		private decimal HBALTE;

		private decimal HFVB;

		private decimal HFVBZ;

		private decimal HFVBZSO;

		/// <summary>
		/// Row index into TAB1 to TAB3, taken from the pension start year in MRE4.
		/// </summary>
		private int J;

		private decimal JBMG;

		private decimal JLFREIB;

		private decimal JLHINZU;

		/// <summary>
		/// Yearly amount in hundredths that UPANTEIL splits to the payment period; it is set again
		/// before each call.
		/// </summary>
		private decimal JW;

		/// <summary>
		/// Row index into TAB4 and TAB5, taken from AJAHR in MRE4ALTE.
		/// </summary>
		private int K;

		/// <summary>
		/// Chooses how MLSTJAHR forms ZVE: 0 normal, 1 base plus a fifth of the multi-year part,
		/// anything else a fifth of the whole income.
		/// </summary>
		private int KENNVMT;

		private decimal KFB;

		/// <summary>
		/// Divisor applied to the income and multiplier applied to the tax in UPTAB07; it is 2 for
		/// class 3 and 1 otherwise, so class 3 taxes each half of the income and doubles the
		/// result.
		/// </summary>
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

		private decimal ST;

		private decimal ST1;

		private decimal ST2;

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

		private decimal ZRE4OSO;

		private decimal ZRE4VMT;

		private decimal ZRE4VP;

		private decimal ZTABFB;

		private decimal ZTABFBOSO;

		private decimal ZVBEZ;

		private decimal ZVBEZJ;

		private decimal ZVE;

		private decimal ZX;

		private decimal ZZX;

		private decimal HOCH;

		private decimal VERGL;

		/// <summary>
		/// Rows 0 to 36 hold rates, fixed caps and percentages that step down by year; row 0 is
		/// never selected because the index is at least 1.
		/// </summary>
		private readonly decimal[] TAB1;

		private readonly decimal[] TAB2;

		private readonly decimal[] TAB3;

		private readonly decimal[] TAB4;

		private readonly decimal[] TAB5;

		public Lohnsteuer2008Big(ILohnsteuerInput input, ILohnsteuerOutput output) : base(input, output) {
			// Rate per row applied to the yearly pension in MRE4; TAB4 holds the same values for
			// the age relief.
			TAB1 = new []
			{
				0.0M, 0.4M, 0.384M, 0.368M, 0.352M, 0.336M, 0.32M, 0.304M, 0.288M, 0.272M, 0.256M, 0.24M, 0.224M, 0.208M,
				0.192M, 0.176M, 0.16M, 0.152M, 0.144M, 0.136M, 0.128M, 0.12M, 0.112M, 0.104M, 0.096M, 0.088M, 0.08M, 0.072M, 0.064M,
				0.056M, 0.048M, 0.04M, 0.032M, 0.024M, 0.016M, 0.008M, 0.0M
			};

			// Upper limit of the pension relief FVB for the row.
			TAB2 = new []
			{
				0.0M, 3000.0M, 2880.0M, 2760.0M, 2640.0M, 2520.0M, 2400.0M, 2280.0M, 2160.0M, 2040.0M, 1920.0M,
				1800.0M, 1680.0M, 1560.0M, 1440.0M, 1320.0M, 1200.0M, 1140.0M, 1080.0M, 1020.0M, 960.0M, 900.0M,
				840.0M, 780.0M, 720.0M, 660.0M, 600.0M, 540.0M, 480.0M, 420.0M, 360.0M, 300.0M, 240.0M, 180.0M,
				120.0M, 60.0M, 0.0M
			};

			// Upper limit of the supplement FVBZ for the row.
			TAB3 = new []
			{
				0.0M, 900.0M, 864.0M, 828.0M, 792.0M, 756.0M, 720.0M, 684.0M, 648.0M, 612.0M, 576.0M, 540.0M, 504.0M,
				468.0M, 432.0M, 396.0M, 360.0M, 342.0M, 324.0M, 306.0M, 288.0M, 270.0M, 252.0M, 234.0M, 216.0M, 198.0M, 180.0M,
				162.0M, 144.0M, 126.0M, 108.0M, 90.0M, 72.0M, 54.0M, 36.0M, 18.0M, 0.0M
			};

			TAB4 = new []
			{
				0.0M, 0.4M, 0.384M, 0.368M, 0.352M, 0.336M, 0.32M, 0.304M, 0.288M, 0.272M, 0.256M, 0.24M, 0.224M, 0.208M,
				0.192M, 0.176M, 0.16M, 0.152M, 0.144M, 0.136M, 0.128M, 0.12M, 0.112M, 0.104M, 0.096M, 0.088M, 0.08M, 0.072M, 0.064M,
				0.056M, 0.048M, 0.04M, 0.032M, 0.024M, 0.016M, 0.008M, 0.0M
			};

			// Upper limit of the age relief ALTE for the row.
			TAB5 = new []
			{
				0.0M, 1900.0M, 1824.0M, 1748.0M, 1672.0M, 1596.0M, 1520.0M, 1444.0M, 1368.0M, 1292.0M, 1216.0M,
				1140.0M, 1064.0M, 988.0M, 912.0M, 836.0M, 760.0M, 722.0M, 684.0M, 646.0M, 608.0M, 570.0M,
				532.0M, 494.0M, 456.0M, 418.0M, 380.0M, 342.0M, 304.0M, 266.0M, 228.0M, 190.0M, 152.0M,
				114.0M, 76.0M, 38.0M, 0.0M
			};
		}

		/// <summary>
		/// Start Berechnung
		/// </summary>
		public override void calculate() {
			// mapInput must run first, because every later step reads the copied fields.
			mapInput();
			MRE4JL();
			MRE4();
			MRE4ABZ();
			MZTABFB();
			// Regular pay uses the plain tariff; only MVMT switches KENNVMT to 1 or 2.
			KENNVMT = 0;
			MLSTJAHR();
			LSTJAHR = ST;
			// The tariff yields whole units, so multiplying by 100 returns to hundredths before
			// the split.
			JW = LSTJAHR * ZAHL100;
			UPANTEIL();
			LSTLZZ = ANTEIL1;
			// Child allowances only lower the base for surcharge and church tax, not LSTLZZ, which
			// is already set at this point.
			if (ZKF > 0) {
				ZTABFB = MathUtilsJN.roundOff(ZTABFB + KFB);
				MLSTJAHR();
				JBMG = ST;
			} else {
				JBMG = LSTJAHR;
			}
			MSOLZ();
			// MSONST forces LZZ to 1, so every step that depends on the period has to run before
			// it.
			MSONST();
			MVMT();
			mapOutput();
		}

		/// <summary>
		/// Umrechnung von Arbeitslohn, Versorgungsbezug und Frei-/Hinzurechnungsbeträgen des Lohnzahlungszeitraums auf Jahresbeträge
		/// </summary>
		private void MRE4JL() {
			// Yearly factors: period 1 is divided by 100 only, period 2 multiplied by 12, period 3
			// by 360/7 and any other value by 360. Example: LZZ 2 and RE4 300000 give ZRE4J 36000.
			if (LZZ == 1) {
				ZRE4J = MathUtilsJN.roundOff(RE4 / ZAHL100);
				ZVBEZJ = MathUtilsJN.roundOff(VBEZ / ZAHL100);
				JLFREIB = MathUtilsJN.roundOff(LZZFREIB / ZAHL100);
				JLHINZU = MathUtilsJN.roundOff(LZZHINZU / ZAHL100);
			} else if (LZZ == 2) {
				ZRE4J = MathUtilsJN.roundOff((RE4 * ZAHL12) / ZAHL100);
				ZVBEZJ = MathUtilsJN.roundOff((VBEZ * ZAHL12) / ZAHL100);
				JLFREIB = MathUtilsJN.roundOff((LZZFREIB * ZAHL12) / ZAHL100);
				JLHINZU = MathUtilsJN.roundOff((LZZHINZU * ZAHL12) / ZAHL100);
			} else if (LZZ == 3) {
				ZRE4J = MathUtilsJN.roundOff((RE4 * ZAHL360) / ZAHL700);
				ZVBEZJ = MathUtilsJN.roundOff((VBEZ * ZAHL360) / ZAHL700);
				JLFREIB = MathUtilsJN.roundOff((LZZFREIB * ZAHL360) /  ZAHL700);
				JLHINZU = MathUtilsJN.roundOff((LZZHINZU * ZAHL360) / ZAHL700);
			} else {
				ZRE4J = MathUtilsJN.roundOff((RE4 * ZAHL360) / ZAHL100);
				ZVBEZJ = MathUtilsJN.roundOff((VBEZ * ZAHL360) / ZAHL100);
				JLFREIB = MathUtilsJN.roundOff((LZZFREIB * ZAHL360) / ZAHL100);
				JLHINZU = MathUtilsJN.roundOff((LZZHINZU * ZAHL360) / ZAHL100);
			}
		}

		/// <summary>
		/// Ermittlung des Jahresarbeitslohns nach § 39b Abs. 2 Satz 3, 2. Halbsatz EStG, der Freibeträge nach
		/// § 39a Abs. 1 Satz 1 Nrn. 7 und 8 EStG z hinzugerechnet worden sind, vermindert um den
		/// Versorgungsfreibetrag nach § 19 Abs. 2 EStG in der 
		/// Fassung vor dem Inkrafttreten des Gesetzes zur nachgelagerten Besteuerung von Alterseinkünften
		/// Altersentlastungsbetrag nach § 24a EStG
		/// </summary>
		private void MRE4() {
			if (ZVBEZJ == 0.0M) {
				FVBZ = 0.0M;
				FVB = 0.0M;
				FVBZSO = 0.0M;
				FVBSO = 0.0M;
			} else {
				if (VJAHR < 2006) {
					J = 1;
				} else {
					// Example: VJAHR 2008 gives J 4, rate 0.352, cap 2640 and supplement cap 792.
					// From 2040 on, row 36 applies.
					J = VJAHR < 2040 ? VJAHR - 2004 : 36;
				}
				// For a yearly period the pension is built from the monthly amount times the
				// months paid, and both caps are prorated by ZMVB twelfths.
				if (LZZ == 1) {
					VBEZB = VBEZM * ZMVB + VBEZS;
					HFVB = TAB2[J] / ZAHL12 * ZMVB;
					FVBZ = Math.Ceiling(TAB3[J] / ZAHL12 * ZMVB);
				} else {
					VBEZB = MathUtilsJN.roundOff(VBEZM * ZAHL12 + VBEZS);
					HFVB = TAB2[J];
					FVBZ = TAB3[J];
				}
				// The relief is the rate (a percent, hence /100) of the yearly pension, then cut
				// to the cap.
				FVB = MathUtilsJN.roundUp(VBEZB * TAB1[J] / ZAHL100);
				if (FVB > HFVB) {
					FVB = HFVB;
				}
				// Death benefits and capital payouts get a separate relief FVBSO on top of FVB,
				// capped at the full-year cap. They are used only when MRE4SONST picks the SO
				// values.
				VBEZBSO = STERBE + VKAPA;
				FVBSO = MathUtilsJN.roundUp(FVB + VBEZBSO * TAB1[J] / ZAHL100);
				if (FVBSO > TAB2[J]) {
					FVBSO = TAB2[J];
				}
				HFVBZSO = MathUtilsJN.roundOff(((VBEZB + VBEZBSO) / ZAHL100) - FVBSO);
				// The supplement can never exceed what remains of the pension after the relief.
				FVBZSO = TAB3[J] > HFVBZSO ? Math.Ceiling(HFVBZSO) : TAB3[J];
				HFVBZ = MathUtilsJN.roundOff((VBEZB / ZAHL100 - FVB));
				if (FVBZ > HFVBZ) {
					FVBZ = Math.Ceiling(HFVBZ);
				}
			}
			MRE4ALTE();
		}

		/// <summary>
		/// Altersentlastungsbetrag (§ 24a EStG)
		/// </summary>
		private void MRE4ALTE() {
			if (ALTER1 == 0) {
				ALTE = 0.0M;
			} else {
				if (AJAHR < 2006) {
					K = 1;
				} else if (AJAHR < 2040) {
					K = AJAHR - 2004;
				} else {
					K = 36;
				}
				// Only pay other than pension counts for the age relief, and the result is capped
				// by TAB5.
				BMG = ZRE4J - ZVBEZJ;
				ALTE = MathUtilsJN.roundUp(BMG * TAB4[K]);
				HBALTE = TAB5[K];
				if (ALTE > HBALTE) {
					ALTE = HBALTE;
				}
			}
		}

		/// <summary>
		/// Ermittlung Jahresarbeitslohn ZRE4VP
		/// </summary>
		private void MRE4ABZ() {
			// ZRE4 includes the period allowances and additions, while ZRE4VP leaves them out
			// because it is the base for the pension-insurance lump sum. Both are floored at zero.
			ZRE4 = MathUtilsJN.roundOff(ZRE4J - FVB - ALTE - JLFREIB + JLHINZU);
			if (ZRE4 < decimal.Zero) {
				ZRE4 = decimal.Zero;
			}
			ZRE4VP = MathUtilsJN.roundOff(ZRE4J - FVB - ALTE);
			if (ZRE4VP < decimal.Zero) {
				ZRE4VP = decimal.Zero;
			}
			ZVBEZ = MathUtilsJN.roundOff((ZVBEZJ - FVB));
			if (ZVBEZ < decimal.Zero) {
				ZVBEZ = decimal.Zero;
			}
		}

		/// <summary>
		/// Ermittlung der festen Tabellenfreibeträge
		/// </summary>
		private void MZTABFB() {
			ANP = 0.0M;
			// The supplement is cut so that it does not exceed the remaining pension.
			if(ZVBEZ >= decimal.Zero && ZVBEZ < FVBZ) {
				FVBZ = Math.Floor(ZVBEZ);
			}
			// Classes 6 and above get no pension supplement. In lower classes the pension part of
			// ANP is at most 102.
			if(STKL < 6) {
				if (ZVBEZ > decimal.Zero) {
					var hilfsH1 = ZVBEZ - FVBZ;
					ANP = hilfsH1 < 102 ? Math.Floor(ZVBEZ - FVBZ) : 102;
				}
			} else {
				FVBZ = 0.0M;
				FVBZSO = 0.0M;
			}
			if(STKL < 6 && ZRE4 > ZVBEZ) {
				// The employee lump sum adds at most 920 for the pay above the pension part.
				// Example: ZRE4 30000 and ZVBEZ 0 give ANP 920.
				ANP = (ZRE4 - ZVBEZ) < 920 ? Math.Floor(ANP + ZRE4 - ZVBEZ) : ANP + 920;
			}
			KZTAB = 1;
			// Class 3 sets KZTAB to 2 for the splitting tariff. Class 4 gets half the child amount
			// per child, and classes 5 and 6 get none.
			if(STKL == 1) {
				SAP = 36;
				KFB = Math.Floor(ZKF * 5808);
			} else if (STKL == 2) {
				EFA = 1308;
				SAP = 36;
				KFB = Math.Floor(ZKF * 5808);
			} else if (STKL == 3) {
				KZTAB = 2;
				SAP = 72;
				KFB = Math.Floor(ZKF * 5808);
			} else if (STKL == 4) {
				SAP = 36;
				KFB = Math.Floor(ZKF * 2904);
			} else {
				KFB = 0.0M;
			}
			ZTABFB = MathUtilsJN.roundOff((EFA + ANP + SAP + FVBZ));
		}

		/// <summary>
		/// Tarifliche Einkommensteuer
		/// </summary>
		private void MLSTJAHR() {
			// Only classes below 5 receive the insurance lump sum; for classes 5 and 6 it is zero.
			if (STKL < 5) {
				UPEVP();
			} else {
				VSP = decimal.Zero;
			}
			if (KENNVMT == 0) {
				ZVE = MathUtilsJN.roundOff(ZRE4 - ZTABFB - VSP);
			} else if (KENNVMT == 1) {
				ZVE = MathUtilsJN.roundOff(ZRE4OSO - ZTABFBOSO + ZRE4VMT - VSP);
			} else {
				ZVE = MathUtilsJN.roundOff(((ZRE4 - ZTABFB - VSP) / ZAHL5));
			}
			// X is the income per KZTAB share that UPTAB07 uses.
			if (ZVE < ZAHL1) {
				ZVE = decimal.Zero;
				X = decimal.Zero;
			} else {
				X = Math.Floor(ZVE / KZTAB);
			}
			// Classes 5 and 6 use MST5_6, which calls UPTAB07 with scaled incomes.
			if (STKL < 5) {
				UPTAB07();
			} else {
				MST5_6();
			}
		}

		/// <summary>
		/// Vorsorgepauschale nach § 39b Abs. 2 Satz 5 Nr. 3 EStG 
		/// (Jahresbetrag) nach Maßgabe der elektronischen
		/// Lohnsteuerabzugsmerkmale/Besonderheit bis einschließlich 2004: 
		/// die für den Lohnabrechnungszeitraum einbehaltene Rentenversicherung und Arbeitslosenversicherung
		/// </summary>
		private void UPEVP() {
			// With KRV above 0 the pension part VSP1 is dropped. Otherwise ZRE4VP is capped in the
			// field itself, so MVSP also sees the capped value.
			if (KRV > 0) {
				VSP1 = decimal.Zero;
			} else {
				if (ZRE4VP > 63600) {
					ZRE4VP = 63600;
				}
				VSP1 = MathUtilsJN.roundOff(ZRE4VP * 0.32M);
				VSP1 = MathUtilsJN.roundOff(VSP1 * 0.0995M);
			}
			VSP2 = MathUtilsJN.roundOff(ZRE4VP * 0.11M);
			VHB = MathUtilsJN.roundOff(KZTAB * 1500.0M);
			if (VSP2 > VHB) {
				VSP2 = VHB;
			}
			VSPN = Math.Ceiling(VSP1 + VSP2);
			MVSP();
			// The larger of the new lump sum VSPN and the result of MVSP is kept.
			if (VSPN > VSP) {
				VSP = MathUtilsJN.roundOff(VSPN);
			}
		}

		/// <summary>
		/// Computes the older lump sum, capped per KZTAB share. KRV 1 uses the short cap, and any
		/// other value uses the stepwise split in UMVSP.
		/// </summary>
		private void MVSP() {
			VSPO = MathUtilsJN.roundOff(ZRE4VP * 0.2M);
			VSPVOR = MathUtilsJN.roundOff(KZTAB * 3068.0M);
			VSPMAX1 = KZTAB * 1334.0M;
			VSPMAX2 = KZTAB * 667.0M;
			VSPKURZ = KZTAB * 1134.0M;
			if(KRV == 1) {
				VSP = VSPO > VSPKURZ ? VSPKURZ : Math.Floor(VSPO);
			} else {
				UMVSP();
			}
		}

		/// <summary>
		/// The first VSPVOR counts fully, the next VSPMAX1 counts fully, and half of the rest
		/// counts up to VSPMAX2. Truncation happens only at the end.
		/// </summary>
		private void UMVSP() {
			VSPVOR = MathUtilsJN.roundOff((VSPVOR - ZRE4VP * 0.16M));
			if(VSPVOR < decimal.Zero) {
				VSPVOR = decimal.Zero;
			}
			if(VSPO > VSPVOR) {
				VSP = VSPVOR;
				VSPREST = VSPO - VSPVOR;
				if(VSPREST > VSPMAX1) {
					VSP += VSPMAX1;
					VSPREST = MathUtilsJN.roundUp((VSPREST - VSPMAX1) / ZAHL2);
					if(VSPREST > VSPMAX2) {
						VSP = Math.Floor(VSP + VSPMAX2);
					} else {
						VSP = Math.Floor(VSP + VSPREST);
					}
				} else {
					VSP = Math.Floor(VSP + VSPREST);
				}
			} else {
				VSP = Math.Floor(VSPO);
			}
		}

		/// <summary>
		/// Above 25812 the tax on the first 25812 comes from UP5_6 and each unit above adds 0.42,
		/// or 0.45 above 200000. Between 9144 and 25812 the lower of the direct result and the 9144
		/// result plus 0.42 per unit is used.
		/// </summary>
		private void MST5_6() {
			ZZX = X;
			if(ZZX > 25812) {
				ZX = 25812;
				UP5_6();
				if(ZZX > 200000) {
					ST = Math.Floor(ST + 73158.96M);
					ST = Math.Floor(ST + (ZZX - 200000) * 0.45M);
				} else {
					ST = Math.Floor(ST + (ZZX - 25812) * 0.42M);
				}
			} else {
				ZX = ZZX;
				UP5_6();
				if(ZZX > 9144) {
					VERGL = ST;
					ZX = 9144;
					UP5_6();
					HOCH = Math.Floor(ST + (ZZX - 9144) * 0.42M);
					ST = HOCH < VERGL ? HOCH : VERGL;
				}
			}
		}

		/// <summary>
		/// Takes the larger of 15% of ZX and twice the tariff difference between 125% and 75% of
		/// ZX. X and ST are overwritten in the process.
		/// </summary>
		private void UP5_6() {
			X = MathUtilsJN.roundOff(ZX * 1.25M);
			UPTAB07();
			ST1 = ST;
			X = MathUtilsJN.roundOff((ZX * 0.75M));
			UPTAB07();
			ST2 = ST;
			DIFF = (ST1 - ST2) * ZAHL2;
			MIST = Math.Floor((ZX * 0.15M));
			ST = MIST > DIFF ? MIST : DIFF;
		}

		/// <summary>
		/// Solidaritätszuschlag und Bemessungsgrundlage
		/// für die Kirchenlohnsteuer im Lohnzahlungszeitraum
		/// </summary>
		private void MSOLZ() {
			// The free limit doubles for class 3. Example: KZTAB 1 and JBMG 2000 give SOLZJ 110,
			// which is below SOLZMIN 205.6, so 110 is kept.
			SOLZFREI = 972 * KZTAB;
			if(JBMG > SOLZFREI) {
				SOLZJ = MathUtilsJN.roundOff(JBMG * 0.055M);
				SOLZMIN = MathUtilsJN.roundOff(((JBMG - SOLZFREI) * ZAHL2 / ZAHL10));
				if(SOLZMIN < SOLZJ) {
					SOLZJ = SOLZMIN;
				}
				JW = Math.Floor(SOLZJ * ZAHL100);
				UPANTEIL();
				SOLZLZZ = ANTEIL1;
			} else {
				SOLZLZZ = 0.0M;
			}
			// The church-tax base is the child-adjusted tax, split to the period.
			if (R > 0) {
				JW = JBMG * ZAHL100;
				UPANTEIL();
				BK = ANTEIL1;
			} else {
				BK = 0.0M;
			}
		}

		/// <summary>
		/// Example: LZZ 2 and JW 100000 give ANTEIL1 8333 and ANTEIL2 8334. Only ANTEIL1 is used by
		/// callers.
		/// </summary>
		private void UPANTEIL() {
			if(LZZ == 1) {
				ANTEIL1 = JW;
				ANTEIL2 = JW;
			} else if (LZZ == 2) {
				ANTEIL1 = Math.Floor(JW / ZAHL12);
				ANTEIL2 = Math.Ceiling(JW / ZAHL12);
			} else if(LZZ == 3) {
				ANTEIL1 = Math.Floor(JW * ZAHL7 / ZAHL360);
				ANTEIL2 = Math.Ceiling(JW * ZAHL7 / ZAHL360);
			} else {
				ANTEIL1 = Math.Floor(JW / ZAHL360);
				ANTEIL2 = Math.Ceiling(JW / ZAHL360);
			}
		}

		/// <summary>
		/// Berechnung Lohnsteuer auf Sonst. Bezüge sowie des SolZ 
		/// und der BK
		/// </summary>
		private void MSONST() {
			// Yearly figures are used from here on, so MRE4 takes the ZMVB branch. If ZMVB is 0 it
			// becomes 12 so the monthly pension counts for a full year.
			LZZ = 1;
			if(ZMVB == 0) {
				ZMVB = 12;
			}
			if (SONSTB == 0.0M) {
				LSTSO = 0.0M;
				STS = 0.0M;
				SOLZS = 0.0M;
				BKS = 0.0M;
			} else {
				// MOSONST computes the tax without the one-off payment into LSTOSO. The tax on the
				// one-off payment is the difference from a second run that includes it.
				MOSONST();
				ZRE4J = MathUtilsJN.roundOff((JRE4 + SONSTB) / ZAHL100);
				ZVBEZJ = MathUtilsJN.roundOff((JVBEZ + VBS) / ZAHL100);
				MRE4SONST();
				MLSTJAHR();
				LSTSO = ST * ZAHL100;
				STS = LSTSO - LSTOSO;
				if (STS < 0.0M) {
					STS = 0.0M;
				}
				// The one-off tax has no free limit for the surcharge, only truncation.
				SOLZS = Math.Floor(STS * 0.055M);
				if (R > 0) {
					BKS = STS;
				} else {
					BKS = 0.0M;
				}
			}
		}

		/// <summary>
		/// Berechnung Lohnsteuer auf Vergütungen für mehrjährige Tätigkeit 
		/// </summary>
		private void MVMT() {
			if(VKAPA < 0.0M) {
				VKAPA = 0.0M;
			}
			var hilfsH1 = VMT + VKAPA;
			if (hilfsH1 > decimal.Zero) {
				// If MSONST already produced LSTSO it serves as the base tax. Otherwise MOSONST is
				// run, which also refreshes ZRE4 and ZTABFB before they are saved.
				LST1 = (LSTSO == 0.0M) ? MOSONST() : LSTSO;
				ZRE4OSO = ZRE4;
				ZTABFBOSO = ZTABFB;
				FVBZOSO = FVBZ;
				ZRE4J = MathUtilsJN.roundOff((JRE4 + SONSTB + VMT + VKAPA) / ZAHL100);
				ZVBEZJ = MathUtilsJN.roundOff((JVBEZ + VBS + VKAPA) / ZAHL100);
				MRE4SONST();
				MLSTJAHR();
				LST3 = ST * ZAHL100;
				// The allowances are restored to the level without the multi-year payment before
				// the fifth-based runs.
				ZTABFB = MathUtilsJN.roundOff((ZTABFB - FVBZ + FVBZOSO));
				KENNVMT = 1;
				// If the regular income is negative after allowances, a fifth of the whole income
				// is taxed and multiplied by five. Otherwise the tax on a fifth of the extra
				// amount is added to the base, and the difference is multiplied by five.
				if (JRE4 + SONSTB - JFREIB + JHINZU < 0.0M) {
					KENNVMT = 2;
					MLSTJAHR();
					LST2 = ST * ZAHL100;
					STV = LST2 * ZAHL5;
				} else {
					ZRE4VMT = MathUtilsJN.roundOff((VMT/ZAHL100 + VKAPA/ZAHL100 - ZTABFB + ZTABFBOSO) / ZAHL5);
					MLSTJAHR();
					LST2 = ST * ZAHL100;
					STV = (LST2 - LST1) * ZAHL5;
				}
				// STV never exceeds the tax on adding the full amount at once, and never goes
				// below zero.
				LST3 = LST3 - LST1;
				if (LST3 < STV) {
					STV = LST3;
				}
				if (STV < 0.0M) {
					STV = 0.0M;
				}
				SOLZV = Math.Floor(STV * 0.055M);
				if (R > 0) {
					BKV = STV;
				} else {
					BKV = 0.0M;
				}
			} else {
				STV = 0.0M;
				SOLZV = 0.0M;
				BKV = 0.0M;
			}
		}

		/// <summary>
		/// Reruns the whole chain for the yearly input alone and returns the result in hundredths,
		/// also storing it in LSTOSO.
		/// </summary>
		private decimal MOSONST() {
			ZRE4J = MathUtilsJN.roundOff(JRE4/ZAHL100);
			ZVBEZJ = MathUtilsJN.roundOff(JVBEZ/ZAHL100);
			JLFREIB = MathUtilsJN.roundOff(JFREIB/ZAHL100);
			JLHINZU = MathUtilsJN.roundOff(JHINZU/ZAHL100);
			MRE4();
			MRE4ABZ();
			MZTABFB();
			MLSTJAHR();
			return LSTOSO = ST * ZAHL100;
		}

		/// <summary>
		/// Like the regular chain, but the SO variants of relief and supplement replace FVB and
		/// FVBZ between the steps that read them.
		/// </summary>
		private void MRE4SONST() {
			MRE4();
			FVB = FVBSO;
			MRE4ABZ();
			FVBZ = FVBZSO;
			MZTABFB();
		}

		private void UPTAB07() {
			// Piecewise tariff on X. Example: X 10000 gives Y 0.2336 and RW 1706.44, so ST is 398.
			// The result is multiplied by KZTAB.
			if(X < 7665) {
				ST = 0;
			} else if(X < 12740) {
				Y = MathUtilsJN.roundOff((X - 7664) / 10000, 6);
				RW = Y * 883.74M;
				RW = RW + 1500.0M;
				ST = Math.Floor(RW * Y);
			} else if(X < 52152) {
				Y = MathUtilsJN.roundOff((X - 12739) / 10000, 6);
				RW = Y * 228.74M;
				RW = RW + 2397;
				RW = RW * Y;
				ST = Math.Floor(RW + 989);
			} else if(X < 250001) {
				ST = Math.Floor(X * 0.42M - 7914.0M);
			} else {
				ST = Math.Floor(X * 0.45M - 15414.0M);
			}
			ST *= KZTAB;
		}

		#region MAPPING
		/// <summary>
		/// Mappen des Inputs auf die Instanzvariablen
		/// </summary>
		public void mapInput() {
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
		}

		/// <summary>
		/// Mappen der Output-Berechnung
		/// </summary>
		public void mapOutput() {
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
		#endregion
	}
}
