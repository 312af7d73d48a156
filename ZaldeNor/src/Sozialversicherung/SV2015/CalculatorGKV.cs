/*
 * Computes statutory health contributions for 2015 from the insurance status, several income kinds
 * and rates, and writes them to output. calculate branches on getVersicherungsstatus. The
 * voluntary path then branches again on getBerufsgruppe, and the KVDR statuses go to berechneKVDR.
 * Several paths fill the getBBGGKV ceiling in a fixed order: each income kind is subtracted from a
 * remaining amount diff, so later kinds are charged only on the room left. berechneBeitraegeRente
 * and berechneBeitraegeVBEZ return partial amounts in InternalOutput objects and, as a side
 * effect, also write rates or the ZuschussRV amount straight to output.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2015
{
	public class CalculatorGKV : BaseCalculatorGKVPV2015<IInputGKVPV>
	{
		public CalculatorGKV(IInputGKVPV input, IOutputGKVPV output) : base(input, output) {}

		public void calculate()
		{
			if(validateInput())
			{
				VersicherungsstatusGKVPV berechnungsTyp = input.getVersicherungsstatus();

				// A status without a case here leaves output unwritten.
				switch(berechnungsTyp)
				{
					case VersicherungsstatusGKVPV.FREIWILLIG:
						output.setBruttoAN(input.getSVBrutto());
						// A voluntary member whose SVBrutto is above 0 and at or below
						// getMinijobgrenze is handled like a compulsory member. SVBrutto of
						// exactly 0 still goes to berechneFreiwillig.
						if(input.getSVBrutto() > 0 && input.getSVBrutto() <= kernparameter.getMinijobgrenze())
						{
							berechnePflichtversichert(false);
						}
						else
						{
							berechneFreiwillig();
						}
						break;
					case VersicherungsstatusGKVPV.Pflichtversichert:
					case VersicherungsstatusGKVPV.GERINGFUEGIG_BESCHAEFTIGT:
						// Zero SVBrutto sets all three amounts and both rates to 0, does not call
						// berechnePflichtversichert, and leaves the gross values unset.
						if(input.getSVBrutto() == 0)
						{
							output.setBeitragAN(0);
							output.setBeitragAG(0);
							output.setBeitragGesamt(0);
							output.setBeitragssatzAN(0);
							output.setBeitragssatzAG(0);
						}
						else
						{
							// Apprentices keep SVBrutto as the employee gross. Everyone else gets
							// the value from SV_Tools.getGleitzonenEntgelt, while the employer
							// gross set below is always the full SVBrutto.
							if(input.isIstAzubi())
							{
								output.setBruttoAN(input.getSVBrutto());
							}
							else
							{
								output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
							}
							output.setBruttoAG(input.getSVBrutto());
							berechnePflichtversichert(false);
						}
						break;
					case VersicherungsstatusGKVPV.KVDR:
					case VersicherungsstatusGKVPV.FREIWILLIG_KVDR:
						output.setBruttoAN(input.getSVBrutto());
						berechneKVDR();
						break;
				}
			}
		}

		private void berechneFreiwillig()
		{
			// A given contribution is booked as both the employee amount and the total. The
			// employer amount and the rates are not written on this path.
			if(input.isIstBeitragsvorgabe())
			{
				output.setBeitragAN(input.getBeitragVorgegeben());
				output.setBeitragGesamt(input.getBeitragVorgegeben());
			}
			else
			{
				InternalOutput calcResult;
				switch(input.getBerufsgruppe())
				{
					case Berufsgruppe.SELBSTAENDIG:
					case Berufsgruppe.EXISTENZGRUENDER:
						berechneSelbstaendig();
						break;
					case Berufsgruppe.ARBEITNEHMERAEHNLICH_SELBSTAENDIG:
					case Berufsgruppe.KUENSTLER:
						// For these two groups, berechneDefault with both flags false does the
						// work and its five results are copied into output.
						calcResult = berechneDefault(false, false);
						output.setBeitragAN(calcResult.getBeitragAN());
						output.setBeitragAG(calcResult.getBeitragAG());
						output.setBeitragGesamt(calcResult.getBeitragGesamt());
						output.setBeitragssatzAN(calcResult.getBeitragssatzAN());
						output.setBeitragssatzAG(calcResult.getBeitragssatzAG());
						break;
					case Berufsgruppe.RENTNER:
						berechneFreiwilligRentner();
						break;
					default:
						berechneFreiwilligAllgemein();
						break;
				}
			}
		}

		/// <summary>
		/// Handles voluntary pensioners. The employer amount is always 0 and the total equals the
		/// employee sum of seven parts. If SVBrutto is above 0 and the seven income kinds together
		/// exceed the ceiling, the ceiling is charged as the pension part. The foreign pension and
		/// SVBrutto then share the ceiling, and VBEZ/LAK get only what SVBrutto leaves. If they
		/// stay under the ceiling, every kind is charged in full. Without SVBrutto, pensions come
		/// first, then VBEZ/LAK, Arbeitseinkommen and Sonstige fill the rest in that order.
		/// </summary>
		private void berechneFreiwilligRentner()
		{
			InternalOutput teilAN = new InternalOutput();
			InternalOutput teil2 = new InternalOutput();
			InternalOutput teilAG = new InternalOutput();

			decimal beitragArbeitsentgelt = 0;
			decimal beitragSonstige = 0;

			// The sum of all seven income kinds only decides which branch runs. It is not itself
			// charged.
			decimal maxSummeAlg = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK() + input.getArbeitseinkommen() + input.getSVBrutto() + input.getSonstige();
			decimal summeRenteVBEZLAK;
			if(input.getSVBrutto() > 0)
			{
				if(maxSummeAlg > input.getBBGGKV())
				{
					// Over the ceiling, the whole getBBGGKV amount is charged at
					// getBeitragssatzGKV plus the Zusatzbeitrag, with each product rounded
					// separately. The same amount is also written as ZuschussRV.
					var beitragRente = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV()) + MathUtilsJN.roundDefault(input.getBBGGKV() *input.getZusatzBeitrag());

					teilAN.setBeitragRente(beitragRente);
					output.setZuschussRV(beitragRente);

					// The foreign-pension rate is half of the full rate plus Zusatzbeitrag; for
					// example, 0.14 and 0.01 give 0.075.
					var beitragssatz = (kernparameter.getBeitragssatzGKV() + input.getZusatzBeitrag()) / 2;

					output.setBeitragssatzRenteAusland(beitragssatz);

					if(input.getRenteAusland() > input.getBBGGKV())
					{
						teilAN.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatz));
					}
					else
					{
						teilAN.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatz));

						// summe is the ceiling room left after the foreign pension, and SVBrutto
						// is charged on at most that room.
						decimal summe = input.getBBGGKV() - input.getRenteAusland();

						if(input.getSVBrutto() > summe)
						{
							teilAG.setBeitragAN(MathUtilsJN.roundDefault(summe * kernparameter.getBeitragssatzGKV()));
							teilAG.setBeitragAN(teilAG.getBeitragAN() + MathUtilsJN.roundDefault(summe * input.getZusatzBeitrag()));
						}
						else
						{
							teilAG.setBeitragAN(MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzGKV()));
							teilAG.setBeitragAN(teilAG.getBeitragAN() + MathUtilsJN.roundDefault(input.getSVBrutto() * input.getZusatzBeitrag()));

							// Only when SVBrutto fits entirely does the leftover room go to VBEZ
							// and LAK. In the other branch those stay uncharged.
							decimal diff = summe - input.getSVBrutto();

							summeRenteVBEZLAK = input.getLAK() + input.getVBEZ();

							teil2 = berechneBeitraegeVBEZ(summeRenteVBEZLAK, diff);
						}
					}
				}
				else
				{
					// Under the ceiling every income fits and is charged in full.
					teilAN = berechneBeitraegeRente();
					teil2 = berechneBeitraegeVBEZ(input.getLAK() + input.getVBEZ(), input.getBBGGKV());
					// SVBrutto and Arbeitseinkommen are added together before rounding, so they
					// share one rounding step per rate.
					beitragArbeitsentgelt = MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * kernparameter.getBeitragssatzGKV());
					beitragArbeitsentgelt += MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * input.getZusatzBeitrag());
					// Sonstige uses the reduced rate getBeitragssatzGKVErmaessigt, unlike the
					// wage-type incomes above.
					beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzGKVErmaessigt());
					beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
				}
			}
			else
			{
				// Without SVBrutto, domestic and foreign pensions are always charged through
				// berechneBeitraegeRente. The other kinds are charged only when that pension sum
				// is at or below the ceiling.
				decimal summeRenteAuswand = input.getRente() + input.getRenteAusland();

				teilAN = berechneBeitraegeRente();

				if(summeRenteAuswand <= input.getBBGGKV())
				{
					decimal diff = input.getBBGGKV() - summeRenteAuswand;

					decimal summeVBEZLAK = input.getLAK() + input.getVBEZ();

					teil2 = berechneBeitraegeVBEZ(summeVBEZLAK, diff);

					// Arbeitseinkommen and then Sonstige are charged only if VBEZ and LAK fit
					// completely. For example, a ceiling of 4000, pensions of 2500 and VBEZ/LAK of
					// 1000 leave 500, so an Arbeitseinkommen of 800 is charged on 500 and Sonstige
					// on nothing.
					if(summeVBEZLAK <= diff)
					{
						diff -= summeVBEZLAK;

						if(input.getArbeitseinkommen() > diff)
						{
							beitragArbeitsentgelt = MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKV());
							beitragArbeitsentgelt += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
						}
						else
						{
							beitragArbeitsentgelt = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzGKV());
							beitragArbeitsentgelt += MathUtilsJN.roundDefault(input.getArbeitseinkommen() * input.getZusatzBeitrag());

							diff -= input.getArbeitseinkommen();

							if(input.getSonstige() > diff)
							{
								beitragSonstige = MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKVErmaessigt());
								beitragSonstige += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
							}
							else
							{
								beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzGKVErmaessigt());
								beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
							}
						}
					}
				}
			}

			// The SVBrutto part travels in teilAG's BeitragAN slot. Local amounts that a branch
			// does not set stay at 0.
			decimal beitragAN = beitragArbeitsentgelt + teilAG.getBeitragAN() + teilAN.getBeitragRente() + teilAN.getBeitragRenteAusland() + teil2.getBeitragVBEZ() + teil2.getBeitragLAK() + beitragSonstige;

			output.setBeitragAN(beitragAN);
			output.setBeitragAG(0);
			output.setBeitragGesamt(beitragAN);
		}

		/// <summary>
		/// Handles the self-employed and founders. The minimum base depends on the founder flag,
		/// and the rate is the full one with a Krankengeld entitlement and the reduced one without.
		/// With isIstBerechnungTatsaechlicherBeitrag, Arbeitseinkommen is charged after being
		/// clamped between the minimum and the ceiling. Pensions, VBEZ/LAK, SVBrutto and Sonstige
		/// then fill the remaining room in that order, each only if all earlier ones fit. Without
		/// that flag, the whole ceiling is charged. The employer amount is always 0.
		/// </summary>
		private void berechneSelbstaendig()
		{
			decimal mbgSelbst;
			if(input.isIstExistenzgruender())
			{
				mbgSelbst = kernparameter.getMBG_GKVExistenzgruender();
			}
			else
			{
				mbgSelbst = kernparameter.getMBG_GKVSelbstaendig();
			}
			decimal beitragssatz;
			if(input.isIstAnspruchKrankengeld())
			{
				beitragssatz = kernparameter.getBeitragssatzGKV();
			}
			else
			{
				beitragssatz = kernparameter.getBeitragssatzGKVErmaessigt();
			}

			decimal basis;
			decimal beitraegeGesamt;

			InternalOutput teilAN = new InternalOutput();
			InternalOutput teil2 = new InternalOutput();

			decimal beitragArbeitsentgelt = 0;
			decimal beitragSonstige = 0;

			if(input.isIstBerechnungTatsaechlicherBeitrag())
			{
				// For example, with a minimum of 1000 and a ceiling of 4000, an Arbeitseinkommen
				// of 600 gives a basis of 1000, 5000 gives 4000, and 2500 stays 2500.
				if(input.getArbeitseinkommen() < mbgSelbst)
				{
					basis = mbgSelbst;
				}
				else if(input.getArbeitseinkommen() > input.getBBGGKV())
				{
					basis = input.getBBGGKV();
				}
				else
				{
					basis = input.getArbeitseinkommen();
				}

				beitraegeGesamt = MathUtilsJN.roundDefault(basis * beitragssatz);
				beitraegeGesamt += MathUtilsJN.roundDefault(basis * input.getZusatzBeitrag());

				decimal diff = input.getBBGGKV() - basis;

				decimal renteSumme = input.getRente() + input.getRenteAusland();

				// Pension contributions are always added, even when the pensions do not fit into
				// the room left after basis. Only the later kinds depend on that check.
				teilAN = berechneBeitraegeRente();

				if(renteSumme <= diff)
				{
					diff -= renteSumme;

					decimal summeVBEZLAK = input.getLAK() + input.getVBEZ();

					teil2 = berechneBeitraegeVBEZ(summeVBEZLAK, diff);

					if(summeVBEZLAK <= diff)
					{
						diff -= summeVBEZLAK;

						if(input.getSVBrutto() > diff)
						{
							beitragArbeitsentgelt = MathUtilsJN.roundDefault(diff * beitragssatz);
							beitragArbeitsentgelt += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
						}
						else
						{
							beitragArbeitsentgelt = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatz);
							beitragArbeitsentgelt += MathUtilsJN.roundDefault(input.getSVBrutto() * input.getZusatzBeitrag());

							diff -= input.getSVBrutto();

							if(input.getSonstige() > diff)
							{
								// Unlike in berechneFreiwilligRentner, Sonstige here uses the same
								// rate as the other incomes, chosen above from the Krankengeld
								// flag.
								beitragSonstige = MathUtilsJN.roundDefault(diff * beitragssatz);
								beitragSonstige += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
							}
							else
							{
								beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatz);
								beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
							}
						}
					}
				}
			}
			else
			{
				beitraegeGesamt = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatz);
				beitraegeGesamt += MathUtilsJN.roundDefault(input.getBBGGKV() * input.getZusatzBeitrag());
			}

			decimal beitragAN = beitraegeGesamt + teilAN.getBeitragRente() + teilAN.getBeitragRenteAusland() + teil2.getBeitragVBEZ() + teil2.getBeitragLAK() + beitragArbeitsentgelt + beitragSonstige;

			output.setBeitragAN(beitragAN);
			output.setBeitragAG(0);
			output.setBeitragGesamt(beitragAN);
			// Only the employee rate is written. The employer rate is left as it was.
			output.setBeitragssatzAN(beitragssatz + input.getZusatzBeitrag());
		}

		/// <summary>
		/// SVBrutto, clamped between getMBG_GKVAllgemein and the ceiling, is charged at the reduced
		/// rate plus Zusatzbeitrag. Sonstige is charged only on the room left below the ceiling.
		/// The wage and Sonstige parts are also written separately; the employer amount and the
		/// rates are not written.
		/// </summary>
		private void berechneFreiwilligAllgemein()
		{
			decimal mbgGKVAllgemein = kernparameter.getMBG_GKVAllgemein();

			decimal beitragssatzGKVErmaessigt = kernparameter.getBeitragssatzGKVErmaessigt();

			decimal basis;
			if(input.getSVBrutto() < mbgGKVAllgemein)
			{
				basis = mbgGKVAllgemein;
			}
			else if(input.getSVBrutto() <= input.getBBGGKV())
			{
				basis = input.getSVBrutto();
			}
			else
			{
				basis = input.getBBGGKV();
			}

			decimal beitragsSumme = MathUtilsJN.roundDefault(basis * beitragssatzGKVErmaessigt);
			beitragsSumme += MathUtilsJN.roundDefault(basis * input.getZusatzBeitrag());

			// For example, a ceiling of 4000 and SVBrutto of 3500 leave 500, so Sonstige of 800 is
			// charged on 500. SVBrutto below the minimum is lifted to the minimum, which shrinks
			// this room.
			decimal diff = input.getBBGGKV() - basis;

			decimal beitragSonstige;

			if(input.getSonstige() <= diff)
			{
				beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzGKVErmaessigt);
				beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
			}
			else
			{
				beitragSonstige = MathUtilsJN.roundDefault(diff * beitragssatzGKVErmaessigt);
				beitragSonstige += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
			}

			output.setBeitragSonstige(beitragSonstige);
			output.setBeitragArbeitsentgelt(beitragsSumme);
			decimal beitragAN = beitragsSumme + beitragSonstige;
			output.setBeitragAN(beitragAN);
			output.setBeitragGesamt(beitragAN);
		}

		/// <summary>
		/// Pensions are always charged. Everything else is charged only when domestic plus foreign
		/// pensions stay at or under the ceiling. In that case berechneArbeitnehmer supplies the
		/// employee and employer amounts for SVBrutto, VBEZ/LAK get the room left after SVBrutto
		/// and the pensions, and Arbeitseinkommen goes through berechneKVDRTeil3. The total adds
		/// the SVBrutto employer part to the employee sum.
		/// </summary>
		private void berechneKVDR()
		{
			InternalOutput teilAG = new InternalOutput();

			decimal beitragArbeitsentgelt = 0;

			decimal renteAuslandSumme = input.getRente() + input.getRenteAusland();

			InternalOutput teilRente = berechneBeitraegeRente();
			InternalOutput teil2 = new InternalOutput();

			if(renteAuslandSumme <= input.getBBGGKV())
			{
				if(input.getSVBrutto() > 0)
				{
					teilAG = berechneArbeitnehmer(false, true);
				}
				else
				{
					teilAG.setBeitragAG(0);
				}

				// diff can be negative when SVBrutto and pensions exceed the ceiling, so it is
				// floored at 0 before VBEZ/LAK use it.
				decimal diff = input.getBBGGKV() - input.getSVBrutto() - renteAuslandSumme;

				decimal renteSumme = input.getVBEZ() + input.getLAK();

				teil2 = berechneBeitraegeVBEZ(renteSumme, Math.Max(0m, diff));

				// Arbeitseinkommen is charged when VBEZ plus LAK are at most a twentieth of
				// getBezugsgroesse_GKVPV_West, or otherwise when they fit into diff. If neither
				// holds, it stays 0.
				if(kernparameter.getBezugsgroesse_GKVPV_West() / 20 >= renteSumme)
				{
					beitragArbeitsentgelt = berechneKVDRTeil3(renteAuslandSumme, renteSumme);
				}
				else if(renteSumme <= diff)
				{
					beitragArbeitsentgelt = berechneKVDRTeil3(renteAuslandSumme, renteSumme);
				}
			}

			output.setBeitragRente(teilRente.getBeitragRente());
			output.setBeitragRenteAusland(teilRente.getBeitragRenteAusland());
			output.setBeitragVBEZ(teil2.getBeitragVBEZ());
			output.setBeitragLAK(teil2.getBeitragLAK());
			output.setBeitragArbeitseinkommen(beitragArbeitsentgelt);
			decimal beitragAN = teilAG.getBeitragAN() + teilRente.getBeitragRente() + teilRente.getBeitragRenteAusland() + teil2.getBeitragVBEZ() + teil2.getBeitragLAK() + beitragArbeitsentgelt;
			output.setBeitragAN(beitragAN);
			output.setBeitragAG(teilAG.getBeitragAG());
			output.setBeitragGesamt(beitragAN + teilAG.getBeitragAG());
		}

		/// <summary>
		/// summeRente receives the domestic plus foreign pension sum, and summeVBEZ receives VBEZ
		/// plus LAK.
		/// </summary>
		private decimal berechneKVDRTeil3(decimal summeRente, decimal summeVBEZ)
		{
			decimal beitragArbeitsentgelt = 0;

			// This is the room left after pensions, VBEZ/LAK and SVBrutto, floored at 0. For
			// example, a ceiling of 4000, pensions of 2000, VBEZ of 500 and SVBrutto of 1000 leave
			// 500.
			decimal diff = Math.Max(0, input.getBBGGKV() - summeRente - summeVBEZ - input.getSVBrutto());

			// An Arbeitseinkommen at or below a twentieth of getBezugsgroesse_GKVPV_West yields 0.
			// Above that, it is charged on at most the room.
			if(kernparameter.getBezugsgroesse_GKVPV_West() / 20 < input.getArbeitseinkommen())
			{
				if(input.getArbeitseinkommen() > diff)
				{
					beitragArbeitsentgelt = MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKV());
					beitragArbeitsentgelt += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
				}
				else
				{
					beitragArbeitsentgelt = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzGKV());
					beitragArbeitsentgelt += MathUtilsJN.roundDefault(input.getArbeitseinkommen() * input.getZusatzBeitrag());
				}
			}

			return beitragArbeitsentgelt;
		}

		/// <summary>
		/// Charges the domestic pension at getBeitragssatzGKV_AN plus Zusatzbeitrag and writes the
		/// amount at getBeitragssatzGKV_AG to output as ZuschussRV. The foreign pension is charged
		/// at half the full rate plus Zusatzbeitrag. Above the ceiling, the ceiling is split by
		/// each pension's share; for example, 3000 and 2000 against 4000 give bases of 2400 and
		/// 1600. With only a foreign pension above the ceiling, ZuschussRV is not written.
		/// </summary>
		private InternalOutput berechneBeitraegeRente()
		{
			InternalOutput result = new InternalOutput();

			decimal beitragRente = 0;
			decimal beitragRenteAusland = 0;

			decimal summe = input.getRente() + input.getRenteAusland();

			decimal beitragssatz = (kernparameter.getBeitragssatzGKV() + input.getZusatzBeitrag()) / 2;

			output.setBeitragssatzRenteAusland(beitragssatz);

			if(summe > input.getBBGGKV())
			{
				if(input.getRenteAusland() > 0)
				{
					if(input.getRente() > 0)
					{
						decimal anteilRente = input.getRente() / summe;
						decimal anteilRenteAus = input.getRenteAusland() / summe;

						output.setZuschussRV(MathUtilsJN.roundDefault(anteilRente * input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG()));
						beitragRente = MathUtilsJN.roundDefault(anteilRente * input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AN());
						beitragRente += MathUtilsJN.roundDefault(anteilRente * input.getBBGGKV() * input.getZusatzBeitrag());
						beitragRenteAusland = MathUtilsJN.roundDefault(anteilRenteAus * input.getBBGGKV() * beitragssatz);
					}
					else
					{
						beitragRenteAusland = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatz);
					}
				}
				else
				{
					output.setZuschussRV(MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG()));
					beitragRente = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AN());
					beitragRente += MathUtilsJN.roundDefault(input.getBBGGKV() * input.getZusatzBeitrag());
				}
			}
			else
			{
				output.setZuschussRV(MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AG()));
				beitragRente = MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AN());
				beitragRente += MathUtilsJN.roundDefault(input.getRente() * input.getZusatzBeitrag());

				beitragRenteAusland = MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatz);
			}

			result.setBeitragRente(beitragRente);
			result.setBeitragRenteAusland(beitragRenteAusland);

			return result;
		}

		/// <summary>
		/// Charges VBEZ at the full rate and LAK at half of getBeitragssatzGKV, each plus
		/// Zusatzbeitrag. The actual amounts are used when summeVBEZ fits into diff; otherwise diff
		/// is split by their shares, and callers pass VBEZ plus LAK as summeVBEZ so the shares add
		/// up to 1. The local named output shadows the field, so the LAK rate goes through
		/// this.output.
		/// </summary>
		private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ, decimal diff)
		{
			InternalOutput output = new InternalOutput();

			decimal beitragVBEZ = 0;
			decimal beitragsLAK = 0;

			decimal beitragssatzLAK = kernparameter.getBeitragssatzGKV() / 2;

			this.output.setBeitragssatzLAK(beitragssatzLAK + input.getZusatzBeitrag());

			if(summeVBEZ > diff)
			{
				if(input.getLAK() > 0)
				{
					if(input.getVBEZ() > 0)
					{
						// For example, VBEZ 300 and LAK 100 with a diff of 200 give bases of 150
						// and 50.
						decimal anteilVBEZ = input.getVBEZ() / summeVBEZ;
						decimal anteilLAK = input.getLAK() / summeVBEZ;

						beitragVBEZ = MathUtilsJN.roundDefault(anteilVBEZ * diff * kernparameter.getBeitragssatzGKV());
						beitragVBEZ += MathUtilsJN.roundDefault(anteilVBEZ * diff * input.getZusatzBeitrag());
						beitragsLAK = MathUtilsJN.roundDefault(anteilLAK * diff * beitragssatzLAK);
						beitragsLAK += MathUtilsJN.roundDefault(anteilLAK * diff * input.getZusatzBeitrag());
					}
					else
					{
				 		beitragsLAK = MathUtilsJN.roundDefault(diff * beitragssatzLAK);
				 		beitragsLAK += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
					}
				}
				else
				{
			 		beitragVBEZ = MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKV());
			 		beitragVBEZ += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
				}
			}
			else
			{
				beitragVBEZ = MathUtilsJN.roundDefault(input.getVBEZ() * kernparameter.getBeitragssatzGKV());
				beitragVBEZ += MathUtilsJN.roundDefault(input.getVBEZ() * input.getZusatzBeitrag());
				beitragsLAK = MathUtilsJN.roundDefault(input.getLAK() * beitragssatzLAK);
				beitragsLAK += MathUtilsJN.roundDefault(input.getLAK() * input.getZusatzBeitrag());
			}

			output.setBeitragVBEZ(beitragVBEZ);
			output.setBeitragLAK(beitragsLAK);
			return output;
		}
		/// <summary>
		/// A negative SVBrutto throws, so this returns true whenever it returns at all.
		/// </summary>
		private bool validateInput()
		{
			if(input.getSVBrutto() < 0)
			{
				throw new Exception("SVBrutto < 0");
			}
			return true;
		}
	}
}
