/*
 * Computes care insurance (PV) contributions and rates for one person and writes them to the
 * output object, choosing the path by insurance status. calculate validates the input and then
 * dispatches: voluntary members go through berechneFreiwillig, which splits further by
 * occupational group, mandatory members go to the base class, and both pensioner statuses go to
 * berechneKVDR. The voluntary and pensioner schemes charge income parts one after another against
 * the room left under the ceiling BBGGKV. berechneBeitraegeRente and berechneBeitraegeVBEZ split a
 * capped base proportionally between two income kinds, and each also writes a rate into the output
 * as a side effect. When the childless surcharge flag is set, each base charged in this class also
 * carries the surcharge rate, rounded separately.
 */
namespace ZaldeNor.Sozialversicherung.SV2018
{
	using ZaldeNor.Sozialversicherung.Input;
	using ZaldeNor.Sozialversicherung.Output;

	using Common_Base_Calc.Types.Enums;

	using EvraRia.Util;

	public class CalculatorPV : BaseCalculatorGKVPV2018<IInputGKVPV>
	{
		public CalculatorPV(IInputGKVPV input, IOutputGKVPV output)
			: base(input, output)
		{
		}

		public void calculate()
		{
			// validateInput either returns true or throws, so the body runs for every non-negative
			// SVBrutto.
			if (this.validateInput())
			{
				switch (this.input.getVersicherungsstatus())
				{
					// KIND writes nothing to the output, so any values already there are left as
					// they were.
					case VersicherungsstatusGKVPV.KIND:
						break;
					// Privately insured persons get zero contributions and rates, and no gross
					// values are written.
					case VersicherungsstatusGKVPV.PRIVAT:
						this.output.setBeitragAN(0);
						this.output.setBeitragAG(0);
						this.output.setBeitragGesamt(0);
						this.output.setBeitragssatzAN(0);
						this.output.setBeitragssatzAG(0);
						break;
					case VersicherungsstatusGKVPV.FREIWILLIG:
						// Only BruttoAN is set for voluntary members; BruttoAG is not written on
						// this path.
						this.output.setBruttoAN(this.input.getSVBrutto());
						this.berechneFreiwillig();
						break;
					case VersicherungsstatusGKVPV.PFLICHTVERSICHERT:
						// A mandatory member with zero gross gets all-zero contributions and rates
						// before any base-class calculation runs.
						if (this.input.getSVBrutto() == 0)
						{
							this.output.setBeitragAN(0);
							this.output.setBeitragAG(0);
							this.output.setBeitragGesamt(0);
							this.output.setBeitragssatzAN(0);
							this.output.setBeitragssatzAG(0);
						}
						else
						{
							if (this.input.isIstAzubi())
							{
								this.output.setBruttoAN(this.input.getSVBrutto());
							}
							else
							{
								// Non-apprentices get the employee gross from
								// SV_Tools.getGleitzonenEntgelt, while the employer gross below
								// always uses the plain SVBrutto.
								this.output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(this.input, this.kernparameter));
							}

							this.output.setBruttoAG(this.input.getSVBrutto());
							this.berechnePflichtversichert(true);
						}

						break;
					// Both statuses share the pensioner calculation in berechneKVDR.
					case VersicherungsstatusGKVPV.PVDR:
					case VersicherungsstatusGKVPV.RENTNERKV:
						this.output.setBruttoAN(this.input.getSVBrutto());
						this.berechneKVDR();

						break;
				} ///switch
			} ///if
		}

		///-------------------------------------------------------------------------------------------------
		/// <summary>	Berechne freiwillige PV Beiträge/-satz. </summary>
		///-------------------------------------------------------------------------------------------------
		private void berechneFreiwillig()
		{
			// A given contribution replaces the calculation: it is written as the AN and total
			// contribution, while the AG contribution and the rates are not written here.
			if (this.input.isIstBeitragsvorgabe())
			{
				this.output.setBeitragAN(this.input.getBeitragVorgegeben());
				this.output.setBeitragGesamt(this.input.getBeitragVorgegeben());
			}
			else
			{
				InternalOutput intOut;
				Berufsgruppe? pvBerufsgruppe = input.getBerufsgruppe();

				// APO and AERZTE use the self-employed scheme, UEBRIGE and GENERALAGENTEN take
				// their results from the base-class default calculation, and RENTNER uses the
				// pensioner scheme. Every other group, including a null group, falls to the
				// general scheme.
				switch (pvBerufsgruppe)
				{
					case Berufsgruppe.APO:
					case Berufsgruppe.AERZTE:
						this.berechneSelbstaendig();
						break;
					
					case Berufsgruppe.UEBRIGE:
					case Berufsgruppe.GENERALAGENTEN:
						// All five values are copied from the InternalOutput, so on this path the
						// AG share and both rates come from the base class.
						intOut = this.berechneDefault(true, false);
						this.output.setBeitragAN(intOut.getBeitragAN());
						this.output.setBeitragAG(intOut.getBeitragAG());
						this.output.setBeitragGesamt(intOut.getBeitragGesamt());
						this.output.setBeitragssatzAN(intOut.getBeitragssatzAN());
						this.output.setBeitragssatzAG(intOut.getBeitragssatzAG());
						break;
					
					case Berufsgruppe.RENTNER:
						this.berechneFreiwilligRentner();
						break;
					default:
						this.berechneFreiwilligAllgemein();
						break;
				}
			}
		}

