/*
 * Finds the gross conversion amount for one BAV input and publishes the full result for it. The
 * constructor stores the input and at once runs calculate. Depending on the mode, calculate takes
 * the amount given in the input, iterates the amount until the net contribution meets a target, or
 * bisects it until the product contribution meets a maximum. Every trial amount goes through
 * calculation, which replaces outputBAV with a fresh object built from a before-conversion and an
 * after-conversion run, so the last call defines what getOutputBAV returns. Helpers derive
 * savings, the employer SV saving and the net cost from the difference of those two runs.
 */
namespace Common_Core.Model.Adapter.BAV
{
	using Common_Base_Calc.Types.Enums;
	using Common_Core.Model.Adapter.BAV.Input;
	using Common_Core.Model.Adapter.BAV.Output;
	using Common_Core.Model.Adapter.BAV.Rechner;
	using EvraRia.Util;
	using System;

	using IInputBAV = Common_Core.Model.Adapter.BAV.Input.IInputBAV;
	using IOutputBAV = Common_Core.Model.Adapter.BAV.Output.IOutputBAV;
	using IOutputBAV_NachUmwandlung = Common_Core.Model.Adapter.BAV.Output.IOutputBAV_Umwandlung;
	using OutputBAV = Common_Core.Model.Adapter.BAV.Output.OutputBAV;

	public class BAVService
	{
		private readonly IInputBAV inputBAV;
		/// <summary>
		/// Not readonly, because calculation assigns a new OutputBAV on every trial; getOutputBAV
		/// returns whatever the last calculation call produced.
		/// </summary>
		private IOutputBAV outputBAV;

		public BAVService(IInputBAV inputBav1, bool berechneMaxSteuerfoerderbar)
		{
			// Placeholder only: every path through calculate ends in calculation, which replaces
			// it.
			this.outputBAV = new OutputBAV();
			this.inputBAV = inputBav1;
			// inputBAV must be assigned first, as every step of calculate reads it; the result is
			// complete when construction returns.
			this.calculate(berechneMaxSteuerfoerderbar);
		}

		public IOutputBAV getOutputBAV()
		{
			return this.outputBAV;
		}

		/// <summary>
		/// Tax allowance plus the Paragraph100 employer contribution minus the existing 363
		/// contribution, never below 0. For example, 3000 + 200 - 500 gives 2700, while an existing
		/// 4000 gives 0.
		/// </summary>
		public decimal getSparleistungMaximalFoerderbar()
		{
			return System.Math.Max(
				this.inputBAV.getFreibetragSteuer() + this.inputBAV.getAGBeitragParagraph100() - this.inputBAV.getBAVGesamtbeitrag363Bestand(),
				new decimal(0));
		}

		public decimal getSparleistungMaxSVFoerderbar()
		{
			// Starts from the SV allowance and subtracts what existing contracts already use,
			// depending on the pension type. For example, a pensionsfonds gives 3000 - (800 - 200)
			// = 2400. Types not listed keep the full allowance, and the result never goes below 0.
			decimal sparleistungMax = this.inputBAV.getFreibetragSV();
			switch (this.inputBAV.getRententyp())
			{
				case Rententyp.direkteZusageMitBeitragszusage:
				case Rententyp.ruecktlg:
				case Rententyp.pensionsfonds:
					sparleistungMax -= this.inputBAV.getBAVGesamtbeitrag363Bestand() - this.inputBAV.getBAVBeitragAG100Bestand();
					break;
				case Rententyp.pensionskasse:
				case Rententyp.pensionskasseMit_Beitragszusage:
					sparleistungMax -= this.inputBAV.getBAVBeitragANUKDZBestand();
					break;
			}

			return System.Math.Max(sparleistungMax, new decimal(0));
		}

		private void calculate(bool berechneMaxSteuerfoerderbar)
		{
			if (berechneMaxSteuerfoerderbar)
			{
				this.ermittleBruttoUmwandlung(true);
			}
			else
			{
				// Beitragsvorgabe is nullable, as GetValueOrDefault below shows; null and every
				// value other than the two conversion cases fall to the search in
				// ermittleBruttoUmwandlung(false).
				switch (this.inputBAV.getBeitragsvorgabe())
				{
					case Beitragsvorgabe.BRUTTOUMWANDLUNG:
						this.calculation(this.inputBAV.getBruttoumwandlungVorgabe());
						break;
					case Beitragsvorgabe.NETTOUMWANDLUNG:
						this.ermittleNettoBrutto();
						break;
					default:
						this.ermittleBruttoUmwandlung(false);
						break;
				}
			}
		}

