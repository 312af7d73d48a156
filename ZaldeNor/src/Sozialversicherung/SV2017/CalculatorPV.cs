/*
 * Computes care-insurance contributions from an input object and writes amounts, rates and gross
 * figures into an output object. calculate checks the wage and branches by insurance status.
 * Voluntary members are then split again by occupation group into self-employed, employee,
 * pensioner and general paths. The KVDR, pensioner and self-employed paths share two helpers that
 * charge pensions, VBEZ and LAK at the combined employee-plus-employer rate, splitting the ceiling
 * by shares when these incomes overflow it. Amounts are rounded with MathUtilsJN.roundDefault
 * after each multiplication, and the childless surcharge is added as its own rounded amount. The
 * helpers also write rates into output directly, so which rate fields get filled depends on the
 * path taken.
 */
using System;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;

namespace ZaldeNor.Sozialversicherung.SV2017 {
    /// <summary>
    /// Care-insurance contributions for 2017, split by insurance status; each income type only
    /// fills whatever room is left under the ceiling.
    /// </summary>
    public class CalculatorPV : BaseCalculatorGKVPV2017<IInputGKVPV> {

		/// <summary>
		/// Both objects go straight to the base class; the methods below read input and write
		/// output through members that are not declared in this class.
		/// </summary>
		public CalculatorPV(IInputGKVPV input, IOutputGKVPV output) : base(input,output)
        {
        }

		/// <summary>
		/// Validates first, then dispatches on insurance status. Each case writes its results into
		/// output, and the gross amounts are set before the calculation helper for that status
		/// runs.
		/// </summary>
		public void calculate()
        {
            // validateInput either throws or returns true, so a negative wage surfaces as an
            // exception and no output is written at all.
            if (validateInput()) {
				VersicherungsstatusGKVPV versicherungsstatus = input.getVersicherungsstatus();
				switch (versicherungsstatus) {
					// Both KVDR variants are handled identically here.
					case VersicherungsstatusGKVPV.KVDRBeider:
						// Both KVDR cases report the unreduced wage as employee gross, and no
						// employer gross is set on these paths.
						output.setBruttoAN(input.getSVBrutto());
						berechneKVDR();
						break;
					case VersicherungsstatusGKVPV.KVDR:
						output.setBruttoAN(input.getSVBrutto());
						berechneKVDR();
						break;
					// Voluntary members also get the full wage as employee gross before the
					// occupation-group dispatch; employer gross stays unset.
					case VersicherungsstatusGKVPV.Freiwillig:
						output.setBruttoAN(input.getSVBrutto());
						berechneFreiwillig();
						break;
					case VersicherungsstatusGKVPV.Pflichtversichert:
						// A compulsory member with zero wages gets all contributions and rates set
						// to zero, and gross amounts are left unset.
						if (input.getSVBrutto() == 0.0M)
                        {
                            output.setBeitragAN(0.0M);
                            output.setBeitragAG(0.0M);
                            output.setBeitragGesamt(0.0M);
                            output.setBeitragssatzAN(0.0M);
                            output.setBeitragssatzAG(0.0M);
                        }
                        else
                        {
                            if(input.isIstAzubi())
                            {
                                output.setBruttoAN(input.getSVBrutto());
                            }
                            else
                            {
                                // Apprentices keep their full wage as employee gross; everyone
                                // else goes through the sliding-zone reduction, while the employer
                                // gross stays at the full wage.
                                output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                            }
                            // Employer gross is the full wage in both branches, so for a
                            // sliding-zone employee BruttoAN and BruttoAG differ.
                            output.setBruttoAG(input.getSVBrutto());
                            // This runs only after both gross amounts have been written to output.
                            berechnePflichtversichert(true);
                        }
						break;
					// Gets the same five zero values as a compulsory member without wages, and
					// gross amounts stay unset here too.
					case VersicherungsstatusGKVPV.PrivateKV:
						//Im GKV-PV ist kein Zuschuss vorgesehen
						output.setBeitragAN(0.0M);
						output.setBeitragAG(0.0M);
						output.setBeitragGesamt(0.0M);
						output.setBeitragssatzAN(0.0M);
						output.setBeitragssatzAG(0.0M);
						break;
					// Any other status leaves the output untouched.
					default:
						//NICHTS, alle Ausgabewerte sind 0
						break;
				}
			}
        }
		/// <summary>
		/// A preset contribution short-circuits everything else. Otherwise the occupation group
		/// picks one of four calculators, and only the employee branch gets its result back instead
		/// of writing output itself.
		/// </summary>
		private void berechneFreiwillig()
        {
            // A given contribution is booked entirely as employee share; employer share and rates
            // are not set.
            if (input.isIstBeitragsvorgabe())
            {
				// The preset amount is used as given: no rounding, ceiling or surcharge is applied
				// to it.
				output.setBeitragAN(input.getBeitragVorgegeben());
				output.setBeitragGesamt(input.getBeitragVorgegeben());
			}
            else
            {
			    // A missing occupation group reads as the enum default and then falls through the
			    // checks below.
			    if (input.getBerufsgruppe().GetValueOrDefault() == Berufsgruppe.Selbststaendig 
                    || input.getBerufsgruppe().GetValueOrDefault() == Berufsgruppe.Studenten_Selbststaendig)
                {
					berechneSelbstaendig();
				} else if (input.getBerufsgruppe().GetValueOrDefault() == Berufsgruppe.Arbeitnehmer
                        || input.getBerufsgruppe().GetValueOrDefault() == Berufsgruppe.Studenten_Arbeitnehmer)
                {
					// berechneDefault returns an InternalOutput rather than writing output, so all
					// five values must be copied over here; gross amounts were already set in
					// calculate.
					InternalOutput ergebnis = berechneDefault(true, false);
					output.setBeitragAN(ergebnis.getBeitragAN());
					output.setBeitragAG(ergebnis.getBeitragAG());
					output.setBeitragGesamt(ergebnis.getBeitragGesamt());
					output.setBeitragssatzAN(ergebnis.getBeitragssatzAN());
					output.setBeitragssatzAG(ergebnis.getBeitragssatzAG());
				} else if (input.getBerufsgruppe().GetValueOrDefault() == Berufsgruppe.Rentner) {
					berechneFreiwilligRentner();
				} else {
					//Berufsgruppe nicht gesetzt
					berechneFreiwilligAllgemein();
				}
			}
		}