		///-------------------------------------------------------------------------------------------------
		/// <summary>	Berechne freiwillge PV Beiträge Rentner (in der Vorjahrskalkulation [Schreibweise 2016] -> "KVDR"). </summary>
		///-------------------------------------------------------------------------------------------------
		private void berechneFreiwilligRentner()
		{
			// A part that a branch skips keeps its freshly created object and is still summed at
			// the end.
			InternalOutput intOutRenteSV = new InternalOutput();
			InternalOutput intOutVBEZ = new InternalOutput();
			InternalOutput intOutAN = new InternalOutput();

			decimal beitragSumSonstige = 0;
			decimal beitragSVBrutto = 0;

			// Voluntary pensioners bear both halves, so the AN and AG care rates for the
			// Bundesland are added into one rate that is charged entirely to the member.
			decimal beitragssatzGesamtAN = SV_Tools.getBeitragssatzPflegeAN(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland())
					+ SV_Tools.getBeitragssatzPflegeAG(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland());

			decimal beitragMBGSV = 0;

			// There are two schemes. With SVBrutto, the total of all income kinds is compared to
			// the ceiling. Without it, the parts fill the ceiling one after another: pensions,
			// then VBEZ plus LAK, then earned income, then other income.
			if (this.input.getSVBrutto() > 0)
			{
				decimal summeR = this.input.getRente()
						+ this.input.getRenteAusland()
						+ this.input.getVBEZ()
						+ this.input.getLAK()
						+ this.input.getArbeitseinkommen()
						+ this.input.getSVBrutto()
						+ this.input.getSonstige();

				// Above the ceiling, the pension part is charged on the full ceiling and the
				// foreign pension on at most the ceiling. Only if the foreign pension is within
				// the ceiling is SVBrutto charged, on the room left after the foreign pension.
				if (summeR > this.input.getBBGGKV())
				{
					decimal beitragRente = MathUtilsJN.roundDefault(this.input.getBBGGKV() * beitragssatzGesamtAN);

					if (this.input.isPflegezuschlag())
					{
						beitragRente += MathUtilsJN.roundDefault(this.input.getBBGGKV() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
					}

					intOutRenteSV.setBeitragRente(beitragRente);

					if (this.input.getRenteAusland() > this.input.getBBGGKV())
					{
						intOutRenteSV.setBeitragRenteAusland(MathUtilsJN.roundDefault(this.input.getBBGGKV() * beitragssatzGesamtAN));

						if (this.input.isPflegezuschlag())
						{
							intOutRenteSV.setBeitragRenteAusland(intOutRenteSV.getBeitragRenteAusland()
									+ MathUtilsJN.roundDefault(this.input.getBBGGKV() * this.kernparameter.getBeitragssatzPVZusatzkinderlos()));
						}
					}
					else
					{
						intOutRenteSV.setBeitragRenteAusland(MathUtilsJN.roundDefault(this.input.getRenteAusland() * beitragssatzGesamtAN));

						if (this.input.isPflegezuschlag())
						{
							intOutRenteSV.setBeitragRenteAusland(intOutRenteSV.getBeitragRenteAusland()
									+ MathUtilsJN.roundDefault(this.input.getRenteAusland() * this.kernparameter.getBeitragssatzPVZusatzkinderlos()));
						}

						// The ceiling less the foreign pension. It becomes the cap for the SVBrutto
						// part.
						decimal diffRenteAuslandBBGGKV = this.input.getBBGGKV() - this.input.getRenteAusland();

						// Example: a ceiling of 4000 and a foreign pension of 1000 leave 3000.
						// SVBrutto 3500 is then charged on 3000 only and VBEZ/LAK get nothing,
						// while SVBrutto 2000 is charged in full and leaves 1000 as the cap for
						// VBEZ plus LAK.
						if (this.input.getSVBrutto() > diffRenteAuslandBBGGKV)
						{
							intOutAN.setBeitragAN(MathUtilsJN.roundDefault(diffRenteAuslandBBGGKV * beitragssatzGesamtAN));
							if (this.input.isPflegezuschlag())
							{
								intOutAN.setBeitragAN(intOutAN.getBeitragAN() + MathUtilsJN.roundDefault(diffRenteAuslandBBGGKV * this.kernparameter.getBeitragssatzPVZusatzkinderlos()));
							}
						}
						else
						{
							intOutAN.setBeitragAN(MathUtilsJN.roundDefault(this.input.getSVBrutto() * beitragssatzGesamtAN));

							if (this.input.isPflegezuschlag())
							{
								intOutAN.setBeitragAN(intOutAN.getBeitragAN()
										+ MathUtilsJN.roundDefault(this.input.getSVBrutto() * this.kernparameter.getBeitragssatzPVZusatzkinderlos()));
							}

							diffRenteAuslandBBGGKV = diffRenteAuslandBBGGKV - this.input.getSVBrutto();

							decimal summeVBEZ = this.input.getLAK() + this.input.getVBEZ();

							// The room left after SVBrutto becomes the cap passed to
							// berechneBeitraegeVBEZ.
							intOutVBEZ = this.berechneBeitraegeVBEZ(summeVBEZ, diffRenteAuslandBBGGKV);
						}
					}
				}
				else
				{
					// When the whole sum stays within the ceiling, every income fits and is
					// charged in full: pensions, VBEZ plus LAK, SVBrutto with earned income, and
					// other income.
					intOutRenteSV = this.berechneBeitraegeRente();
					// The full ceiling is passed as the cap because the total of all income
					// already fits below it.
					intOutVBEZ = this.berechneBeitraegeVBEZ(this.input.getLAK() + this.input.getVBEZ(), this.input.getBBGGKV());
					// Earned income is charged together with SVBrutto here, as one rounded amount.
					beitragSVBrutto = MathUtilsJN.roundDefault((this.input.getSVBrutto() + this.input.getArbeitseinkommen()) * beitragssatzGesamtAN);
					beitragSumSonstige = MathUtilsJN.roundDefault(this.input.getSonstige() * beitragssatzGesamtAN);

					if (this.input.isPflegezuschlag())
					{
						beitragSVBrutto += MathUtilsJN.roundDefault((this.input.getSVBrutto() + this.input.getArbeitseinkommen()) * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
						beitragSumSonstige += MathUtilsJN.roundDefault(this.input.getSonstige() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
					}
				}
			}
			else
			{
				// Without SVBrutto, only the pensions are compared to the ceiling. If they already
				// exceed it, nothing beyond the pension contributions and the minimum-base amount
				// is charged.
				decimal summeRV = this.input.getRente() + this.input.getRenteAusland();

				intOutRenteSV = this.berechneBeitraegeRente();

				if (summeRV <= this.input.getBBGGKV())
				{
					decimal diffRenteAuslandBBGGKV = this.input.getBBGGKV() - summeRV;

					decimal summeVBEZ = this.input.getLAK() + this.input.getVBEZ();

					intOutVBEZ = this.berechneBeitraegeVBEZ(summeVBEZ, diffRenteAuslandBBGGKV);

					// Earned income and other income are charged only when VBEZ plus LAK fit into
					// the room; otherwise the room counts as used up.
					if (summeVBEZ <= diffRenteAuslandBBGGKV)
					{
						diffRenteAuslandBBGGKV = diffRenteAuslandBBGGKV - summeVBEZ;

						// Example: a ceiling of 4000, pensions of 2000 and VBEZ plus LAK of 500
						// leave 1500. Earned income of 2000 is then charged on 1500 and other
						// income gets nothing, while earned income of 1000 leaves 500 as the cap
						// for other income.
						if (this.input.getArbeitseinkommen() > diffRenteAuslandBBGGKV)
						{
							beitragSVBrutto = MathUtilsJN.roundDefault(diffRenteAuslandBBGGKV * beitragssatzGesamtAN);

							if (this.input.isPflegezuschlag())
							{
								beitragSVBrutto += MathUtilsJN.roundDefault(diffRenteAuslandBBGGKV * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
							}
						}
						else
						{
							beitragSVBrutto = MathUtilsJN.roundDefault(this.input.getArbeitseinkommen() * beitragssatzGesamtAN);

							if (this.input.isPflegezuschlag())
							{
								beitragSVBrutto += MathUtilsJN.roundDefault(this.input.getArbeitseinkommen() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
							}

							diffRenteAuslandBBGGKV = diffRenteAuslandBBGGKV - this.input.getArbeitseinkommen();

							if (this.input.getSonstige() > diffRenteAuslandBBGGKV)
							{
								beitragSumSonstige = MathUtilsJN.roundDefault(diffRenteAuslandBBGGKV * beitragssatzGesamtAN);

								if (this.input.isPflegezuschlag())
								{
									beitragSumSonstige += MathUtilsJN.roundDefault(diffRenteAuslandBBGGKV * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
								}
							}
							else
							{
								beitragSumSonstige = MathUtilsJN.roundDefault(this.input.getSonstige() * beitragssatzGesamtAN);

								if (this.input.isPflegezuschlag())
								{
									beitragSumSonstige += MathUtilsJN.roundDefault(this.input.getSonstige() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
								}
							}
						}
					}
				}

				decimal summandBeitrag = beitragssatzGesamtAN;

				if (this.input.isPflegezuschlag())
				{
					summandBeitrag = beitragssatzGesamtAN + this.kernparameter.getBeitragssatzPVZusatzkinderlos();
				}

				// The minimum-base amount uses the same combined rate, plus the surcharge if
				// flagged, together with the general minimum base, and it is added to the total
				// below.
				beitragMBGSV = SV_Tools.getBeitragMBG(summandBeitrag, this.kernparameter.getMBG_GKVAllgemein(), this.input);
			}

			// Every part is summed into the member's contribution; the AG contribution stays zero
			// and the total equals the AN amount.
			decimal beitragAN = beitragSVBrutto
					+ intOutRenteSV.getBeitragRente()
					+ intOutRenteSV.getBeitragRenteAusland()
					+ intOutVBEZ.getBeitragVBEZ()
					+ intOutVBEZ.getBeitragLAK()
					+ beitragSumSonstige
					+ beitragMBGSV;

			if (this.input.isPflegezuschlag())
			{
				// The reported AN rate is the combined AN plus AG rate, matching how the parts
				// were charged.
				this.output.setBeitragssatzAN(beitragssatzGesamtAN + this.kernparameter.getBeitragssatzPVZusatzkinderlos());
			}
			else
			{
				this.output.setBeitragssatzAN(beitragssatzGesamtAN);
			}

			this.output.setBeitragssatzAG(0);

			this.output.setBeitragAN(beitragAN);
			this.output.setBeitragAG(0);
			this.output.setBeitragGesamt(beitragAN);
		}

		///-------------------------------------------------------------------------------------------------
		/// <summary>	Berechne freiwillige PV Beiträge/-satz Selbständiger. </summary>
		///-------------------------------------------------------------------------------------------------
		private void berechneSelbstaendig()
		{
			// The minimum base depends on the start-up flag: founders use the founder minimum, all
			// others the self-employed minimum.
			decimal mbgpv;

			if (this.input.isIstExistenzgruender())
			{
				mbgpv = MathUtilsJN.roundDefault(this.kernparameter.getMBG_GKVExistenzgruender());
			}
			else
			{
				mbgpv = MathUtilsJN.roundDefault(this.kernparameter.getMBG_GKVSelbstaendig());
			}

			// Unlike the pensioner scheme, only the AN half of the care rate is charged here.
			decimal bpsatzPVAN = SV_Tools.getBeitragssatzPflegeAN(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland());

			decimal beitragStatt;
			InternalOutput intOutRenteSV = new InternalOutput();
			InternalOutput intOutVBEZ = new InternalOutput();

			decimal beitragSVBrutto = 0;
			decimal beitragSonstige = 0;

			decimal arbeitseinkommenSelbstaendiger;
			decimal diffBBGGKV;
			decimal summeRV;
			decimal summeVBEZ;

			// For an actual-contribution calculation, earned income is clamped and the other
			// income kinds fill the remaining room. Otherwise the contribution is taken on the
			// full ceiling and no other part is charged.
			if (this.input.isIstBerechnungTatsaechlicherBeitrag())
			{
				// Clamp example: with a minimum of 2000 and a ceiling of 4000, earned income of
				// 1500 becomes 2000 and 5000 becomes 4000. The lower bound is tested first.
				if (this.input.getArbeitseinkommen() < mbgpv)
				{
					arbeitseinkommenSelbstaendiger = mbgpv;
				}
				else if (this.input.getArbeitseinkommen() > this.input.getBBGGKV())
				{
					arbeitseinkommenSelbstaendiger = this.input.getBBGGKV();
				}
				else
				{
					arbeitseinkommenSelbstaendiger = this.input.getArbeitseinkommen();
				}

				beitragStatt = MathUtilsJN.roundDefault(arbeitseinkommenSelbstaendiger * bpsatzPVAN);

				if (this.input.isPflegezuschlag())
				{
					beitragStatt = beitragStatt + MathUtilsJN.roundDefault(arbeitseinkommenSelbstaendiger * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
				}

				// This is the room under the ceiling left after the earned income. Pensions, VBEZ
				// plus LAK, SVBrutto and other income are fitted into it in that order.
				diffBBGGKV = this.input.getBBGGKV() - arbeitseinkommenSelbstaendiger;

				summeRV = this.input.getRente() + this.input.getRenteAusland();

				// berechneBeitraegeRente caps pensions against the full ceiling, not against this
				// room; the room only decides whether the later parts are charged.
				intOutRenteSV = this.berechneBeitraegeRente();

				// If the pensions do not fit into the room, no VBEZ, LAK, SVBrutto or other income
				// is charged.
				if (summeRV <= diffBBGGKV)
				{
					diffBBGGKV = diffBBGGKV - summeRV;
					summeVBEZ = this.input.getLAK() + this.input.getVBEZ();
					intOutVBEZ = this.berechneBeitraegeVBEZ(summeVBEZ, diffBBGGKV);

					if (summeVBEZ <= diffBBGGKV)
					{
						diffBBGGKV = diffBBGGKV - summeVBEZ;

						if (this.input.getSVBrutto() > diffBBGGKV)
						{
							beitragSVBrutto = MathUtilsJN.roundDefault(diffBBGGKV * bpsatzPVAN);

							if (this.input.isPflegezuschlag())
							{
								beitragSVBrutto += MathUtilsJN.roundDefault(diffBBGGKV * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
							}
						}
						else
						{
							beitragSVBrutto = MathUtilsJN.roundDefault(this.input.getSVBrutto() * bpsatzPVAN);

							if (this.input.isPflegezuschlag())
							{
								beitragSVBrutto += MathUtilsJN.roundDefault(this.input.getSVBrutto() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
							}

							diffBBGGKV = diffBBGGKV - this.input.getSVBrutto();

							if (this.input.getSonstige() > diffBBGGKV)
							{
								beitragSonstige = MathUtilsJN.roundDefault(diffBBGGKV * bpsatzPVAN);

								if (this.input.isPflegezuschlag())
								{
									beitragSonstige += MathUtilsJN.roundDefault(diffBBGGKV * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
								}
							}
							else
							{
								beitragSonstige = MathUtilsJN.roundDefault(this.input.getSonstige() * bpsatzPVAN);

								if (this.input.isPflegezuschlag())
								{
									beitragSonstige += MathUtilsJN.roundDefault(this.input.getSonstige() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
								}
							}
						}
					}
				}
			}
			else
			{
				beitragStatt = MathUtilsJN.roundDefault(this.input.getBBGGKV() * bpsatzPVAN);

				if (this.input.isPflegezuschlag())
				{
					beitragStatt += MathUtilsJN.roundDefault(this.input.getBBGGKV() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
				}
			}

			decimal beitragAN = beitragStatt
					+ intOutRenteSV.getBeitragRente()
					+ intOutRenteSV.getBeitragRenteAusland()
					+ intOutVBEZ.getBeitragVBEZ()
					+ intOutVBEZ.getBeitragLAK()
					+ beitragSVBrutto
					+ beitragSonstige;

			// The AG contribution is zero, and the AG rate is not written on this path.
			this.output.setBeitragAN(beitragAN);
			this.output.setBeitragAG(0);
			this.output.setBeitragGesamt(beitragAN);

			if (this.input.isPflegezuschlag())
			{
				this.output.setBeitragssatzAN(bpsatzPVAN + this.kernparameter.getBeitragssatzPVZusatzkinderlos());
			}
			else
			{
				this.output.setBeitragssatzAN(bpsatzPVAN);
			}
		}

		///-------------------------------------------------------------------------------------------------
		/// <summary>	Berechne freiwillige PV Beiträge/-satz allgemeine Berufsgruppe . </summary>
		///-------------------------------------------------------------------------------------------------
		private void berechneFreiwilligAllgemein()
		{
			 // The minimum base for the general group is rounded before use.
			 decimal mbgpv = MathUtilsJN.roundDefault(this.kernparameter.getMBG_GKVAllgemein());

			 decimal bpsatzPVAN = SV_Tools.getBeitragssatzPflegeAN(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland());

			 decimal arbeitseinkommen;

			// Arbeitseinkommen (buklATIn.getSVBrutto)
			if (this.input.getSVBrutto() < mbgpv)
			{
				// SVBrutto is clamped into the range from the minimum base to the ceiling; for
				// example, a minimum of 1000 raises SVBrutto 600 to 1000.
				arbeitseinkommen = mbgpv;
			}
			else if (this.input.getSVBrutto() <= this.input.getBBGGKV())
			{
				arbeitseinkommen = this.input.getSVBrutto();
			}
			else
			{
				arbeitseinkommen = this.input.getBBGGKV();
			}

			decimal arbeitsentgelt = MathUtilsJN.roundDefault(arbeitseinkommen * bpsatzPVAN);

			if (this.input.isPflegezuschlag())
			{
				arbeitsentgelt += MathUtilsJN.roundDefault(arbeitseinkommen * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
			}

			// Sonstige
			decimal diffRenteAuslandBBGGKV = this.input.getBBGGKV() - arbeitseinkommen;
			decimal sonstige;

			// Other income is charged only up to the room left under the ceiling: with a ceiling
			// of 4000, a base of 3000 and other income of 1500, the charge is on 1000.
			if (this.input.getSonstige() > diffRenteAuslandBBGGKV)
			{
				sonstige = MathUtilsJN.roundDefault(diffRenteAuslandBBGGKV * bpsatzPVAN);

				if (this.input.isPflegezuschlag())
				{
					sonstige += MathUtilsJN.roundDefault(diffRenteAuslandBBGGKV * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
				}
			}
			else
			{
				sonstige = MathUtilsJN.roundDefault(this.input.getSonstige() * bpsatzPVAN);

				if (this.input.isPflegezuschlag())
				{
					sonstige += MathUtilsJN.roundDefault(this.input.getSonstige() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
				}
			}

			// Both parts are also reported separately. Neither the AG contribution nor the rates
			// are written in this method.
			this.output.setBeitragSonstige(sonstige);

			this.output.setBeitragArbeitsentgelt(arbeitsentgelt);

			decimal beitrag = arbeitsentgelt + sonstige;
			
			this.output.setBeitragAN(beitrag);
			this.output.setBeitragGesamt(beitrag);
		}

		///-------------------------------------------------------------------------------------------------
		/// <summary>	OPV "Pflichtversichert"-Berechnung für Personen die entweder gleichzeitig krankenversichert ("KVDR")
		/// 			oder familienversichert ("FAMVERSICHERT"). </summary>
		///-------------------------------------------------------------------------------------------------
		private void berechneKVDR()
		{
			// intOut receives the employee-style result when SVBrutto is positive; otherwise only
			// its AG contribution is set, to zero.
			InternalOutput intOut = new InternalOutput();
			InternalOutput intOutVBEZ = new InternalOutput();

			decimal beitragLVBrutto = 0;

			decimal summeRV = this.input.getRente() + this.input.getRenteAusland();

			// Pension contributions are computed first in every case, capped at the ceiling.
			InternalOutput intOutRenteSV = this.berechneBeitraegeRente();

			// When pensions exceed the ceiling, only pension contributions are charged and no AN
			// or AG rate is written here.
			if (summeRV <= this.input.getBBGGKV())
			{
				if (this.input.getSVBrutto() > 0)
				{
					// für "Noch-Nicht-Rentner" die eh Beiträge zahlen müssen
					intOut = this.berechneArbeitnehmer(true, true);
					this.output.setBeitragssatzAN(intOut.getBeitragssatzAN());
					this.output.setBeitragssatzAG(intOut.getBeitragssatzAG());
				}
				else
				{
					// Without SVBrutto, the AG contribution is zero and the member's rate is the
					// combined AN and AG rate, plus the surcharge if flagged.
					intOut.setBeitragAG(0);

					if (this.input.isPflegezuschlag())
					{
						this.output.setBeitragssatzAN(SV_Tools.getBeitragssatzPflegeAN(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland())
								+ SV_Tools.getBeitragssatzPflegeAG(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland())
								+ this.kernparameter.getBeitragssatzPVZusatzkinderlos());
					}
					else
					{
						this.output.setBeitragssatzAN(SV_Tools.getBeitragssatzPflegeAN(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland())
								+ SV_Tools.getBeitragssatzPflegeAG(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland()));
					}

					output.setBeitragssatzAG(0);
				}

				// This is the room left under the ceiling after SVBrutto and pensions. It can be
				// negative, which is why the cap passed below is floored at zero.
				decimal diffRenteAuslandBBGGKV = this.input.getBBGGKV() - this.input.getSVBrutto() - summeRV;
				decimal summeVBEZ = this.input.getVBEZ() + this.input.getLAK();
				decimal summandenVbezArbeit = summeVBEZ + this.input.getArbeitseinkommen();

				// VBEZ, LAK and earned income are charged only if together they exceed one
				// twentieth of the western reference value; for a reference value of 3000 the
				// threshold is 150.
				if (summandenVbezArbeit > this.kernparameter.getBezugsgroesse_GKVPV_West() / 20)
				{
					intOutVBEZ = this.berechneBeitraegeVBEZ(summeVBEZ, System.Math.Max(0m, diffRenteAuslandBBGGKV));

					// Earned income is charged only when VBEZ plus LAK fit into the room, and only
					// on whatever then remains.
					if (summeVBEZ <= diffRenteAuslandBBGGKV)
					{
						beitragLVBrutto = this.berechneKVDRTeil3(summeRV, summeVBEZ);
					}
				}
			}

			// Each part is also reported on its own.
			this.output.setBeitragRente(intOutRenteSV.getBeitragRente());
			this.output.setBeitragRenteAusland(intOutRenteSV.getBeitragRenteAusland());
			this.output.setBeitragVBEZ(intOutVBEZ.getBeitragVBEZ());
			this.output.setBeitragLAK(intOutVBEZ.getBeitragLAK());
			this.output.setBeitragArbeitseinkommen(beitragLVBrutto);

			decimal beitragAN = intOut.getBeitragAN()
					+ intOutRenteSV.getBeitragRente()
					+ intOutRenteSV.getBeitragRenteAusland()
					+ intOutVBEZ.getBeitragVBEZ()
					+ intOutVBEZ.getBeitragLAK()
					+ beitragLVBrutto;

			this.output.setBeitragAN(beitragAN);
			this.output.setBeitragAG(intOut.getBeitragAG());
			// The total adds the AG contribution taken from intOut to the member's share.
			this.output.setBeitragGesamt(beitragAN + intOut.getBeitragAG());
		}

		///-------------------------------------------------------------------------------------------------
		/// <summary>	Berechne beitraege rentenversicherungspflichtiges Arbeitseinkommen. </summary>
		///
		/// <param name="summeRente">	</param>
		/// <param name="summeVBEZ">   	</param>
		///
		/// <returns>	Beitrag auf das Arbeitseinkommen. </returns>
		///-------------------------------------------------------------------------------------------------
		private decimal berechneKVDRTeil3(decimal summeRente, decimal summeVBEZ)
		{
			decimal beitragLVBrutto = 0;
			// This recomputes the room after pensions, VBEZ plus LAK and SVBrutto. The only caller
			// enters here when VBEZ plus LAK fit, so the room is never negative.
			decimal diffBBGGKV = this.input.getBBGGKV() - summeRente - summeVBEZ - this.input.getSVBrutto();
			decimal beitragssatzPVAnAg = SV_Tools.getBeitragssatzPflegeAN(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland())
					+ SV_Tools.getBeitragssatzPflegeAG(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland());

			// Earned income is capped at that room and charged at the combined AN plus AG rate,
			// plus the surcharge if flagged; a room of 500 with earned income of 800 gives a
			// charge on 500.
			if (this.input.getArbeitseinkommen() > diffBBGGKV)
			{
				beitragLVBrutto = MathUtilsJN.roundDefault(diffBBGGKV * beitragssatzPVAnAg);

				if (this.input.isPflegezuschlag())
				{
					beitragLVBrutto += MathUtilsJN.roundDefault(diffBBGGKV * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
				}
			}
			else
			{
				beitragLVBrutto = MathUtilsJN.roundDefault(this.input.getArbeitseinkommen() * beitragssatzPVAnAg);

				if (this.input.isPflegezuschlag())
				{
					beitragLVBrutto += MathUtilsJN.roundDefault(this.input.getArbeitseinkommen() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
				}
			}
			return beitragLVBrutto;
		}

		///-------------------------------------------------------------------------------------------------
		/// <summary>	Berechne rentenversicherungspflichtige Beiträge anteilig. </summary>
		///
		/// <returns>	the berechneBeitraegeRente. </returns>
		///-------------------------------------------------------------------------------------------------
		private InternalOutput berechneBeitraegeRente()
		{
			InternalOutput intOut = new InternalOutput();
			decimal beitragRente = 0;
			decimal beitragRenteAuslandAnteilig = 0;

			decimal summeRenteSV = this.input.getRente() + this.input.getRenteAusland();

			var bPsatzPVAN = SV_Tools.getBeitragssatzPflegeAN(
					this.kernparameter.getBeitragssatzPV(), this.input.getBundesland());

			var bPsatzPVAG = SV_Tools.getBeitragssatzPflegeAG(
					this.kernparameter.getBeitragssatzPV(), this.input.getBundesland());

			// Writes the combined rate for foreign pensions to the output as a side effect, so
			// every caller also sets this output field.
			this.output.setBeitragssatzRenteAusland(bPsatzPVAN + bPsatzPVAG);

			// Above the ceiling, the ceiling becomes the base. When both pension kinds are present
			// it is split by their shares: pension 3000 and foreign pension 1000 over a ceiling of
			// 2000 give bases of 1500 and 500.
			if (summeRenteSV > this.input.getBBGGKV())
			{
				//Wenn in der Rentensumme Rente(RentenAusland) vorhanden ist, dann muss kalkuliert werden.
				if (this.input.getRenteAusland() > 0)
				{
					if (this.input.getRente() > 0)
					{
						// Both amounts are positive here, so the sum is positive and the division
						// is defined.
						decimal anteilRente = this.input.getRente() / summeRenteSV;
						decimal anteilRenteAusland = this.input.getRenteAusland() / summeRenteSV;

						// The AN half, the AG half and the surcharge are each rounded on their own
						// before being added.
						beitragRente = MathUtilsJN.roundDefault(anteilRente * this.input.getBBGGKV() * bPsatzPVAN);
						beitragRente += MathUtilsJN.roundDefault(anteilRente * this.input.getBBGGKV() * bPsatzPVAG);

						beitragRenteAuslandAnteilig = MathUtilsJN.roundDefault(anteilRenteAusland * this.input.getBBGGKV() * bPsatzPVAN);
						beitragRenteAuslandAnteilig += MathUtilsJN.roundDefault(anteilRenteAusland * this.input.getBBGGKV() * bPsatzPVAG);

						if (this.input.isPflegezuschlag())
						{
							beitragRente += MathUtilsJN.roundDefault(anteilRente * this.input.getBBGGKV() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
							beitragRenteAuslandAnteilig += MathUtilsJN.roundDefault(anteilRenteAusland * this.input.getBBGGKV() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
						}

					}
					else
					{
						// With only a foreign pension present, it takes the whole ceiling as its
						// base.
						beitragRenteAuslandAnteilig = MathUtilsJN.roundDefault(this.input.getBBGGKV() * bPsatzPVAN);
						beitragRenteAuslandAnteilig += MathUtilsJN.roundDefault(this.input.getBBGGKV() * bPsatzPVAG);

						if (this.input.isPflegezuschlag())
						{
							beitragRenteAuslandAnteilig += MathUtilsJN.roundDefault(this.input.getBBGGKV() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
						}
					}
				}
				else
				{
					beitragRente = MathUtilsJN.roundDefault(this.input.getBBGGKV() * bPsatzPVAN);
					beitragRente += MathUtilsJN.roundDefault(this.input.getBBGGKV() * bPsatzPVAG);

					if (this.input.isPflegezuschlag())
					{
						beitragRente += MathUtilsJN.roundDefault(this.input.getBBGGKV() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
					}
				}
			}
			else
			{
				// Within the ceiling, each pension kind is charged on its actual amount.
				beitragRente = MathUtilsJN.roundDefault(this.input.getRente() * bPsatzPVAN);
				beitragRente += MathUtilsJN.roundDefault(this.input.getRente() * bPsatzPVAG);

				beitragRenteAuslandAnteilig = MathUtilsJN.roundDefault(this.input.getRenteAusland() * bPsatzPVAN);
				beitragRenteAuslandAnteilig += MathUtilsJN.roundDefault(this.input.getRenteAusland() * bPsatzPVAG);

				if (this.input.isPflegezuschlag())
				{
					beitragRente += MathUtilsJN.roundDefault(this.input.getRente() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
					beitragRenteAuslandAnteilig += MathUtilsJN.roundDefault(this.input.getRenteAusland() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
				}
			}

			intOut.setBeitragRente(beitragRente);
			intOut.setBeitragRenteAusland(beitragRenteAuslandAnteilig);

			return intOut;
		}

		///-------------------------------------------------------------------------------------------------
		/// <summary>	Berechne beitraege vbez anteilig. </summary>
		///
		/// <param name="summeVBEZ"></param>
		/// <param name="diff">	   </param>
		///
		/// <returns>	the berechneBeitraegeVBEZ. </returns>
		///-------------------------------------------------------------------------------------------------
		private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ, decimal diff)
		{
			InternalOutput intOut = new InternalOutput();
			decimal beitragVBEZ = 0;
			decimal beitragLAK = 0;
			decimal bPsatzPVAN = SV_Tools.getBeitragssatzPflegeAN(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland());
			decimal bPsatzPVAG = SV_Tools.getBeitragssatzPflegeAG(this.kernparameter.getBeitragssatzPV(), this.input.getBundesland());

			// Writes the combined LAK rate to the output as a side effect.
			this.output.setBeitragssatzLAK(bPsatzPVAG + bPsatzPVAN);

			// diff is the cap supplied by the caller. When VBEZ plus LAK exceed it, the cap is
			// split by their shares: VBEZ 600 and LAK 200 with a cap of 400 give bases of 300 and
			// 100.
			if (summeVBEZ > diff)
			{
				//Wenn es eine Summe gibt, bei der beide vorhanden sind, muss gerechnet werden.
				if (this.input.getLAK() > 0)
				{
					if (this.input.getVBEZ() > 0)
					{
						// Every caller passes LAK plus VBEZ as summeVBEZ, and both are positive
						// here, so the division is defined.
						decimal anteilVBEZ = this.input.getVBEZ() / summeVBEZ;
						decimal anteilLAK = this.input.getLAK() / summeVBEZ;

						beitragVBEZ = MathUtilsJN.roundDefault(anteilVBEZ * diff * bPsatzPVAN);
						beitragVBEZ += MathUtilsJN.roundDefault(anteilVBEZ * diff * bPsatzPVAG);

						beitragLAK = MathUtilsJN.roundDefault(anteilLAK * diff * bPsatzPVAN);
						beitragLAK += MathUtilsJN.roundDefault(anteilLAK * diff * bPsatzPVAG);

						if (this.input.isPflegezuschlag())
						{
							beitragVBEZ += MathUtilsJN.roundDefault(anteilVBEZ * diff * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
							beitragLAK += MathUtilsJN.roundDefault(anteilLAK * diff * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
						}
					}
					else
					{
						beitragLAK = MathUtilsJN.roundDefault(diff * bPsatzPVAN);
						beitragLAK += MathUtilsJN.roundDefault(diff * bPsatzPVAG);

						if (this.input.isPflegezuschlag())
						{
							beitragLAK += MathUtilsJN.roundDefault(diff * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
						}
					}
				}
				else
				{
					beitragVBEZ = MathUtilsJN.roundDefault(diff * bPsatzPVAN);
					beitragVBEZ += MathUtilsJN.roundDefault(diff * bPsatzPVAG);

					if (this.input.isPflegezuschlag())
					{
						beitragVBEZ += MathUtilsJN.roundDefault(diff * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
					}
				}
			}
			else
			{
				// Within the cap, both are charged on their actual input amounts.
				beitragVBEZ = MathUtilsJN.roundDefault(this.input.getVBEZ() * bPsatzPVAN);
				beitragVBEZ += MathUtilsJN.roundDefault(this.input.getVBEZ() * bPsatzPVAG);

				beitragLAK = MathUtilsJN.roundDefault(this.input.getLAK() * bPsatzPVAN);
				beitragLAK += MathUtilsJN.roundDefault(this.input.getLAK() * bPsatzPVAG);

				if (this.input.isPflegezuschlag())
				{
					beitragVBEZ += MathUtilsJN.roundDefault(this.input.getVBEZ() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
					beitragLAK += MathUtilsJN.roundDefault(this.input.getLAK() * this.kernparameter.getBeitragssatzPVZusatzkinderlos());
				}
			}
			intOut.setBeitragVBEZ(beitragVBEZ);
			intOut.setBeitragLAK(beitragLAK);

			return intOut;
		}

		/// <summary>
		/// Rejects a negative SVBrutto with an exception and otherwise returns true, so calculate
		/// never sees a false result.
		/// </summary>
		private bool validateInput()
		{
			if (this.input.getSVBrutto() < 0)
			{
				throw new System.Exception("SVBrutto < 0");
			}

			return true;
		}
	}
}
