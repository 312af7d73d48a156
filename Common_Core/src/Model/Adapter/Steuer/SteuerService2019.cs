/*
 * Computes a 2019 tax result for the given input, entirely inside the constructor, so both outputs
 * are ready when the getters are called. Positive capital income is first run through
 * CalculatorAbgeltungsteuer. Then calculate runs CalculatorSteuer repeatedly through berechne and
 * berechneII, comparing tariff variants, Riester variants and how many children use the
 * Kinderfreibetrag. It loops until the church tax fed back into the input changes by less than
 * one. The input object is shared mutable state: helpers overwrite Kindergeld, Kinderfreibetrag,
 * Abgeltungsteuer, ZVE and Kirchensteuer on it, and only some restore them, so the order of calls
 * matters.
 */
using System;
using ZaldeNor.Steuer;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using ZaldeNor.Steuer.ST2019;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.Steuer
	{
	public class SteuerService2019 : ISteuerService
		{
		#region Attributes

		/// <summary>
		/// Shared with every calculator created here and left changed after calculation; for
		/// example, Kirchensteuer keeps the last fed-back value plus any MIT_GG addition.
		/// </summary>
		private readonly IInputSteuer input;
		/// <summary>
		/// Parameters for the year 2019, loaded once before calculate reads them.
		/// </summary>
		private readonly IKernparameterST kernparameter;
		private readonly OutputAbgeltungSteuer outputAbgeltungSteuer;
		/// <summary>
		/// Not readonly because calculate replaces it with whichever berechne result wins;
		/// getOutput returns the last one assigned.
		/// </summary>
		private OutputSteuer output;

		#endregion

		#region Constructors

		/// <summary>
		/// The field assignments must come before calculate, which reads all of them.
		/// </summary>
		public SteuerService2019(IInputSteuer input1)
			{
			input = input1;
			output = new OutputSteuer();
			outputAbgeltungSteuer = new OutputAbgeltungSteuer();
			kernparameter = KernparameterST.getKernparameter(2019);
			calculate();
			}

		#endregion

		#region --> interface ISteuerService

		public IOutputSteuer getOutput()
			{
			return output;
			}

		public IOutputAbgeltungSteuer getOutputAbgeltungSteuer()
			{
			return outputAbgeltungSteuer;
			}

		#endregion

		#region others

		private void calculate()
			{
			// The Abgeltungsteuer result is written into the input so later CalculatorSteuer runs
			// see it; with zero or negative capital income this step is skipped.
			if (input.getEinkuenfteKapital() > 0)
				{
				CalculatorAbgeltungsteuer calcAbgeltungssteuer = new CalculatorAbgeltungsteuer(input,
					outputAbgeltungSteuer);
				calcAbgeltungssteuer.calculate();
				input.setAbgeltungsteuer(outputAbgeltungSteuer.getAbgeltungsteuer());
				}

			//      wegen der Kirchensteuer braucht man eine iterative Lösung
			bool kirchenSteuerGelöst = false;
			// Starting at 0 means the first pass compares against no church tax. Example: pass one
			// yields 300, a difference of 300, so it repeats with 300 set in the input; pass two
			// yields 300.4, a difference of 0.4 below 1, so the loop stops.
			decimal kirchensteuer = 0;
			Abgeltungssteuertarif abgeltungssteuerTarif = Abgeltungssteuertarif.MIT_GG;
			// Saved because every pass forces ZVE to unknown; restored after the loop.
			bool isZVEBekannt = input.isZVEBekannt();
			// For married input this becomes true if either person is church-taxable, and it then
			// gates every church tax step below.
			bool isPersonVIKirchensteuerpflichtig = input.getPersonVI().isKirchensteuerpflichtig();
			if (input.isVerheiratet())
				isPersonVIKirchensteuerpflichtig = input.getPersonVI().isKirchensteuerpflichtig()
				                                   || input.getPersonPA().isKirchensteuerpflichtig();

			do
				{
				decimal neueKirchensteuer = 0;
				input.setZVEBekannt(false);
				if (input.getEinkuenfteKapital() > 0)
					{
					OutputSteuer outputMitAbgeltung = berechne(Abgeltungssteuertarif.MIT_AGG);
					OutputSteuer outputMitGG = berechne(Abgeltungssteuertarif.MIT_GG);
					// The tariff with the lower Jahressteuer wins; on a tie MIT_GG is kept.
					if (outputMitGG.getJahressteuer() > outputMitAbgeltung.getJahressteuer())
						{
						output = outputMitAbgeltung;
						abgeltungssteuerTarif = Abgeltungssteuertarif.MIT_AGG;
						if (isPersonVIKirchensteuerpflichtig)
							neueKirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.MIT_AGG, output.isRiester());
						}
					else
						{
						output = outputMitGG;
						if (isPersonVIKirchensteuerpflichtig)
							neueKirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.MIT_GG, output.isRiester());
						abgeltungssteuerTarif = Abgeltungssteuertarif.MIT_GG;
						}
					}
				else
					{
					// Without positive capital income only MIT_AGG is computed, with no
					// comparison.
					abgeltungssteuerTarif = Abgeltungssteuertarif.MIT_AGG;
					output = berechne(Abgeltungssteuertarif.MIT_AGG);
					if (isPersonVIKirchensteuerpflichtig)
						neueKirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.MIT_AGG, output.isRiester());
					}

				if (Math.Abs(neueKirchensteuer - kirchensteuer) < 1)
					{
					kirchenSteuerGelöst = true;
					}
				kirchensteuer = neueKirchensteuer;
				// Feeding the value back lets the next pass of berechne include the current church
				// tax.
				input.setKirchensteuer(kirchensteuer);
				} while (!kirchenSteuerGelöst); //Abbruchbedingung

			outputAbgeltungSteuer.setAbgeltungssteuertarif(abgeltungssteuerTarif);
			input.setZVEBekannt(isZVEBekannt);
			
			// Read before the final berechne replaces output, so the share set by the loop's last
			// ermittleKirchensteuer call is the one passed on to the marginal rate.
			decimal kistAnteilig = output.getKISTAnteilig();
			if (abgeltungssteuerTarif == Abgeltungssteuertarif.MIT_GG)
				{
				// Under MIT_GG the church tax part of the Abgeltungsteuer result is added to the
				// input before the final run.
				input.setKirchensteuer(input.getKirchensteuer() + outputAbgeltungSteuer.getAbgeltungsteuerKIST());
				}

			// Final recomputation with the chosen tariff; any later setter writes to this new
			// object.
			output = berechne(abgeltungssteuerTarif);

			if (isPersonVIKirchensteuerpflichtig)
				{
				kirchensteuer = ermittleKirchensteuer(abgeltungssteuerTarif, output.isRiester());
				output.setKirchensteuer(kirchensteuer);
				}

			// Reports Kindergeld for all entitled children, regardless of how many berechneII
			// chose.
			output.setKindergeld(getSummeKindergeld(input.getKindergeldberechigteKinder().size()));

			// Leaves Abgeltungsteuer and Kindergeld at 0 and the full Kinderfreibetrag in the
			// input; it also sets the Soli marginal rate that ermittleKirchenGrenzsteuersatz
			// reads.
			decimal soli = ermittleSoli(abgeltungssteuerTarif);
			output.setSolidaritaetszuschlag(soli);

			if (abgeltungssteuerTarif == Abgeltungssteuertarif.MIT_GG)
				output.setSolidaritaetszuschlag(output.getSolidaritaetszuschlag()
				                                + outputAbgeltungSteuer.getAbgeltungsteuerSOLI());

			if (isPersonVIKirchensteuerpflichtig)
				{
				// Must run after ermittleSoli because the iteration uses the Soli marginal rate
				// already stored on output.
				ermittleKirchenGrenzsteuersatz(kistAnteilig);
				}
			ermittleDurschschnittsSteuersatz();

			output.setAbgeltungsteuersatz(ermittleAbgeltungsteuersatz());
			}

		/// <summary>
		/// For married input the two persons' rates are averaged before rounding to four places;
		/// otherwise only VI's rate is used.
		/// </summary>
		private decimal ermittleAbgeltungsteuersatz()
			{
			decimal abschlagsSteuersatzEinkommensteuer =
				getAbschlagsSteuersatzEinkommensteuer(VIPA.VI);
			decimal abschlagsSteuersatz = getAbschlagsSteuersatzGesamt(VIPA.VI,
				abschlagsSteuersatzEinkommensteuer);
			if (input.isVerheiratet())
				{
				decimal abschlagsSteuersatzEinkommensteuerPA =
					getAbschlagsSteuersatzEinkommensteuer(VIPA.PA);
				decimal abschlagsSteuersatzPA = getAbschlagsSteuersatzGesamt(VIPA.PA,
					abschlagsSteuersatzEinkommensteuerPA);
				return MathUtilsJN.round((abschlagsSteuersatz + abschlagsSteuersatzPA) / 2, 4);
				}
		    return MathUtilsJN.round(abschlagsSteuersatz, 4);
			}

		/// <summary>
		/// Scales the income-tax rate by one plus the Soli rate, plus the church rate of the
		/// person's Bundesland when that person is church-taxable.
		/// </summary>
		private decimal getAbschlagsSteuersatzGesamt(VIPA vipa, decimal abschlagsSteuersatzEinkommensteuer)
			{
			if (input.getPerson(vipa).isKirchensteuerpflichtig())
				return abschlagsSteuersatzEinkommensteuer
				       *
				       (1 + kernparameter.getSolidaritaetszuschlagSatz()
				        + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
			return abschlagsSteuersatzEinkommensteuer * (1 + kernparameter.getSolidaritaetszuschlagSatz());
			}

		/// <summary>
		/// Example: with a church rate of 0.09 this returns 1 / 4.09, about 0.2445; without church
		/// tax it is fixed at 0.25.
		/// </summary>
		private decimal getAbschlagsSteuersatzEinkommensteuer(VIPA vipa)
			{
			if (input.getPerson(vipa).isKirchensteuerpflichtig())
				return 1 / (4 + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
			return (decimal) 0.25;
			}

		/// <summary>
		/// Divides Jahressteuer plus church tax plus Soli by ZVEinkommen plus the Abgeltungsteuer
		/// income; if that base is 0 the undivided total is stored.
		/// </summary>
		private void ermittleDurschschnittsSteuersatz()
			{
			decimal wert = output.getJahressteuer()
			               + output.getKirchensteuer()
			               + output.getSolidaritaetszuschlag();
			if ((output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST()) != 0)
				wert /= (output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST());
			output.setDurschschnittSteuersatz(MathUtilsJN.round(wert, 4));
			}

		/// <summary>
		/// With positive combined Riester contributions, both variants are computed and the lower
		/// Jahressteuer wins, a tie going to the Riester variant. The flag is stored on the result
		/// so later steps reuse the same choice.
		/// </summary>
		private OutputSteuer berechne(Abgeltungssteuertarif abgeltungssteuertarif)
			{
			bool riester = false;
			OutputSteuer outputSteuer;
			decimal riesterBeitraege = input.getPersonVI().getRiesterbeitrag();
			if (input.isVerheiratet())
				{
				riesterBeitraege += input.getPersonPA().getRiesterbeitrag();
				}
			if (riesterBeitraege > 0)
				{
				OutputSteuer outputSteuerRiester = berechneII(abgeltungssteuertarif, true);
				OutputSteuer outputSteuerOhneRiester = berechneII(abgeltungssteuertarif, false);
				if (outputSteuerRiester.getJahressteuer() > outputSteuerOhneRiester.getJahressteuer())
					{
					outputSteuer = outputSteuerOhneRiester;
					}
				else
					{
					riester = true;
					outputSteuer = outputSteuerRiester;
					}
				}
			else
				{
				outputSteuer = berechneII(abgeltungssteuertarif, false);
				}
			outputSteuer.setRiester(riester);
			return outputSteuer;
			}

		/// <summary>
		/// Starts with no Kindergeld and no Kinderfreibetrag, then gives the Kinderfreibetrag to
		/// one more child per step.
		/// </summary>
		private OutputSteuer berechneII(Abgeltungssteuertarif abgeltungssteuertarif, bool riester)
			{
			input.setKindergeld(0);
			input.setKinderfreibetrag(0);
			OutputSteuer outputSteuerOhneKG = new OutputSteuer();
			CalculatorSteuer calcST = new CalculatorSteuer(input, outputSteuerOhneKG, abgeltungssteuertarif, riester,
				true);
			calcST.calculate();

			if (input.getKindergeldberechigteKinder().size() > 0)
				{
				IListJN<IKind> kinderList = input.getKindergeldberechigteKinder();
				int anzKinder = input.getKindergeldberechigteKinder().size();
				// Each step compares Jahressteuer minus the Kindergeld of the children not yet
				// counted; adding stops once that value no longer falls. Example: total Kindergeld
				// 500 and 250 per child, with T0 = 10000 and T1 = 9700. Then 10000 - 500 = 9500
				// exceeds 9700 - 250 = 9450, so the first child is kept and the loop continues.
				decimal lastJahressteuer = outputSteuerOhneKG.getJahressteuer();
				int anzKinderTmp = 0;
				decimal kgTmp = getSummeKindergeld(anzKinder);
				decimal lastPart2 = kgTmp;
				for (int i = 0; i < kinderList.size(); i++)
					{
					anzKinderTmp = i + 1;
					input.setKinderfreibetrag(getKinderfreibetraege(anzKinderTmp));
					calcST = new CalculatorSteuer(input,
						outputSteuerOhneKG,
						abgeltungssteuertarif, riester, true);
					calcST.calculate();
					decimal newJahressteuer = outputSteuerOhneKG.getJahressteuer();
					decimal newPart2 = kgTmp - getSummeKindergeld(anzKinderTmp);

					if (lastJahressteuer - lastPart2 <= newJahressteuer - newPart2)
						{
						// Steps back to the previous count; if the loop never breaks, every child
						// counts.
						anzKinderTmp--;
						break;
						}

					lastJahressteuer = newJahressteuer;
					lastPart2 = newPart2;
					}

				// Final run with the chosen count, reusing the same output object; with a count of
				// 0 both amounts are 0.
				input.setKindergeld(getSummeKindergeld(anzKinderTmp));
				input.setKinderfreibetrag(getKinderfreibetraege(anzKinderTmp));
		  
				calcST = new CalculatorSteuer(input, outputSteuerOhneKG,
					abgeltungssteuertarif, riester, true);
				calcST.calculate();
				}
			return outputSteuerOhneKG;
			}

		/// <summary>
		/// Only the first anzahlKinder children in list order count: the first two use Stufe1, the
		/// third Stufe2 and later ones Stufe3, each times the child's factor sum. Example: three
		/// children with factor 1 give 2·Stufe1 + Stufe2.
		/// </summary>
		private decimal getSummeKindergeld(int anzahlKinder)
			{
			int nr = 0;
			decimal kindergeld = 0;

			foreach (IKind kind in input.getKindergeldberechigteKinder())
				{
				if (nr < anzahlKinder)
					{
					if (nr < 2)
						kindergeld += kernparameter.getKindergeldStufe1()*kind.getSummeKinderfreibetragFaktoren();
					else if (nr == 2)
						kindergeld += kernparameter.getKindergeldStufe2()*kind.getSummeKinderfreibetragFaktoren();
					else
						kindergeld += kernparameter.getKindergeldStufe3()*kind.getSummeKinderfreibetragFaktoren();
					nr++;
					}
				}
			return kindergeld;
			}

		/// <summary>
		/// Applies the same first-N rule with a flat Kinderfreibetrag times each child's factor
		/// sum.
		/// </summary>
		private decimal getKinderfreibetraege(int anzahlKinder)
			{
			decimal freibetrag = 0;
			int nr = 0;
			foreach (IKind kind in input.getKindergeldberechigteKinder())
				{
				if (nr < anzahlKinder)
					freibetrag += kernparameter.getKinderfreibetrag()*kind.getSummeKinderfreibetragFaktoren();
				nr++;
				}
			return freibetrag;
			}

		/// <summary>
		/// Runs CalculatorSteuer with Abgeltungsteuer and Kindergeld set to 0 and the
		/// Kinderfreibetrag set for all children, then restores those three input fields. A single
		/// person, or a couple who are both church-taxable, pays Jahressteuer times VI's church
		/// rate; otherwise the tax is split by share.
		/// </summary>
		private decimal ermittleKirchensteuer(Abgeltungssteuertarif abgeltungssteuertarif,
			bool mitRiester)
			{
			decimal kirchensteuer = 0;
			decimal abgeltungsteuer = input.getAbgeltungsteuer();
			input.setAbgeltungsteuer(0);
			decimal kinderfreibetrag = input.getKinderfreibetrag();
			input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));
			decimal kindergeld = input.getKindergeld();
			input.setKindergeld(0);
			OutputSteuer outputSteuer = new OutputSteuer();
			CalculatorSteuer calcSteuer = new CalculatorSteuer(input, outputSteuer,
				abgeltungssteuertarif, mitRiester, true);
			calcSteuer.calculate();

			decimal kistAnteilig = 0;
			decimal kistsatz = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
			if (input.isVerheiratet())
				{
				if (input.getPersonVI().isKirchensteuerpflichtig()
				    && input.getPersonPA().isKirchensteuerpflichtig())
					{
					kirchensteuer = outputSteuer.getJahressteuer()*kistsatz;
					kistAnteilig = kistsatz;
					}
				else
					{
					decimal kistsatz2 = kernparameter.getKirchensteuerSatz(input.getPersonPA().getBundesland());
					// Outside WEITERE the share comes from two separate runs, with ZVE fixed first
					// to VI's and then to PA's income sum and with church tax zeroed; these input
					// values are restored afterwards.
					if (input.getPersonVI().getBundesland() != Bundesland.WEITERE)
						{
						bool isZVEBeknnt = input.isZVEBekannt();
						decimal zve = input.getZVEBekanntWert();
						decimal kirchensteuerBackup = input.getKirchensteuer();
						input.setKirchensteuer(0);


						input.setZVEBekannt(true);
						input.setZVEBekanntWert(outputSteuer.getSummeEinkuenfteVI());
						OutputSteuer outputVI = new OutputSteuer();
						calcSteuer = new CalculatorSteuer(input, outputVI,
							abgeltungssteuertarif, false, false);
						calcSteuer.calculate();

						OutputSteuer outputPA = new OutputSteuer();
						input.setZVEBekanntWert(outputSteuer.getSummeEinkuenftePA());

						calcSteuer = new CalculatorSteuer(input, outputPA,
							abgeltungssteuertarif, false, false);
						calcSteuer.calculate();

						input.setZVEBekannt(isZVEBeknnt);
						input.setZVEBekanntWert(zve);
						input.setKirchensteuer(kirchensteuerBackup);

						if (!input.getPersonVI().isKirchensteuerpflichtig()
						    && input.getPersonPA().isKirchensteuerpflichtig())
							{
							if ((outputVI.getJahressteuer() + outputPA.getJahressteuer()) != 0)
								{
								// Example: VI 6000 and PA 4000 give a share of 0.4 for PA; a
								// Jahressteuer of 10000.5 gives floor(4000.2) = 4000, times PA's
								// church rate.
								decimal anteil = MathUtilsJN.round(outputPA.getJahressteuer()
								                                   /
								                                   (outputVI.getJahressteuer() + outputPA
									                                    .getJahressteuer()), 4);
								kistAnteilig = kistsatz2 * anteil;

								decimal steuerGanz = Math.Floor(outputSteuer.getJahressteuer()*anteil);
								kirchensteuer = steuerGanz*kistsatz2;
								}
							}
						else
							{
							// This branch covers every remaining case, including VI taxable alone,
							// and uses VI's share and church rate.
							if ((outputVI.getJahressteuer() + outputPA.getJahressteuer()) != 0)
								{
								decimal anteil = MathUtilsJN.round(outputVI.getJahressteuer()
								                                   /
								                                   (outputVI.getJahressteuer() + outputPA
									                                    .getJahressteuer()), 4);
								kistAnteilig = kistsatz*anteil;

								decimal steuerGanz = Math.Floor(outputSteuer.getJahressteuer()*anteil);
								kirchensteuer = steuerGanz*kistsatz;
								}
							}
						}
					else if (!input.getPersonVI().isKirchensteuerpflichtig()
					         && input.getPersonPA().isKirchensteuerpflichtig())
						{
						if (outputSteuer.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA() != 0)
							{
							decimal anteil = MathUtilsJN.round(outputSteuer.getSummeEinkuenftePA()
							                                   /
							                                   (outputSteuer.getSummeEinkuenfteVI() + output
								                                    .getSummeEinkuenftePA()), 4);
							kistAnteilig = kistsatz2*anteil;

							decimal steuerGanz = Math.Floor(outputSteuer.getJahressteuer()*anteil);
							kirchensteuer = steuerGanz*kistsatz2;
							}
						}
					else if (outputSteuer.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA() != 0)
						{
						decimal anteil = MathUtilsJN.round(outputSteuer.getSummeEinkuenfteVI()
						                                   /
						                                   (outputSteuer.getSummeEinkuenfteVI() + output
							                                    .getSummeEinkuenftePA()), 4);
						kistAnteilig = kistsatz*anteil;

						decimal steuerGanz = Math.Floor(outputSteuer.getJahressteuer()*anteil);
						kirchensteuer = steuerGanz*kistsatz;
						}
					}
				}
			else
				{
				kirchensteuer = outputSteuer.getJahressteuer()*kistsatz;
				kistAnteilig = kistsatz;
				}
			// Stored on the current output field rather than on the local result, so it lands on
			// whichever output calculate holds at that moment.
			output.setKISTAnteilig(kistAnteilig);
			input.setAbgeltungsteuer(abgeltungsteuer);
			input.setKinderfreibetrag(kinderfreibetrag);
			input.setKindergeld(kindergeld);
			return kirchensteuer;
			}

		/// <summary>
		/// Without church tax as a Sonderausgabe the rate is just the share. Otherwise it iterates
		/// t = k·(1 − e·(1 + s + t)) at most five times. Example: k = 0.09, e = 0.42, s = 0.055
		/// gives about 0.0467 and then about 0.0484, stopping when two rounded values match.
		/// </summary>
		private void ermittleKirchenGrenzsteuersatz(decimal kistAnteilig)
			{
			int cnt = 0;
			decimal grenzsteuersatz1 = 0;

			if (!input.isKirchensteuerIstSonderausgabe())
				{
				output.setGrenzsteuersatzKirchensteuer(kistAnteilig);
				return;
				}
			if (!input.isVerheiratet() && !input.getPersonVI().isKirchensteuerpflichtig())
				{
				output.setGrenzsteuersatzKirchensteuer(0);
				return;
				}

			decimal tmp = kistAnteilig;
			while ((MathUtilsJN.round(grenzsteuersatz1, 4) != MathUtilsJN.round(tmp, 4)) && cnt < 5)
				{
				grenzsteuersatz1 = MathUtilsJN.round(tmp, 4);
				tmp = kistAnteilig*
				      (1 - output.getGrenzsteuersatzEinkommensteuer()*(1 + output.getGrenzsteuersatzSoli() + grenzsteuersatz1));
				cnt++;
				}
			output.setGrenzsteuersatzKirchensteuer(MathUtilsJN.round(tmp, 4));
			}

		/// <summary>
		/// Soli is the smaller of 0.2 times the Jahressteuer above the Freigrenze (doubled for
		/// married input) and the Jahressteuer times the Soli rate. Example: Freigrenze 900,
		/// Jahressteuer 1000 and rate 0.055 give min(20, 55) = 20. The input changes made here are
		/// not restored.
		/// </summary>
		private decimal ermittleSoli(Abgeltungssteuertarif abgeltungssteuertarif)
			{
			input.setAbgeltungsteuer(0);
			input.setKindergeld(0);
			input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));

			OutputSteuer outputSteuerOhne = new OutputSteuer();
			CalculatorSteuer calcST = new CalculatorSteuer(input, outputSteuerOhne,
				abgeltungssteuertarif, output.isRiester(), true);
			calcST.calculate();

			decimal soliFreigrenze = kernparameter.getSolidaritaetszuschlagFreibetragsgrenze();

			if (input.isVerheiratet())
				soliFreigrenze = soliFreigrenze*2;

			decimal jahressteuer1 = Math.Max(outputSteuerOhne.getJahressteuer() - soliFreigrenze, 0)*(decimal) 0.2;
			decimal jahressteuer2 = outputSteuerOhne.getJahressteuer()*kernparameter.getSolidaritaetszuschlagSatz();

			decimal soli = Math.Min(jahressteuer1, jahressteuer2);

			ermittleSoliGrenzsteuersatz(outputSteuerOhne.getZVEinkommen());

			return MathUtilsJN.roundOff(soli);
			}

		/// <summary>
		/// The income is halved for married input, reduced by the Grundfreibetrag increase and
		/// floored. The rate is 0 at or below the lower bound, the full Soli rate above the upper
		/// bound and linear in between. Example: bounds 100 and 200 with an income of 150 give half
		/// the rate.
		/// </summary>
		private void ermittleSoliGrenzsteuersatz(decimal zuverstEink)
			{
			decimal unter = kernparameter.getUntereZuversteuerndeEinkommenSoliFreigrenze();
			decimal ober = kernparameter.getObereZuversteuerndeEinkommenSoliFreigrenze();
			decimal soli;
			decimal ZE = zuverstEink;
			if (input.isVerheiratet())
				{
				ZE = ZE/2;
				}
			ZE = Math.Floor(ZE - input.getErhoehungGrundfreibetrag());

			if (ZE <= unter)
				{
				soli = 0;
				}
			else if ((ZE > unter) && (ZE <= ober))
				{
				soli = Math.Min((ZE - unter)/(ober - unter), 1)*kernparameter.getSolidaritaetszuschlagSatz();
				}
			else
				{
				soli = kernparameter.getSolidaritaetszuschlagSatz();
				}
			output.setGrenzsteuersatzSoli(MathUtilsJN.round(soli, 4));
			}

		#endregion
		}
	}