        /// <summary>
        /// Voluntarily insured pensioners pay both the employee and employer care rate themselves,
        /// so the employer share is always 0 here.
        /// </summary>
        private void berechneFreiwilligRentner()
        {
            // Separate holders keep the pension and the VBEZ/LAK contributions apart; a branch
            // that never fills one leaves it as newly constructed.
            InternalOutput ergebnisRente = new InternalOutput();
            InternalOutput ergebnisVBEZLAK = new InternalOutput();
			InternalOutput ergebnisARAGSonstige = new InternalOutput();

			// These start at zero and stay zero on branches that do not charge wages or other
			// income, so the final sum can add them unconditionally.
			decimal beitragArbeitsentgelt = 0.0M;
			decimal beitragSonstige = 0.0M;
			// Pensioners are charged the employee and employer care parts together as one rate;
			// the surcharge is not folded into it and is added per amount instead.
			decimal beitragssatzhoeheRenteTmp = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
			// Only the no-wage branch sets this, via the minimum-base helper; on every wage branch
			// it stays zero.
			decimal beitragMinAG = 0.0M;

			// With wages, all income types are summed first to decide whether the ceiling is
			// reached at all.
			if (input.getSVBrutto() > 0.0M)
            {
                // This is a plain sum of every income type, wages and other income included. It is
                // only compared with the ceiling and not used further.
                decimal summeNetto = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK() + input.getArbeitseinkommen() + input.getSVBrutto() + input.getSonstige();
				if (summeNetto > input.getBBGGKV())
				{
					// Above the ceiling, the pension amount is the full ceiling at the combined
					// rate, rounded once. For example, ceiling 4350 at a combined rate of 0.02
					// gives 87.00.
					decimal beitragRente = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzhoeheRenteTmp);
		            if(input.isPflegezuschlag())
                    {
                        beitragRente += MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }

					// Stored before the foreign-pension part, so both pension amounts sit in
					// ergebnisRente for the final sum.
					ergebnisRente.setBeitragRente(beitragRente);
					// If foreign pension alone exceeds the ceiling, only it is charged at the
					// ceiling, and wages, VBEZ and LAK get no contribution.
					if (input.getRenteAusland() > input.getBBGGKV())
					{	//Beiträge bleiben wie bei Rente
                        ergebnisRente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzhoeheRenteTmp));
                        if(input.isPflegezuschlag())
                        {
                            ergebnisRente.setBeitragRenteAusland(ergebnisRente.getBeitragRenteAusland() + MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos()));
                        }
                    }
                    else
                    {
                        // Foreign pension within the ceiling is charged on its own amount, and the
                        // rest of the ceiling is then offered to wages.
                        ergebnisRente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzhoeheRenteTmp));
                        if(input.isPflegezuschlag())
                        {
                            ergebnisRente.setBeitragRenteAusland(ergebnisRente.getBeitragRenteAusland() + MathUtilsJN.roundDefault(input.getRenteAusland() * kernparameter.getBeitragssatzPVZusatzkinderlos()));
                        }

						// The wage cap here is the ceiling less the foreign pension, e.g. foreign
						// pension 500 and ceiling 4350 allow up to 3850.
						decimal restBBG = input.getBBGGKV() - input.getRenteAusland();
                        // Example with a room of 3850: wages of 4000 are charged only on 3850,
                        // while wages of 2000 leave 1850 for VBEZ and LAK.
                        if (input.getSVBrutto() > restBBG)
                        {	//ganzer Beitrag AN auch bei Überschreitung der BBG
                            ergebnisARAGSonstige.setBeitragAN(MathUtilsJN.roundDefault(restBBG * beitragssatzhoeheRenteTmp));
                            if(input.isPflegezuschlag())
                            {
                                ergebnisARAGSonstige.setBeitragAN(ergebnisARAGSonstige.getBeitragAN() + MathUtilsJN.roundDefault(restBBG * kernparameter.getBeitragssatzPVZusatzkinderlos()));
                            }
                        }
                        else
                        {	//dann Arbeitsentgelt 
                            ergebnisARAGSonstige.setBeitragAN(MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatzhoeheRenteTmp));
                            if(input.isPflegezuschlag())
                            {
                                ergebnisARAGSonstige.setBeitragAN(ergebnisARAGSonstige.getBeitragAN() + MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzPVZusatzkinderlos()));
                            }
                            // Only the room left after wages is offered to VBEZ and LAK.
                            // Self-employment and other income get nothing on this branch.
                            restBBG -= input.getSVBrutto();

							decimal summeVBEZ = (input.getLAK() + input.getVBEZ());
							ergebnisVBEZLAK = berechneBeitraegeVBEZ(summeVBEZ, restBBG);
                        }
                    }
                }
                else
                {
					//Rente auf jeden Fall KVDR, Beiträge bleiben wie bei KVDR
					ergebnisRente = berechneBeitraegeRente();
					// Under the ceiling every other income fits and is charged in full as well.
					ergebnisVBEZLAK = berechneBeitraegeVBEZ(input.getLAK() + input.getVBEZ(), input.getBBGGKV());
					// Wages and self-employment income are charged together as one rounded amount.
					// No room is tracked, because the total is already known to be within the
					// ceiling.
					beitragArbeitsentgelt = MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * beitragssatzhoeheRenteTmp);
					beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzhoeheRenteTmp);
					if(input.isPflegezuschlag())
					{
					    beitragArbeitsentgelt += MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * kernparameter.getBeitragssatzPVZusatzkinderlos());
					    beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzPVZusatzkinderlos());
					}
                }
            }
            else
            {
                // Without wages, the remaining room under the ceiling is filled in order:
                // pensions, then VBEZ and LAK, then self-employment income, then other income.
                decimal summeRente = input.getRente() + input.getRenteAusland();
                // Pensions are charged first and in any case; the helper itself caps them at the
                // full ceiling.
                ergebnisRente = berechneBeitraegeRente();

				// If pensions alone exceed the ceiling, VBEZ, LAK, self-employment and other
				// income all stay at zero.
				if (summeRente <= input.getBBGGKV())
				{
					// Example with ceiling 4350 and pensions 3000, which leave 1350. VBEZ plus LAK
					// of 1000 leave 350, self-employment income of 500 is then charged only on
					// 350, and other income gets nothing.
					decimal restBBG = input.getBBGGKV() - summeRente;
					decimal summeVBEZ = input.getLAK() + input.getVBEZ();

					ergebnisVBEZLAK = berechneBeitraegeVBEZ(summeVBEZ, restBBG);

					// If VBEZ and LAK already use up the room, later income types contribute
					// nothing.
					if (summeVBEZ <= restBBG)
                    {
						restBBG -= summeVBEZ;
                        if (input.getArbeitseinkommen() > restBBG)
						{
                            beitragArbeitsentgelt = MathUtilsJN.roundDefault(restBBG * beitragssatzhoeheRenteTmp);
                            if(input.isPflegezuschlag())
                            {
                                beitragArbeitsentgelt += MathUtilsJN.roundDefault(restBBG * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                        }
						else
						{
                            beitragArbeitsentgelt = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * beitragssatzhoeheRenteTmp);
                            if(input.isPflegezuschlag())
                            {
                                beitragArbeitsentgelt += MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                            restBBG -= input.getArbeitseinkommen();

							if (input.getSonstige() > restBBG)
							{
                                beitragSonstige = MathUtilsJN.roundDefault(restBBG * beitragssatzhoeheRenteTmp);
                                if(input.isPflegezuschlag())
                                {
                                    beitragSonstige += MathUtilsJN.roundDefault(restBBG * kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            }
							else
							{
                                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzhoeheRenteTmp);
                                if(input.isPflegezuschlag())
                                {
                                    beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            }
                        }
                    }
                }

                // The minimum-base helper receives a rate, not an amount: the combined rate, plus
                // the surcharge when it applies.
                decimal beitragssatzMBG = beitragssatzhoeheRenteTmp;
                if(input.isPflegezuschlag())
                {
                    beitragssatzMBG += kernparameter.getBeitragssatzPVZusatzkinderlos();
                }
                //Beitrag mit min. MBG AN
                beitragMinAG = SV_Tools.getBeitragMBG(beitragssatzMBG, kernparameter.getMBG_GKVAllgemein(), input);
            }

            // The minimum-base amount is added on top of the income-based parts rather than
            // replacing them as a floor.
            decimal beitragResultierend = beitragArbeitsentgelt + ergebnisRente.getBeitragRente() + ergebnisRente.getBeitragRenteAusland() + ergebnisVBEZLAK.getBeitragVBEZ() + ergebnisVBEZLAK.getBeitragLAK() + beitragSonstige + beitragMinAG;
            // The reported employee rate includes the surcharge, while the amounts above already
            // added it separately per income type.
            if(input.isPflegezuschlag())
            {
                output.setBeitragssatzAN(beitragssatzhoeheRenteTmp + kernparameter.getBeitragssatzPVZusatzkinderlos());
            }
            else
            {
			    output.setBeitragssatzAN(beitragssatzhoeheRenteTmp);
            }
			// Pensioners carry the whole rate, so the employer rate and share are reported as zero
			// and the total equals the employee share.
			output.setBeitragssatzAG(0.0M);
			output.setBeitragAN(beitragResultierend);
			output.setBeitragAG(0.0M);
			output.setBeitragGesamt(beitragResultierend);
		}

		/// <summary>
		/// Self-employed persons pay only the employee care rate on income clamped between the
		/// minimum base (lower for founders) and the ceiling.
		/// </summary>
		private void berechneSelbstaendig()
        {
			// Both minimum bases are rounded before being compared with income.
			decimal bemessung;
			if (input.isIstExistenzgruender())
            {
                bemessung = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVExistenzgruender());
			}
            else
            {
                bemessung = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVSelbstaendig());
			}
			// Only the employee part of the care rate applies to self-employment, wage-substitute
			// and other income. Pensions, VBEZ and LAK go through the helpers, which use the
			// combined rate instead.
			decimal beitragssatz = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());

			decimal beitragArbeitseinkommen;

			//ggfs. Beitraege Rente/Vbez
			InternalOutput ergebnisRente = new InternalOutput();
			// Both holders are created up front so the final sum can read them on the ceiling-only
			// branch as well.
			InternalOutput ergebnisVbez = new InternalOutput();
			decimal beitragSonstige = 0.0M;
			decimal beitragARLeistung = 0.0M;

			// Unless actual-income calculation is requested, the full ceiling is charged and other
			// income types are ignored.
			if (input.isIstBerechnungTatsaechlicherBeitrag())
			{
                decimal bezugsgroesseSelbst;
                // The minimum check runs first, so it wins if the minimum ever exceeds the
                // ceiling. For example, with minimum 2000 and ceiling 4350, income 1500 gives
                // 2000, 5000 gives 4350 and 3000 stays 3000.
                if (input.getArbeitseinkommen() < bemessung)
                {
                    bezugsgroesseSelbst = bemessung;
                }
                else if(input.getArbeitseinkommen() > input.getBBGGKV())
                {
                    bezugsgroesseSelbst = input.getBBGGKV();
                }
                else
                {
                    bezugsgroesseSelbst = input.getArbeitseinkommen();
                }
				beitragArbeitseinkommen = MathUtilsJN.roundDefault(bezugsgroesseSelbst * beitragssatz);
                if (input.isPflegezuschlag())
                {
                    beitragArbeitseinkommen += MathUtilsJN.roundDefault(bezugsgroesseSelbst * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }

				// Room left under the ceiling, then used up in turn by pensions, VBEZ and LAK,
				// wage-substitute income and other income.
				decimal diff = input.getBBGGKV() - bezugsgroesseSelbst;
                decimal summeRente = input.getRente() + input.getRenteAusland();
				// Pensions are charged whether or not they fit into diff, because the helper caps
				// them only at the full ceiling. The later income types are offered room only when
				// the pensions fit.
				ergebnisRente = berechneBeitraegeRente();

				if (summeRente <= diff)
				{
                    diff -= summeRente;
                    decimal summeVBEZ = input.getLAK() + input.getVBEZ();

                    ergebnisVbez = berechneBeitraegeVBEZ(summeVBEZ, diff);
                    if(summeVBEZ <= diff)
                    {
                        diff -= summeVBEZ;
                        //ARLeistungen / Sonstige
                        if (input.getSVBrutto() > diff)
                        {
                            // Wage-substitute income beyond the room is charged only on the room,
                            // and other income then gets nothing.
                            beitragARLeistung = MathUtilsJN.roundDefault(diff * beitragssatz);
                            if (input.isPflegezuschlag())
                            {
                                beitragARLeistung += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                        }
							else
							{
							    beitragARLeistung = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatz);
							    if (input.isPflegezuschlag())
                                {
                                    beitragARLeistung += MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }

								diff -= input.getSVBrutto();
								if (input.getSonstige() > diff)
								{
                                    beitragSonstige = MathUtilsJN.roundDefault(diff * beitragssatz);
                                    if (input.isPflegezuschlag())
                                    {
                                        beitragSonstige += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                                    }
                                }
                                else
                                {
								    beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatz);
								    if (input.isPflegezuschlag())
                                    {
                                        beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                                    }
								}
							}
                    }
				}
			}
            else
            {
				// Example: with employee rate 0.01, ceiling 4350 gives 43.50 regardless of actual
				// income.
				beitragArbeitseinkommen = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatz);
				if (input.isPflegezuschlag())
                {
					beitragArbeitseinkommen += MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
				}
			}

			decimal beitragResultierend = beitragArbeitseinkommen + ergebnisRente.getBeitragRente() + ergebnisRente.getBeitragRenteAusland() + ergebnisVbez.getBeitragVBEZ() + ergebnisVbez.getBeitragLAK() + beitragARLeistung + beitragSonstige;
			output.setBeitragAN(beitragResultierend);
			// The employer share is zero, and the employer rate is not written on this path.
			output.setBeitragAG(0.0M);
			output.setBeitragGesamt(beitragResultierend);

			if (input.isPflegezuschlag())
            {
				output.setBeitragssatzAN(beitragssatz + kernparameter.getBeitragssatzPVZusatzkinderlos());
			} else {
				output.setBeitragssatzAN(beitragssatz);
			}
		}
		/// <summary>
		/// With no occupation group, wages are clamped between the general minimum base and the
		/// ceiling, and only the employee care rate applies.
		/// </summary>
		private void berechneFreiwilligAllgemein() {
			// The general minimum base is rounded and serves as the floor for wages.
			decimal bezugsbetrag = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVAllgemein());
			decimal beitragssatz = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());

			decimal bezugsgroesseBeitrag;
			// Example with minimum 1000 and ceiling 4350: wages 0 give 1000, 2500 stay 2500, 4350
			// stay 4350 because the upper bound is inclusive, and 6000 give 4350.
			if (input.getSVBrutto() < bezugsbetrag)
			{
			    bezugsgroesseBeitrag = bezugsbetrag;
			}
            else if (input.getSVBrutto() <= input.getBBGGKV())
            {
                bezugsgroesseBeitrag = input.getSVBrutto();
            }
			else
			{
			    bezugsgroesseBeitrag = input.getBBGGKV();
			}

            decimal beitragArbeitsentgelt = MathUtilsJN.roundDefault(bezugsgroesseBeitrag * beitragssatz);
			if (input.isPflegezuschlag())
            {
                beitragArbeitsentgelt += MathUtilsJN.roundDefault(bezugsgroesseBeitrag * kernparameter.getBeitragssatzPVZusatzkinderlos());
            }

			// The room is zero when wages reach the ceiling, so other income then contributes
			// nothing.
			decimal diff = input.getBBGGKV() - bezugsgroesseBeitrag;

            decimal beitraegSonstige;
            // Other income up to the remaining room is charged in full, above it only the room.
            if (input.getSonstige() <= diff)
                                {
				beitraegSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatz);
                if (input.isPflegezuschlag())
                {
                    beitraegSonstige += MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            } else {
				beitraegSonstige = MathUtilsJN.roundDefault(diff * beitragssatz);
				if (input.isPflegezuschlag())
                {
                    beitraegSonstige += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
			}

			// Only this path fills separate wage and other-income amounts; the rates are not set
			// here.
			output.setBeitragSonstige(beitraegSonstige);
			output.setBeitragArbeitsentgelt(beitragArbeitsentgelt);
			decimal beitragResultierend = beitragArbeitsentgelt + beitraegSonstige;
			// The total equals the employee share; the employer share is not written on this path.
			output.setBeitragAN(beitragResultierend);
			output.setBeitragGesamt(beitragResultierend);
		}
		/// <summary>
		/// KVDR: pensions are always charged; wages, VBEZ, LAK and self-employment income only when
		/// pensions stay within the ceiling.
		/// </summary>
		private void berechneKVDR()
        {
			// Holds the wage-based employee and employer shares. On the no-wage branch only its
			// employer share is set explicitly.
			InternalOutput ergebnisAG = new InternalOutput();
			decimal beitragARLeistung = 0.0M;
            decimal summeRente = input.getRente() + input.getRenteAusland();
            // Pensions are charged before the ceiling check. If they exceed the ceiling, no wage,
            // VBEZ, LAK or self-employment amounts are computed.
            InternalOutput ergebnisRente = berechneBeitraegeRente();

			InternalOutput ergebnisVbez = new InternalOutput();
			
			if (summeRente <= input.getBBGGKV())
			{
				//AN
				if (input.getSVBrutto() > 0.0M)
				{
					// berechneArbeitnehmer returns the wage contributions and both rates. Its
					// rates are copied to output here, and its amounts are added into the totals
					// at the end.
					ergebnisAG = berechneArbeitnehmer(true, true);
					output.setBeitragssatzAN(ergebnisAG.getBeitragssatzAN());
					output.setBeitragssatzAG(ergebnisAG.getBeitragssatzAG());
				} else {
					// Without wages, the combined employee and employer rate is reported as the
					// employee rate.
					decimal beitragssatzHoehe;
                    ergebnisAG.setBeitragAG(0.0M);
                    if (input.isPflegezuschlag())
                    {
                        beitragssatzHoehe = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(),input.getBundesland()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()) + kernparameter.getBeitragssatzPVZusatzkinderlos();
                        output.setBeitragssatzAN(beitragssatzHoehe);
                    }
                    else
                    {
                        beitragssatzHoehe = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(),input.getBundesland()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
                        output.setBeitragssatzAN(beitragssatzHoehe);
                    }
                    output.setBeitragssatzAG(0.0M);
				}
			    // Can be negative when wages plus pensions exceed the ceiling; the VBEZ split then
			    // gets a room of zero.
			    decimal diff = input.getBBGGKV() - input.getSVBrutto() - summeRente;
                // VBEZ and LAK are split against diff. Self-employment income only counts toward
                // the threshold test and is charged later, in berechneKVDRTeil3.
                decimal summeVBEZ = input.getVBEZ() + input.getLAK();
                decimal summeVBEZArbeit = summeVBEZ + input.getArbeitseinkommen();

                // VBEZ, LAK and self-employment income count only above one twentieth of the
                // western reference amount, e.g. 2975 / 20 = 148.75.
                if(summeVBEZArbeit > kernparameter.getBezugsgroesse_GKVPV_West()/20)
                {
                    // Example: ceiling 4350, wages 2000 and pensions 1500 leave diff 850. VBEZ
                    // plus LAK of 1000 are then charged only on 850, and since 1000 exceeds 850,
                    // self-employment income gets nothing.
                    ergebnisVbez = berechneBeitraegeVBEZ(summeVBEZ, Math.Max(0.0M, diff));

                    // When VBEZ and LAK fit, diff minus summeVBEZ is exactly the room
                    // berechneKVDRTeil3 recomputes, so that room is never negative there.
                    if(summeVBEZ <= diff)
                    {
                        beitragARLeistung = berechneKVDRTeil3(summeRente, summeVBEZ);
                    }
                }
            }

            // Unlike the voluntary paths, KVDR writes each income type's contribution separately;
            // self-employment income lands in BeitragArbeitseinkommen.
            output.setBeitragRente(ergebnisRente.getBeitragRente());
            output.setBeitragRenteAusland(ergebnisRente.getBeitragRenteAusland());
            output.setBeitragVBEZ(ergebnisVbez.getBeitragVBEZ());
            output.setBeitragLAK(ergebnisVbez.getBeitragLAK());
            output.setBeitragArbeitseinkommen(beitragARLeistung);
			decimal beitragResultierend = ergebnisAG.getBeitragAN() + ergebnisRente.getBeitragRente() + ergebnisRente.getBeitragRenteAusland() + ergebnisVbez.getBeitragVBEZ() + ergebnisVbez.getBeitragLAK() + beitragARLeistung;
			output.setBeitragAN(beitragResultierend);
			output.setBeitragAG(ergebnisAG.getBeitragAG());
			// The total adds the employer share back onto the employee sum.
			output.setBeitragGesamt(beitragResultierend + ergebnisAG.getBeitragAG());
		}

        /// <summary>
        /// Reached only after VBEZ and LAK fit into the room, and it uses the combined rate rather
        /// than the employee part alone.
        /// </summary>
        private decimal berechneKVDRTeil3(decimal summeRente, decimal summeVBEZ)
        {
            decimal beitragARLeistung = 0.0M;
            // The room is what is left after pensions, VBEZ and LAK, and wages; self-employment
            // income is charged at the combined rate up to it.
            decimal restBBG = input.getBBGGKV() - summeRente - summeVBEZ - input.getSVBrutto();
            decimal beitragssatzHoehe = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(),input.getBundesland()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
            // Example: ceiling 4350, pensions 1500, VBEZ 500 and wages 2000 leave 350. Income of
            // 600 is then charged on 350, and income of 200 on 200.
            if (input.getArbeitseinkommen() > restBBG)
            {
                beitragARLeistung = MathUtilsJN.roundDefault(restBBG * beitragssatzHoehe);
                if(input.isPflegezuschlag())
                {
                    beitragARLeistung += MathUtilsJN.roundDefault(restBBG * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            } else {
                beitragARLeistung = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * beitragssatzHoehe);
                if(input.isPflegezuschlag())
                {
                    beitragARLeistung += MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }
            return beitragARLeistung;
        }

        /// <summary>
        /// Pensions above the ceiling are charged on the ceiling, split in proportion between
        /// domestic and foreign pension, e.g. 3000 and 2000 give 60% and 40%.
        /// </summary>
        private InternalOutput berechneBeitraegeRente()
        {
			//Rentenbeiträge AN /AG
            InternalOutput ergebnisRente = new InternalOutput();
			decimal beitragRente = 0.0M;
			decimal beitragRenteAusland = 0.0M;

            decimal summeRente = input.getRente() + input.getRenteAusland();

            // The employee and employer parts are kept separate so each can be rounded on its own.
            decimal beitragssatzHoehePV1 = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(),input.getBundesland());
            decimal beitragssatzHoehePV2 = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
			// Reports the combined care rate as the foreign-pension rate for every path that
			// charges pensions.
			output.setBeitragssatzRenteAusland(beitragssatzHoehePV1 + beitragssatzHoehePV2);

            // Continuing the documented split with a ceiling of 4350, pensions of 3000 and 2000
            // become bases of 2610 and 1740.
            if (summeRente > input.getBBGGKV())
            {
				if (input.getRenteAusland() > 0.0M)
				{
					if (input.getRente() > 0.0M)
					{
                        // Runs only when both parts are positive, so summeRente is nonzero and the
                        // division is defined.
                        decimal anteilInland = input.getRente()/summeRente;
                        decimal anteilAusland = input.getRenteAusland()/summeRente;
                        // Each rate part is rounded separately, so the sum can differ by a cent
                        // from rounding the combined rate.
                        beitragRente = MathUtilsJN.roundDefault(anteilInland * input.getBBGGKV() * beitragssatzHoehePV1);
                        beitragRente += MathUtilsJN.roundDefault(anteilInland * input.getBBGGKV() * beitragssatzHoehePV2);
                        beitragRenteAusland = MathUtilsJN.roundDefault(anteilAusland * input.getBBGGKV() * beitragssatzHoehePV1);
                        beitragRenteAusland += MathUtilsJN.roundDefault(anteilAusland * input.getBBGGKV() * beitragssatzHoehePV2);
                        if (input.isPflegezuschlag())
                        {
                            beitragRente += MathUtilsJN.roundDefault(anteilInland * input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            beitragRenteAusland += MathUtilsJN.roundDefault(anteilAusland * input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    } else {
                        // Only the foreign pension is positive here, so it alone takes the whole
                        // ceiling.
                        beitragRenteAusland = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzHoehePV1);
						beitragRenteAusland += MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzHoehePV2);
						if (input.isPflegezuschlag())
						{
                            beitragRenteAusland += MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                } else {
					// With no positive foreign pension, the domestic pension takes the whole
					// ceiling.
					beitragRente = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzHoehePV1);
					beitragRente += MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzHoehePV2);
					if (input.isPflegezuschlag())
					{
                        beitragRente += MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            } else {
                // Within the ceiling each pension is charged on its own amount.
                beitragRente = MathUtilsJN.roundDefault(input.getRente() * beitragssatzHoehePV1);
                beitragRente += MathUtilsJN.roundDefault(input.getRente() * beitragssatzHoehePV2);
                beitragRenteAusland = MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzHoehePV1);
                beitragRenteAusland += MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzHoehePV2);
				if (input.isPflegezuschlag())
				{
				    beitragRente += MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    beitragRenteAusland += MathUtilsJN.roundDefault(input.getRenteAusland() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }
            ergebnisRente.setBeitragRente(beitragRente);
            ergebnisRente.setBeitragRenteAusland(beitragRenteAusland);
            return ergebnisRente;
        }

		/// <summary>
		/// Charges VBEZ and LAK at the combined rate up to diff; above it, diff is split by their
		/// shares, and with no LAK all of diff goes to VBEZ.
		/// </summary>
		private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ, decimal diff) {
            // Callers pass the remaining room under the ceiling as diff; the KVDR path clamps it
            // to zero or more first.
            InternalOutput ergebnisVBEZLAK = new InternalOutput();

			decimal beitragVBEZ = 0.0M;
			decimal beitragLAK = 0.0M;
            decimal beitragssatzHoehePV1 = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(),input.getBundesland());
            decimal beitragssatzHoehePV2 = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
            // This is written to output on every call, including when both incomes are zero.
            output.setBeitragssatzLAK(beitragssatzHoehePV2 + beitragssatzHoehePV1);

            // Example: VBEZ 300, LAK 100 and diff 200 give shares of 0.75 and 0.25, so bases of
            // 150 and 50, each charged at both rate parts.
            if (summeVBEZ > diff)
            {
				if (input.getLAK() > 0.0M)
				{
					if (input.getVBEZ() > 0.0M)
					{
                        // Both incomes are positive here, so summeVBEZ is nonzero and the division
                        // is defined.
                        decimal anteilVBEZ = input.getVBEZ()/summeVBEZ;
                        decimal anteilLAK = input.getLAK()/summeVBEZ;

						beitragVBEZ = MathUtilsJN.roundDefault(anteilVBEZ * diff * beitragssatzHoehePV1);
						beitragVBEZ += MathUtilsJN.roundDefault(anteilVBEZ * diff * beitragssatzHoehePV2);
						beitragLAK = MathUtilsJN.roundDefault(anteilLAK * diff * beitragssatzHoehePV1);
						beitragLAK += MathUtilsJN.roundDefault(anteilLAK * diff * beitragssatzHoehePV2);
						if (input.isPflegezuschlag())
						{
                            beitragVBEZ += MathUtilsJN.roundDefault(anteilVBEZ * diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            beitragLAK += MathUtilsJN.roundDefault(anteilLAK * diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    } else {
						// VBEZ is zero or less here, so LAK takes the whole room.
						beitragLAK = MathUtilsJN.roundDefault(diff * beitragssatzHoehePV1);
						beitragLAK += MathUtilsJN.roundDefault(diff * beitragssatzHoehePV2);
						if (input.isPflegezuschlag())
						{
							beitragLAK += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                } else {
					beitragVBEZ = MathUtilsJN.roundDefault(diff * beitragssatzHoehePV1);
					beitragVBEZ += MathUtilsJN.roundDefault(diff * beitragssatzHoehePV2);
					if (input.isPflegezuschlag())
					{
						beitragVBEZ += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            } else {
				// When both fit, each is charged on its own amount, and zero amounts give zero.
				beitragVBEZ = MathUtilsJN.roundDefault(input.getVBEZ() * beitragssatzHoehePV1);
				beitragVBEZ += MathUtilsJN.roundDefault(input.getVBEZ() * beitragssatzHoehePV2);
				beitragLAK = MathUtilsJN.roundDefault(input.getLAK() * beitragssatzHoehePV1);
				beitragLAK += MathUtilsJN.roundDefault(input.getLAK() * beitragssatzHoehePV2);
				if (input.isPflegezuschlag())
				{
					beitragVBEZ += MathUtilsJN.roundDefault(input.getVBEZ() * kernparameter.getBeitragssatzPVZusatzkinderlos());
					beitragLAK += MathUtilsJN.roundDefault(input.getLAK() * kernparameter.getBeitragssatzPVZusatzkinderlos());
				}
            }
            ergebnisVBEZLAK.setBeitragVBEZ(beitragVBEZ);
            ergebnisVBEZLAK.setBeitragLAK(beitragLAK);

            return ergebnisVBEZLAK;
		}
        /// <summary>
        /// Only negative wages are rejected; other negative inputs pass.
        /// </summary>
        private bool validateInput()
        {
            // Throws a plain Exception, so the caller of calculate has to catch it.
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }

            return true;
        }
    }
}