		private void ermittleNettoBrutto()
		{
			// Searches for the gross amount whose net contribution (net payout before minus after
			// conversion) equals the target net conversion, feeding each miss back into the next
			// guess.
			decimal nettoumwandlung = this.inputBAV.getNettoumwandlungVorgabe();
			bool success = false;
			decimal vorschlag = 0;
			// A zero target starts at 0. Pensionskasse types start from the target plus its
			// percentage employer share plus the fixed employer contribution, e.g. 100 + 100 ×
			// 0.15 + 20 = 135. Other types start from the tax-subsidisable maximum less the
			// Paragraph100 contribution, floored at 0.
			if (nettoumwandlung != 0)
			{
				if (this.inputBAV.getRententyp() == Rententyp.pensionskasseMit_Beitragszusage ||
				    this.inputBAV.getRententyp() == Rententyp.pensionskasse)
				{
					decimal agBeitragProzent = nettoumwandlung * this.inputBAV.getAGBeitragProzentVorgabe();
					vorschlag = nettoumwandlung + agBeitragProzent + this.inputBAV.getAGBeitragFix();
				}
				else
				{
					vorschlag = System.Math.Max(this.getSparleistungMaximalFoerderbar() - this.inputBAV.getAGBeitragParagraph100(), new decimal(0));
				}
			}

			int anzahlVersuche = 0;
			decimal differenz;
			// Fixed-point step: differenz is the target minus the achieved net contribution, and
			// the next guess adds it. For example, target 100 and an achieved 90 at guess 200 give
			// 210 next.
			do
			{
				this.calculation(vorschlag);
				differenz = nettoumwandlung;
				differenz = differenz - this.outputBAV.getNettobeitrag();
				// Further steps cannot move a zero net contribution, so the step is applied once
				// and the loop ends.
				if (this.outputBAV.getNettobeitrag() == 0)
				{
					vorschlag = vorschlag + differenz;
					success = true;
				}
				else if (System.Math.Abs(differenz) <= 0.00m || anzahlVersuche > 400)
				{
					// Reached on an exact hit or once anzahlVersuche exceeds 400, so the loop runs
					// at most 402 passes. The last step is kept only for a VL conversion or a
					// positive target; otherwise the amount is reset to 0.
					if (this.inputBAV.isVLUmwandlung() || nettoumwandlung > 0)
					{
						vorschlag = vorschlag + differenz;
					}
					else
					{
						vorschlag = 0;
					}

					success = true;
				}
				else if (vorschlag < 0 && System.Math.Abs(differenz) <= 0.1m)
				{
					// Same ending for a negative guess whose miss is within 0.1.
					if (this.inputBAV.isVLUmwandlung() || nettoumwandlung > 0)
					{
						vorschlag = vorschlag + differenz;
					}
					else
					{
						vorschlag = 0;
					}

					success = true;
				}
				else
				{
					vorschlag = vorschlag + differenz;
				}

				anzahlVersuche++;
			}
			while (!success);

			// A negative gross amount is run as 0, and the pass below recomputes so outputBAV
			// matches the clamped value.
			if (vorschlag < 0)
			{
				vorschlag = 0;
			}

			this.calculation(vorschlag);
			// If the shortfall left after that pass exceeds the size of the loop's last step, one
			// more pass runs with that step taken back, and its result replaces the previous one.
			if (System.Math.Abs(differenz) < nettoumwandlung - this.outputBAV.getNettobeitrag())
			{
				this.calculation(vorschlag - differenz);
			}
		}

		private void ermittleBruttoUmwandlung(bool berechneMaxSteuerfoerderbar)
		{
			decimal vorschlag = 0;
			// Target for the product contribution. startVorschlag is the upper bisection bound:
			// 100000 unless a mode sets it to the target itself.
			decimal produktbeitragMax = this.inputBAV.getProduktbeitragVorgabe();
			decimal startVorschlag = 100000;
			if (!berechneMaxSteuerfoerderbar)
			{
				// The null test keeps a missing Beitragsvorgabe from counting as FOERDERBAR_SV
				// through GetValueOrDefault.
				if (this.inputBAV.getBeitragsvorgabe().GetValueOrDefault() == Beitragsvorgabe.FOERDERBAR_SV &&
				    this.inputBAV.getBeitragsvorgabe() != null)
				{
					produktbeitragMax = this.getSparleistungMaxSVFoerderbar();
					if (this.inputBAV.getRententyp() == Rententyp.pensionskasseMit_Beitragszusage ||
					    this.inputBAV.getRententyp() == Rententyp.pensionskasse)
					{
						// bei PK ist keine Schleife erforderlich
						vorschlag = produktbeitragMax;
						// For pensionskasse types, the SV maximum is used directly, less the
						// employee VL amount after conversion. When the VL saving is invested, a
						// first calculation pass fills outputBAV with that saving before it is
						// subtracted.
						if (this.inputBAV.isVLUmwandlung())
						{
							if (this.inputBAV.isInvestitionErsparnisVL())
							{
								this.calculation(vorschlag);
								vorschlag -= this.inputBAV.getVLBeitragANVorgabeNachUmwandlung() +
								             this.outputBAV.getVLUmwandlungInvestitionErsparnisVL();
							}
							else
							{
								vorschlag -= this.inputBAV.getVLBeitragANVorgabeNachUmwandlung();
							}
						}

						// A negative amount is run as 0, and the return skips the search below.
						this.calculation(System.Math.Max(vorschlag, new decimal(0)));
						return;
					}

					startVorschlag = produktbeitragMax;
				}
			}
			else
			{
				// Max-tax mode targets getSparleistungMaximalFoerderbar and searches between 0 and
				// that value.
				produktbeitragMax = this.getSparleistungMaximalFoerderbar();
				startVorschlag = produktbeitragMax;
			}

			// With a zero target, vorschlag stays 0 and only the final calculation at 0 runs.
			if (produktbeitragMax != 0)
			{
				// Ohne Investition in VL, ohne AGBeitragSVErsparnis und ohne prozentualen
				// AG-Beitrag reicht eine einmalige Berechnung, sonst ist
				// die maximal förderbare Sparleistung NICHT eindeutig berechenbar.
				if (!this.inputBAV.isInvestitionErsparnisVL() && !this.inputBAV.isAGBeitragSVErsparnis() &&
				    this.inputBAV.getAGBeitragProzentVorgabe() <= 0)
				{
					// Closed form: the target less the fixed and Paragraph100 employer
					// contributions, plus the three transfers onto Paragraph100. For example, 2700
					// - 100 - 200 + 0 gives 2400.
					vorschlag = produktbeitragMax - this.inputBAV.getAGBeitragFix() - this.inputBAV.getAGBeitragParagraph100() +
					            this.inputBAV.getUebertragBeitragAGAufPG100() + this.inputBAV.getUebertragVLBeitragAGAufPG100() +
					            this.inputBAV.getUebertragVLBeitragAGErstbezugAufPG100();
					if (this.inputBAV.isVLUmwandlung())
					{
						// With NICHT_WIDMEN, the employer VL amount net of the employer
						// contribution instead of VL is deducted together with the employee VL
						// amount; otherwise only the employee VL amount is deducted.
						if (this.inputBAV.getVLUmwidmung() == VLUmwidmung.NICHT_WIDMEN)
						{
							vorschlag -= this.inputBAV.getVLBeitragAGVorgabe() - this.inputBAV.getArbeitgeberBeitragStattVL() +
							             this.inputBAV.getVLBeitragANVorgabeNachUmwandlung();
						}
						else
						{
							vorschlag -= this.inputBAV.getVLBeitragANVorgabeNachUmwandlung();
						}
					}
				}
				else
				{
					// Bisection on [minimum, startVorschlag]: each pass computes at the midpoint,
					// raises the lower bound when the product contribution falls short and lowers
					// the upper bound when it overshoots. For example, a range of 0..2700 tries
					// 1350; a product contribution of 1600 then moves the range to 1350..2700 and
					// the next try to 2025.
					bool success = false;
					decimal minimum = 0;
					vorschlag = minimum + ((startVorschlag - minimum) / 2);
					decimal delta;
					do
					{
						this.calculation(vorschlag);
						// delta equals the midpoint just tried, because the bounds have not
						// changed since vorschlag was set.
						delta = minimum + ((startVorschlag - minimum) / 2);

						// Oft sind gerundet minimum und startVorschlag identisch,
						// sind es aber ungerundet nicht.
						if (MathUtilsJN.round(delta, 8) == 0 ||
						    MathUtilsJN.round(minimum, 9) == MathUtilsJN.round(startVorschlag, 9))
						{
							// The loop stops once the step has shrunk to 0 at 8 places or the
							// bounds agree at 9 places, so it also ends when the target is never
							// hit exactly.
							success = true;
						}
						else
						{
							if (this.outputBAV.getProduktbeitrag() < produktbeitragMax)
							{
								minimum = delta;
							}
							else if (this.outputBAV.getProduktbeitrag() > produktbeitragMax)
							{
								startVorschlag = delta;
							}
							else
							{
								success = true;
							}
						}

						vorschlag = minimum + ((startVorschlag - minimum) / 2);
					}
					while (!success);
				}
			}

			// The closed form can go negative when the deductions exceed the target; such an
			// amount is run as 0.
			if (vorschlag < 0)
			{
				vorschlag = 0;
			}

			// die letzte Rundung (ohne delta) wird erst hier durchgeführt
			this.calculation(MathUtilsJN.roundDefault(vorschlag));
		}

		private void calculation(decimal bruttoentgeltumwandlungVorgegeben)
		{
			// Each call starts from a new output object, so nothing from an earlier trial carries
			// over.
			this.outputBAV = new OutputBAV();
			this.outputBAV.setBruttoumwandlung(bruttoentgeltumwandlungVorgegeben);

			BAVVorUmwandlung berechnerVorUmwandlung = new BAVVorUmwandlung();
			// The before-conversion run reads only inputBAV, not the gross amount stored just
			// above.
			this.outputBAV.setOutputBAV_VorUmwandlung(berechnerVorUmwandlung.berechneVorUmwandlung(this.inputBAV));

			// Needs the before-conversion result already set, because
			// ermittleZusatzNettoUmwandlung compares net payouts against it.
			if (this.inputBAV.isInvestitionErsparnisVL() && this.inputBAV.isVLUmwandlung())
			{
				this.ermittleZusatzNettoUmwandlung();
			}

			BAVNachUmwandlung berechnerNachUmwandlung = new BAVNachUmwandlung();
			this.outputBAV.setOutputBAV_NachUmwandlung(berechnerNachUmwandlung.berechneNachUmwandlung(
				this.inputBAV, false, this.outputBAV));

			// The employer SV saving is derived from the before/after comparison and stored, and
			// the after-conversion run is repeated so it includes that saving.
			if (this.inputBAV.isAGBeitragSVErsparnis())
			{
				this.outputBAV.setAGBeitragSVErsparnis(this.ermittleAGBeitragSVErsparnis());
				this.outputBAV.setOutputBAV_NachUmwandlung(berechnerNachUmwandlung.berechneNachUmwandlung(
					this.inputBAV, false, this.outputBAV));

				// Rundungsdifferenz von 1 ct wird ausgeglichen
				decimal diffAGGesamt = MathUtilsJN.roundDefault(
					this.outputBAV.getOutputBAV_VorUmwandlung().getGesamtAG() -
					this.outputBAV.getOutputBAV_NachUmwandlung().getGesamtAG());
				// A gap of exactly one cent in total employer cost is added to the saving and the
				// run repeated once more; larger gaps are left as they are.
				if (System.Math.Abs(diffAGGesamt) == 0.01m)
				{
					this.outputBAV.setAGBeitragSVErsparnis(
						this.outputBAV.getAGBeitragSVErsparnis() + diffAGGesamt);
					this.outputBAV.setOutputBAV_NachUmwandlung(berechnerNachUmwandlung.berechneNachUmwandlung(
						this.inputBAV, false, this.outputBAV));
				}
			}

			// Each saving is the rounded before-minus-after difference; the SV saving also adds
			// the change in the employee RV Versorgungswerk contribution.
			this.outputBAV.setAGErsparnis(MathUtilsJN.roundDefault(
				this.outputBAV.getOutputBAV_VorUmwandlung().getGesamtAG() - this.outputBAV.getOutputBAV_NachUmwandlung()
					.getGesamtAG()));
			this.outputBAV.setSteuerErsparnis(MathUtilsJN.roundDefault(
				this.outputBAV.getOutputBAV_VorUmwandlung().getSteuerGesamt() - this.outputBAV.getOutputBAV_NachUmwandlung()
					.getSteuerGesamt()));
			this.outputBAV.setSVErsparnis(MathUtilsJN.roundDefault(
				this.outputBAV.getOutputBAV_VorUmwandlung().getSVGesamtAN() - this.outputBAV.getOutputBAV_NachUmwandlung()
					.getSVGesamtAN() +
				this.outputBAV.getOutputBAV_VorUmwandlung().getRVBeitragVersorgungswerkAN() -
				this.outputBAV.getOutputBAV_NachUmwandlung().getRVBeitragVersorgungswerkAN()));
			// Must follow the savings above, since ermittleNettoaufwand subtracts them.
			this.ermittleNettoaufwand();
			// Wirkungsgrad is set only when the net cost lies beyond ±1; ermittleNettoaufwand
			// turns values in [-1, 1) into 0, so the division never sees that zero.
			if (MathUtilsJN.round(this.outputBAV.getNettoaufwand(), 4) < -1 || MathUtilsJN.round(this.outputBAV.getNettoaufwand(), 4) > 1)
			{
				this.outputBAV.setWirkungsgradBAV(MathUtilsJN.round(this.outputBAV.getProduktbeitrag() / this.outputBAV.getNettoaufwand(), 4));
			}

			// This is the value ermittleNettoBrutto steers toward its target.
			this.outputBAV.setNettobeitrag(MathUtilsJN.roundDefault(
				this.outputBAV.getOutputBAV_VorUmwandlung().getNettoauszahlung() -
				this.outputBAV.getOutputBAV_NachUmwandlung().getNettoauszahlung()));
		}

		private void ermittleZusatzNettoUmwandlung()
		{
			// First guess for the VL saving to invest: employee VL after conversion, plus employer
			// VL, minus the employer contribution instead of VL.
			this.outputBAV.setVLUmwandlungInvestitionErsparnisVL(this.inputBAV.getVLBeitragANVorgabeNachUmwandlung()
			                                                     + this.inputBAV.getVLBeitragAGVorgabe() -
			                                                     this.inputBAV
				                                                     .getArbeitgeberBeitragStattVL());

			bool success = false;
			decimal faktorAlt = 0;
			do
			{
				BAVNachUmwandlung berechnerNachUmwandlung = new BAVNachUmwandlung();
				// The after-conversion run with the flag set uses the current guess; the loop ends
				// once net payouts before and after match to the cent.
				this.outputBAV.setOutputBAV_NachUmwandlung(berechnerNachUmwandlung.berechneNachUmwandlung(this.inputBAV, true, this.outputBAV));
				if (MathUtilsJN.roundDefault(this.outputBAV.getOutputBAV_VorUmwandlung().getNettoauszahlung())
				    == MathUtilsJN.roundDefault(this.outputBAV.getOutputBAV_NachUmwandlung().getNettoauszahlung()))
				{
					success = true;
				}
				else
				{
					// A guess that is zero, or below the gain in net payout, is replaced by that
					// gain.
					if (this.outputBAV.getVLUmwandlungInvestitionErsparnisVL()
					    < this.outputBAV.getOutputBAV_NachUmwandlung().getNettoauszahlung() -
					    this.outputBAV.getOutputBAV_VorUmwandlung().getNettoauszahlung() ||
					    this.outputBAV.getVLUmwandlungInvestitionErsparnisVL() == 0)
					{
						this.outputBAV.setVLUmwandlungInvestitionErsparnisVL(
							this.outputBAV.getOutputBAV_NachUmwandlung().getNettoauszahlung() -
							this.outputBAV.getOutputBAV_VorUmwandlung().getNettoauszahlung());
					}

					// The factor is the gain divided by the guess. The loop stops when the factor
					// is 0 or its magnitude is unchanged at 20 places, since the next step would
					// then repeat the last one.
					decimal faktorTest = this.getAnpassungsfaktor();
					if (MathUtilsJN.round(System.Math.Abs(faktorAlt), 20) !=
					    MathUtilsJN.round(System.Math.Abs(faktorTest), 20))
					{
						faktorAlt = faktorTest;
						// A factor of exactly 1 leaves the guess unchanged for the next pass.
						if (faktorTest == 0)
						{
							success = true;
						}
						else if (faktorTest != 1)
						{
							// A positive gain with a negative factor divides the guess by (1 -
							// factor) instead of scaling it.
							if (this.outputBAV.getOutputBAV_NachUmwandlung().getNettoauszahlung() >
							    this.outputBAV.getOutputBAV_VorUmwandlung().getNettoauszahlung() && faktorTest < 0)
							{
								this.outputBAV.setVLUmwandlungInvestitionErsparnisVL(
									this.outputBAV.getVLUmwandlungInvestitionErsparnisVL() / (1 - faktorTest));
							}
							else
							{
								// For example, a guess of 40 with a gain of -10 gives factor -0.25
								// and a new guess of 40 × 0.75 = 30.
								this.outputBAV.setVLUmwandlungInvestitionErsparnisVL(
									this.outputBAV.getVLUmwandlungInvestitionErsparnisVL() * (1 + faktorTest));
							}
						}
					}
					else
					{
						success = true;
					}
				}
			}
			while (!success);

			this.outputBAV.setVLUmwandlungInvestitionErsparnisVL(
				MathUtilsJN.roundDefault(this.outputBAV.getVLUmwandlungInvestitionErsparnisVL()));
		}

		private decimal getAnpassungsfaktor()
		{
			// A guess that rounds to 0 gives factor 0, which ends the loop in
			// ermittleZusatzNettoUmwandlung and avoids a division by zero.
			if (MathUtilsJN.roundDefault(this.outputBAV.getVLUmwandlungInvestitionErsparnisVL()) == 0)
			{
				return 0;
			}

			return
				(this.outputBAV.getOutputBAV_NachUmwandlung().getNettoauszahlung() - this.outputBAV.getOutputBAV_VorUmwandlung().getNettoauszahlung())
				/ this.outputBAV.getVLUmwandlungInvestitionErsparnisVL();
		}

		private decimal ermittleAGBeitragSVErsparnis()
		{
			decimal AGBeitragSVErsparnis;
			// For pensionskasse types, the saving is simply the drop in employer SV, floored at 0.
			if (this.inputBAV.getRententyp() == Rententyp.pensionskasse ||
			    this.inputBAV.getRententyp() == Rententyp.pensionskasseMit_Beitragszusage)
			{
				AGBeitragSVErsparnis =
					this.outputBAV.getOutputBAV_VorUmwandlung().getSVGesamtAG() -
					this.outputBAV.getOutputBAV_NachUmwandlung().getSVGesamtAG();
				return System.Math.Max(new decimal(0), AGBeitragSVErsparnis);
			}

			// For other types, the SV allowance left after the AG subsidy and existing contracts
			// sits at the top of the initial SV gross. Only the part of it below each contribution
			// ceiling counts.
			decimal svBruttoInitialOhne401k = this.outputBAV.getOutputBAV_VorUmwandlung().getSVBruttoInitial();
			decimal freibetragSV = this.inputBAV.getFreibetragSV();
			freibetragSV = freibetragSV - this.outputBAV.getOutputBAV_NachUmwandlung().getAGZuschuss();
			freibetragSV = freibetragSV - this.inputBAV.getBAVGesamtbeitrag363Bestand();
			freibetragSV = freibetragSV - this.inputBAV.getBAVBeitragAG100Bestand();
			decimal svBruttoAbzFreibetrag = svBruttoInitialOhne401k - freibetragSV;
			// For example, an allowance of 1000 and an SV gross of 5000 give 4000. A KV ceiling of
			// 4500 leaves 500 for KV, and an RV ceiling of 6000 leaves min(1000, 2000) - 500 = 500
			// for RV alone.
			decimal freibetragVerbleibendKV = System.Math.Min(freibetragSV,
				System.Math.Max(new decimal(0), this.inputBAV.getBBGGKV() - svBruttoAbzFreibetrag));
			decimal freibetragVerbleibendRV = System.Math.Min(freibetragSV,
					System.Math.Max(new decimal(0), this.inputBAV.getBBGGRV() - svBruttoAbzFreibetrag)) - freibetragVerbleibendKV;
			decimal satz1AG = this.getSatz1(this.outputBAV.getOutputBAV_NachUmwandlung());
			decimal satz2AG = this.getSatz2(this.outputBAV.getOutputBAV_NachUmwandlung());
			// Gross-up: an employer rate r yields r/(1+r) of the remaining allowance. With Satz1 =
			// 0.2, the 500 above give 83.33; with Satz2 = 0.1 over 1 + Satz1, the RV part gives
			// 41.67.
			decimal senkungKVDelta = MathUtilsJN.roundDefault((freibetragVerbleibendKV * satz1AG) / (1 + satz1AG));
			decimal senkungRVDelta;
			// When a KV part exists, the RV part is divided by 1 + Satz1 as well; otherwise it is
			// divided by 1 + Satz2.
			if (senkungKVDelta > 0)
			{
				senkungRVDelta = MathUtilsJN.roundDefault((freibetragVerbleibendRV * satz2AG) / (1 + satz1AG));
			}
			else
			{
				senkungRVDelta = MathUtilsJN.roundDefault((freibetragVerbleibendRV * satz2AG) / (1 + satz2AG));
			}

			decimal senkungSVDeltaBereich1 = senkungKVDelta + senkungRVDelta;

			decimal agGesamtVorUmwVorFreibetragAbzEUR =
				this.outputBAV.getOutputBAV_VorUmwandlung().getSVGesamtAG()
				- this.outputBAV.getOutputBAV_NachUmwandlung().getSVGesamtAG();

			// The saving is capped at the actual drop in employer SV, with both sides floored at
			// 0.
			AGBeitragSVErsparnis =
				System.Math.Min(
					System.Math.Max(new decimal(0), senkungSVDeltaBereich1),
					System.Math.Max(new decimal(0), agGesamtVorUmwVorFreibetragAbzEUR));

			return AGBeitragSVErsparnis;
		}

		/// <summary>
		/// PKV members pay no statutory KV/PV through the employer rate, so those rates count in
		/// the gross-up only for the statutorily insured.
		/// </summary>
		private decimal getSatz1(IOutputBAV_NachUmwandlung outputBav)
		{
			decimal satzbeitragRVAG = outputBav.getSatzRV_AG();
			decimal satzbeitragAVAG = outputBav.getSatzAV_AG();
			decimal satzbeitragKVAG = outputBav.getSatzKV_AG();
			decimal satzbeitragPVAG = outputBav.getSatzPV_AG();

			if (this.inputBAV.getStatusKrankenversicherung() != Krankenversicherung.PKV)
			{
				return satzbeitragRVAG + satzbeitragAVAG + satzbeitragKVAG + satzbeitragPVAG;
			}

			// For PKV, Satz1 therefore equals Satz2.
			return satzbeitragRVAG + satzbeitragAVAG;
		}

		private decimal getSatz2(IOutputBAV_NachUmwandlung outputBav)
		{
			decimal satzbeitragRVAG = outputBav.getSatzRV_AG();
			decimal satzbeitragAVAG = outputBav.getSatzAV_AG();
			return satzbeitragRVAG + satzbeitragAVAG;
		}

		private void ermittleNettoaufwand()
		{
			// Net cost is the contribution including existing ones, less the employer share, the
			// tax and SV savings, the existing 363, AG100 and UKDZ contributions, and the employee
			// VL conversion amount.
			decimal nettoaufwand = this.outputBAV.getOutputBAV_NachUmwandlung().getBAVBeitragMitBestand() - this.outputBAV.getOutputBAV_NachUmwandlung().getBAVBeitragAG() -
			                       this.outputBAV.getSteuerErsparnis() - this.outputBAV.getSVErsparnis() -
			                       this.inputBAV.getBAVGesamtbeitrag363Bestand() - this.inputBAV.getBAVBeitragAG100Bestand() -
			                       this.inputBAV.getBAVGesamtbeitragUKDZBestand() - this.outputBAV.getVLUmwandlungBeitragAN();
			// Values from -1 up to just under 1 become 0: for example, 0.99 and -1 do, while 1
			// does not.
			if (nettoaufwand < 1 && nettoaufwand >= -1)
			{
				this.outputBAV.setNettoaufwand(0);
			}
			else
			{
				this.outputBAV.setNettoaufwand(nettoaufwand);
			}
		}
	}
}
