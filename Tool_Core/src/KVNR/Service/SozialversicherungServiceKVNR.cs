/*
 * Computes an employee's social insurance contributions for one year and reports the totals, which
 * differ for private (PKV) and statutory health insurance. The constructor stores the scenario
 * data and then runs one calculateYYYY method, chosen by the input year. Each calculate method
 * builds year-specific external calculators over the input and output objects held by the base
 * class and runs them in a fixed order. The overridden getters only read those filled outputs and
 * the PKV inputs, so they reflect whatever the constructor computed. A failure during calculation
 * is logged and swallowed, and the object is still constructed.
 */
namespace Tool_Core.KVNR.Service {

	using System;
	using ZaldeNor.Sozialversicherung.Output;
	using ZaldeNor.Sozialversicherung.SV2020;
	using Common_Base.Application;
	using Common_Core.Model.Adapter.Sozialversicherung;
	using Common_Core.Model.Adapter.Sozialversicherung.Input;
	using Common_Core.Model.Adapter.Sozialversicherung.Output;
	using EvraRia.Util;
	using Tool_Core.KVNR.Model.SzenarioDaten;
	using Tool_Core.KVNR.Types.Enums;

	/// <summary>
	/// Specialisation of SozialversicherungService that reads the insurance situation from
	/// KVNRDaten. That situation decides whether statutory health and care (GKV/PV) or private
	/// premiums (PKV) enter both the calculation and every total below.
	/// </summary>
	public class SozialversicherungServiceKVNR : SozialversicherungService {

		/// <summary>
		/// Scenario data that supplies the insurance situation and the yearly supplementary care
		/// premium. It is set once in the constructor and read by every calculate method and
		/// getter.
		/// </summary>
		private readonly KVNRDaten kvnrDaten;

		/// <summary>
		/// The field must be assigned before the year dispatch, because each calculate method reads
		/// kvnrDaten. The whole calculation runs here, so results exist as soon as the constructor
		/// returns. Example: year 2012 runs calculate2014, 2017 runs calculate2017, and 2023 falls
		/// through to calculate2020.
		/// </summary>
		public SozialversicherungServiceKVNR(IInputSozialversicherung input1, KVNRDaten kvnrDaten1) : base(input1, false) {
			this.kvnrDaten = kvnrDaten1;

			if (this.getInput().getYear() <= 2014) {
				this.calculate2014();
			}
			else if (this.getInput().getYear() == 2015) {
				this.calculate2015();
			}
			else if (this.getInput().getYear() == 2016) {
				this.calculate2016();
			}
			else if (this.getInput().getYear() == 2017) {
				this.calculate2017();
			}
			else if (this.getInput().getYear() == 2018) {
				this.calculate2018();
			}
			else if (this.getInput().getYear() == 2019) {
				this.calculate2019();
			}
			else {
				this.calculate2020();
			}
		}

		/// <summary>
		/// Net monthly employee cost for health and care insurance. For PKV it adds the KV and PV
		/// premiums from the PKV input to the supplementary care premium divided by 12 and rounded.
		/// It then subtracts the employer subsidy and the pension insurance carrier subsidy.
		/// Example: KV 400, PV 50, yearly supplement 120 gives 10 and a gross of 460; with an
		/// employer subsidy of 200 and a carrier subsidy of 0 the result is 260. Otherwise it is
		/// the sum of the GKV and PV employee shares.
		/// </summary>
		public override decimal getBeitragKrankenPflegeVersicherung() {
			if (this.kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV) {
				decimal d = this.getInput().getInputPKV().getBeitragKV() + this.getInput().getInputPKV().getBeitragPV() + MathUtilsJN.roundDefault(this.kvnrDaten.getBeitragPflegezusatzversicherung() / 12);
				return  d - this.getZuschussPrivateKrankenPflegeArbeitgeber() - this.getZuschussPrivateKrankenPflegeRentenversicherungstraeger();
			} else {
				return this.getOutputGKV().getBeitragAN() + this.getOutputPV().getBeitragAN();
			}
		}

		/// <summary>
		/// Gross counterpart of getBeitragKrankenPflegeVersicherung: the same sums, but for PKV no
		/// subsidy is subtracted. With the numbers from that example it returns 460.
		/// </summary>
		public override decimal getBeitragKrankenPflegeVersicherungVorAGZuschuss() {
			if (this.kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV) {
				return this.getInput().getInputPKV().getBeitragKV() + this.getInput().getInputPKV().getBeitragPV() + MathUtilsJN.roundDefault(this.kvnrDaten.getBeitragPflegezusatzversicherung() / 12);
			} else {
				return this.getOutputGKV().getBeitragAN() + this.getOutputPV().getBeitragAN();
			}
		}

		/// <summary>
		/// Employee total across unemployment and pension insurance plus health and care. In the
		/// PKV branch only the KV and PV premiums from the PKV input are added, so the
		/// supplementary care premium is not part of this total, unlike the health-and-care getters
		/// above.
		/// </summary>
		public override decimal getSVGesamtAN() {
			decimal d = this.getOutputAV().getBeitragAN() + this.getOutputRV().getBeitragAN();
			if (this.kvnrDaten.getVersicherungsSituation() != VersicherungsSituation.PKV) {
				d += this.getOutputGKV().getBeitragAN() + this.getOutputPV().getBeitragAN();
			} else {
				d += this.getInput().getInputPKV().getBeitragKV() + this.getInput().getInputPKV().getBeitragPV();
			}
			return d;
		}

		/// <summary>
		/// For PKV it takes getSVGesamtAN and subtracts both subsidies. Example: AV 30, RV 180, KV
		/// 400, PV 50 gives a total of 660; minus an employer subsidy of 200 the result is 460. For
		/// statutory insurance it returns the same value as getSVGesamtAN.
		/// </summary>
		public override decimal getSVGesamtANMitPKV() {
			if (this.kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV) {
				return this.getSVGesamtAN() - this.getZuschussPrivateKrankenPflegeArbeitgeber() - this.getZuschussPrivateKrankenPflegeRentenversicherungstraeger();
			} else {
				return this.getSVGesamtAN();
			}
		}

		/// <summary>
		/// Like getSVGesamtAN, except that for PKV nothing is added for health or care. A PKV
		/// member's total is therefore only the AV plus RV employee shares.
		/// </summary>
		public override decimal getSVGesamtANOhnePKV() {
			decimal d = this.getOutputAV().getBeitragAN() + this.getOutputRV().getBeitragAN();
			if (this.kvnrDaten.getVersicherungsSituation() != VersicherungsSituation.PKV) {
				d += this.getOutputGKV().getBeitragAN() + this.getOutputPV().getBeitragAN();
			}
			return d;
		}

		/// <summary>
		/// Applies the 2014 rules, which are also used for every earlier year. Each calculator
		/// writes into its output object from the base class. The health branch must finish before
		/// BasisKV is calculated, because it copies its results into the BasisKV input. Umlage is
		/// calculated last.
		/// </summary>
		private void calculate2014() {
			try {
				ZaldeNor.Sozialversicherung.SV2014.CalculatorAV calculatorAV = new ZaldeNor.Sozialversicherung.SV2014.CalculatorAV(this.getInput().getInputAV(), this.getOutputAV());
				ZaldeNor.Sozialversicherung.SV2014.CalculatorRV calculatorRV = new ZaldeNor.Sozialversicherung.SV2014.CalculatorRV(this.getInput().getInputRV(), this.getOutputRV());
				// Statutory branch: GKV and PV are calculated immediately, so their employee
				// shares are ready to hand to BasisKV.
				if (this.kvnrDaten.getVersicherungsSituation() != VersicherungsSituation.PKV) {
					ZaldeNor.Sozialversicherung.SV2014.CalculatorGKV calculatorGKV = new ZaldeNor.Sozialversicherung.SV2014.CalculatorGKV(this.getInput().getInputGKV(), this.getOutputGKV());
					ZaldeNor.Sozialversicherung.SV2014.CalculatorPV calculatorPV = new ZaldeNor.Sozialversicherung.SV2014.CalculatorPV(this.getInput().getInputPV(), this.getOutputPV());
					calculatorGKV.calculate();
					calculatorPV.calculate();
					// The BasisKV input is taken from the computed employee shares. If these
					// setters were moved after calculatorBasisKV.calculate(), BasisKV would work
					// on stale values.
					this.getInput().getInputBasisKV().setBeitragKV(this.getOutputGKV().getBeitragAN());
					this.getInput().getInputBasisKV().setBeitragPV(this.getOutputPV().getBeitragAN());
				} else {
					// The PKV calculator receives the partner-inclusive PKV input. The BasisKV
					// figures below come from the plain PKV input instead.
					ZaldeNor.Sozialversicherung.SV2014.CalculatorPKV calculatorPKV = new ZaldeNor.Sozialversicherung.SV2014.CalculatorPKV(this.getInput().getInputPKV_MitPartner(), this.getOutputPKV());
					calculatorPKV.calculate();
					this.getInput().getInputBasisKV().setBeitragKV(this.getInput().getInputPKV().getBeitragKV());
					this.getInput().getInputBasisKV().setBeitragPV(this.getInput().getInputPKV().getBeitragPV());
					// The employer subsidy is handed to BasisKV only in the PKV branch. In the
					// statutory branch the subsidy field of the BasisKV input is not set by this
					// method.
					this.getInput().getInputBasisKV().setZuschussPKV(this.getZuschussPrivateKrankenPflegeArbeitgeber());
				}
				// The BasisKV calculator is constructed only after both branches have written its
				// input, and it is calculated after AV and RV.
				ZaldeNor.Sozialversicherung.SV2014.CalculatorBasisKV calculatorBasisKV = new ZaldeNor.Sozialversicherung.SV2014.CalculatorBasisKV(this.getInput().getInputBasisKV(), this.getOutputBasisKV());
				calculatorAV.calculate();
				calculatorRV.calculate();
				calculatorBasisKV.calculate();
				ZaldeNor.Sozialversicherung.SV2014.CalculatorUmlage calculatorUmlage = new ZaldeNor.Sozialversicherung.SV2014.CalculatorUmlage(this.getInput().getInputUmlage(), this.getOutputUmlage());
				calculatorUmlage.calculate();
			} catch (Exception exception) {
				// Only the exception message is logged, at info level. Calculators after the
				// failing one do not run, so their outputs keep whatever the base class left in
				// them, and the getters still return sums from them.
				AppContextProvider.getApplicationContext().getLogger().info(exception.Message);
			}
		}

		/// <summary>
		/// Same sequence as calculate2014, using the 2015 calculators. It runs only for the year
		/// 2015.
		/// </summary>
		private void calculate2015() {
			try {
				ZaldeNor.Sozialversicherung.SV2015.CalculatorAV calculatorAV = new ZaldeNor.Sozialversicherung.SV2015.CalculatorAV(this.getInput().getInputAV(), this.getOutputAV());
				ZaldeNor.Sozialversicherung.SV2015.CalculatorRV calculatorRV = new ZaldeNor.Sozialversicherung.SV2015.CalculatorRV(this.getInput().getInputRV(), this.getOutputRV());
				if (this.kvnrDaten.getVersicherungsSituation() != VersicherungsSituation.PKV) {
					ZaldeNor.Sozialversicherung.SV2015.CalculatorGKV calculatorGKV = new ZaldeNor.Sozialversicherung.SV2015.CalculatorGKV(this.getInput().getInputGKV(), this.getOutputGKV());
					ZaldeNor.Sozialversicherung.SV2015.CalculatorPV calculatorPV = new ZaldeNor.Sozialversicherung.SV2015.CalculatorPV(this.getInput().getInputPV(), this.getOutputPV());
					calculatorGKV.calculate();
					calculatorPV.calculate();
					// Copies the GKV and PV employee shares into the BasisKV input before BasisKV
					// is built and calculated.
					this.getInput().getInputBasisKV().setBeitragKV(this.getOutputGKV().getBeitragAN());
					this.getInput().getInputBasisKV().setBeitragPV(this.getOutputPV().getBeitragAN());
				} else {
					ZaldeNor.Sozialversicherung.SV2015.CalculatorPKV calculatorPKV = new ZaldeNor.Sozialversicherung.SV2015.CalculatorPKV(this.getInput().getInputPKV_MitPartner(), this.getOutputPKV());
					calculatorPKV.calculate();
					this.getInput().getInputBasisKV().setBeitragKV(this.getInput().getInputPKV().getBeitragKV());
					this.getInput().getInputBasisKV().setBeitragPV(this.getInput().getInputPKV().getBeitragPV());
					// Passes the employer subsidy to BasisKV, as in the other years' PKV branches.
					this.getInput().getInputBasisKV().setZuschussPKV(this.getZuschussPrivateKrankenPflegeArbeitgeber());
				}
				ZaldeNor.Sozialversicherung.SV2015.CalculatorBasisKV calculatorBasisKV = new ZaldeNor.Sozialversicherung.SV2015.CalculatorBasisKV(this.getInput().getInputBasisKV(), this.getOutputBasisKV());
				calculatorAV.calculate();
				calculatorRV.calculate();
				calculatorBasisKV.calculate();
				ZaldeNor.Sozialversicherung.SV2015.CalculatorUmlage calculatorUmlage = new ZaldeNor.Sozialversicherung.SV2015.CalculatorUmlage(this.getInput().getInputUmlage(), this.getOutputUmlage());
				calculatorUmlage.calculate();
			} catch (Exception exception) {
				// Swallows the exception after logging its message, so construction still
				// completes.
				AppContextProvider.getApplicationContext().getLogger().info(exception.Message);
			}
		}

		/// <summary>
		/// Same sequence as calculate2014, using the 2016 calculators. It runs only for the year
		/// 2016.
		/// </summary>
		private void calculate2016() {
			try {
				ZaldeNor.Sozialversicherung.SV2016.CalculatorAV calculatorAV = new ZaldeNor.Sozialversicherung.SV2016.CalculatorAV(this.getInput().getInputAV(), this.getOutputAV());
				ZaldeNor.Sozialversicherung.SV2016.CalculatorRV calculatorRV = new ZaldeNor.Sozialversicherung.SV2016.CalculatorRV(this.getInput().getInputRV(), this.getOutputRV());
				if (this.kvnrDaten.getVersicherungsSituation() != VersicherungsSituation.PKV) {
					ZaldeNor.Sozialversicherung.SV2016.CalculatorGKV calculatorGKV = new ZaldeNor.Sozialversicherung.SV2016.CalculatorGKV(this.getInput().getInputGKV(), this.getOutputGKV());
					ZaldeNor.Sozialversicherung.SV2016.CalculatorPV calculatorPV = new ZaldeNor.Sozialversicherung.SV2016.CalculatorPV(this.getInput().getInputPV(), this.getOutputPV());
					calculatorGKV.calculate();
					calculatorPV.calculate();
					// The statutory employee shares become the BasisKV contributions, so GKV and
					// PV must be calculated first.
					this.getInput().getInputBasisKV().setBeitragKV(this.getOutputGKV().getBeitragAN());
					this.getInput().getInputBasisKV().setBeitragPV(this.getOutputPV().getBeitragAN());
				} else {
					ZaldeNor.Sozialversicherung.SV2016.CalculatorPKV calculatorPKV = new ZaldeNor.Sozialversicherung.SV2016.CalculatorPKV(this.getInput().getInputPKV_MitPartner(), this.getOutputPKV());
					calculatorPKV.calculate();
					this.getInput().getInputBasisKV().setBeitragKV(this.getInput().getInputPKV().getBeitragKV());
					this.getInput().getInputBasisKV().setBeitragPV(this.getInput().getInputPKV().getBeitragPV());
					// In the PKV branch BasisKV takes the plain PKV premiums and the employer
					// subsidy.
					this.getInput().getInputBasisKV().setZuschussPKV(this.getZuschussPrivateKrankenPflegeArbeitgeber());
				}
				ZaldeNor.Sozialversicherung.SV2016.CalculatorBasisKV calculatorBasisKV = new ZaldeNor.Sozialversicherung.SV2016.CalculatorBasisKV(this.getInput().getInputBasisKV(), this.getOutputBasisKV());
				calculatorAV.calculate();
				calculatorRV.calculate();
				calculatorBasisKV.calculate();
				ZaldeNor.Sozialversicherung.SV2016.CalculatorUmlage calculatorUmlage = new ZaldeNor.Sozialversicherung.SV2016.CalculatorUmlage(this.getInput().getInputUmlage(), this.getOutputUmlage());
				calculatorUmlage.calculate();
			} catch (Exception exception) {
				// Logs and continues, leaving any remaining outputs uncalculated.
				AppContextProvider.getApplicationContext().getLogger().info(exception.Message);
			}
		}

		/// <summary>
		/// Same sequence as calculate2014, using the 2017 calculators. It runs only for the year
		/// 2017.
		/// </summary>
		private void calculate2017() {
			try {
				ZaldeNor.Sozialversicherung.SV2017.CalculatorAV calculatorAV = new ZaldeNor.Sozialversicherung.SV2017.CalculatorAV(this.getInput().getInputAV(), this.getOutputAV());
				ZaldeNor.Sozialversicherung.SV2017.CalculatorRV calculatorRV = new ZaldeNor.Sozialversicherung.SV2017.CalculatorRV(this.getInput().getInputRV(), this.getOutputRV());
				if (this.kvnrDaten.getVersicherungsSituation() != VersicherungsSituation.PKV) {
					ZaldeNor.Sozialversicherung.SV2017.CalculatorGKV calculatorGKV = new ZaldeNor.Sozialversicherung.SV2017.CalculatorGKV(this.getInput().getInputGKV(), this.getOutputGKV());
					ZaldeNor.Sozialversicherung.SV2017.CalculatorPV calculatorPV = new ZaldeNor.Sozialversicherung.SV2017.CalculatorPV(this.getInput().getInputPV(), this.getOutputPV());
					calculatorGKV.calculate();
					calculatorPV.calculate();
					// Feeds the just-calculated statutory employee shares into the BasisKV input.
					this.getInput().getInputBasisKV().setBeitragKV(this.getOutputGKV().getBeitragAN());
					this.getInput().getInputBasisKV().setBeitragPV(this.getOutputPV().getBeitragAN());
				} else {
					ZaldeNor.Sozialversicherung.SV2017.CalculatorPKV calculatorPKV = new ZaldeNor.Sozialversicherung.SV2017.CalculatorPKV(this.getInput().getInputPKV_MitPartner(), this.getOutputPKV());
					calculatorPKV.calculate();
					this.getInput().getInputBasisKV().setBeitragKV(this.getInput().getInputPKV().getBeitragKV());
					this.getInput().getInputBasisKV().setBeitragPV(this.getInput().getInputPKV().getBeitragPV());
					// Employer subsidy for the PKV case, read through the base class after the PKV
					// calculator has run.
					this.getInput().getInputBasisKV().setZuschussPKV(this.getZuschussPrivateKrankenPflegeArbeitgeber());
				}
				ZaldeNor.Sozialversicherung.SV2017.CalculatorBasisKV calculatorBasisKV = new ZaldeNor.Sozialversicherung.SV2017.CalculatorBasisKV(this.getInput().getInputBasisKV(), this.getOutputBasisKV());
				calculatorAV.calculate();
				calculatorRV.calculate();
				calculatorBasisKV.calculate();
				ZaldeNor.Sozialversicherung.SV2017.CalculatorUmlage calculatorUmlage = new ZaldeNor.Sozialversicherung.SV2017.CalculatorUmlage(this.getInput().getInputUmlage(), this.getOutputUmlage());
				calculatorUmlage.calculate();
			} catch (Exception exception) {
				// Logs only the message and swallows the exception.
				AppContextProvider.getApplicationContext().getLogger().info(exception.Message);
			}
		}


		/// <summary>
		/// Same sequence as calculate2014, using the 2018 calculators. It runs only for the year
		/// 2018.
		/// </summary>
		private void calculate2018() {
			try {
				ZaldeNor.Sozialversicherung.SV2018.CalculatorAV calculatorAV = new ZaldeNor.Sozialversicherung.SV2018.CalculatorAV(this.getInput().getInputAV(), this.getOutputAV());
				ZaldeNor.Sozialversicherung.SV2018.CalculatorRV calculatorRV = new ZaldeNor.Sozialversicherung.SV2018.CalculatorRV(this.getInput().getInputRV(), this.getOutputRV());
				if (this.kvnrDaten.getVersicherungsSituation() != VersicherungsSituation.PKV) {
					ZaldeNor.Sozialversicherung.SV2018.CalculatorGKV calculatorGKV = new ZaldeNor.Sozialversicherung.SV2018.CalculatorGKV(this.getInput().getInputGKV(), this.getOutputGKV());
					ZaldeNor.Sozialversicherung.SV2018.CalculatorPV calculatorPV = new ZaldeNor.Sozialversicherung.SV2018.CalculatorPV(this.getInput().getInputPV(), this.getOutputPV());
					calculatorGKV.calculate();
					calculatorPV.calculate();
					// BasisKV depends on these values, so they are written before the BasisKV
					// calculator is created.
					this.getInput().getInputBasisKV().setBeitragKV(this.getOutputGKV().getBeitragAN());
					this.getInput().getInputBasisKV().setBeitragPV(this.getOutputPV().getBeitragAN());
				} else {
					ZaldeNor.Sozialversicherung.SV2018.CalculatorPKV calculatorPKV = new ZaldeNor.Sozialversicherung.SV2018.CalculatorPKV(this.getInput().getInputPKV_MitPartner(), this.getOutputPKV());
					calculatorPKV.calculate();
					this.getInput().getInputBasisKV().setBeitragKV(this.getInput().getInputPKV().getBeitragKV());
					this.getInput().getInputBasisKV().setBeitragPV(this.getInput().getInputPKV().getBeitragPV());
					// The subsidy is stored in the BasisKV input only for private insurance.
					this.getInput().getInputBasisKV().setZuschussPKV(this.getZuschussPrivateKrankenPflegeArbeitgeber());
				}
				ZaldeNor.Sozialversicherung.SV2018.CalculatorBasisKV calculatorBasisKV = new ZaldeNor.Sozialversicherung.SV2018.CalculatorBasisKV(this.getInput().getInputBasisKV(), this.getOutputBasisKV());
				calculatorAV.calculate();
				calculatorRV.calculate();
				calculatorBasisKV.calculate();
				ZaldeNor.Sozialversicherung.SV2018.CalculatorUmlage calculatorUmlage = new ZaldeNor.Sozialversicherung.SV2018.CalculatorUmlage(this.getInput().getInputUmlage(), this.getOutputUmlage());
				calculatorUmlage.calculate();
			} catch (Exception exception) {
				// A failure is logged at info level and not rethrown.
				AppContextProvider.getApplicationContext().getLogger().info(exception.Message);
			}
		}

		/// <summary>
		/// Same sequence as calculate2014, using the 2019 calculators. It runs only for the year
		/// 2019.
		/// </summary>
		private void calculate2019() {
			try {
				ZaldeNor.Sozialversicherung.SV2019.CalculatorAV calculatorAV = new ZaldeNor.Sozialversicherung.SV2019.CalculatorAV(this.getInput().getInputAV(), this.getOutputAV());
				ZaldeNor.Sozialversicherung.SV2019.CalculatorRV calculatorRV = new ZaldeNor.Sozialversicherung.SV2019.CalculatorRV(this.getInput().getInputRV(), this.getOutputRV());
				if (this.kvnrDaten.getVersicherungsSituation() != VersicherungsSituation.PKV) {
					ZaldeNor.Sozialversicherung.SV2019.CalculatorGKV calculatorGKV = new ZaldeNor.Sozialversicherung.SV2019.CalculatorGKV(this.getInput().getInputGKV(), this.getOutputGKV());
					ZaldeNor.Sozialversicherung.SV2019.CalculatorPV calculatorPV = new ZaldeNor.Sozialversicherung.SV2019.CalculatorPV(this.getInput().getInputPV(), this.getOutputPV());
					calculatorGKV.calculate();
					calculatorPV.calculate();
					// Passes the statutory employee shares on to BasisKV.
					this.getInput().getInputBasisKV().setBeitragKV(this.getOutputGKV().getBeitragAN());
					this.getInput().getInputBasisKV().setBeitragPV(this.getOutputPV().getBeitragAN());
				} else {
					ZaldeNor.Sozialversicherung.SV2019.CalculatorPKV calculatorPKV = new ZaldeNor.Sozialversicherung.SV2019.CalculatorPKV(this.getInput().getInputPKV_MitPartner(), this.getOutputPKV());
					calculatorPKV.calculate();
					this.getInput().getInputBasisKV().setBeitragKV(this.getInput().getInputPKV().getBeitragKV());
					this.getInput().getInputBasisKV().setBeitragPV(this.getInput().getInputPKV().getBeitragPV());
					// Passes the employer subsidy on to BasisKV for private insurance.
					this.getInput().getInputBasisKV().setZuschussPKV(this.getZuschussPrivateKrankenPflegeArbeitgeber());
				}
				ZaldeNor.Sozialversicherung.SV2019.CalculatorBasisKV calculatorBasisKV = new ZaldeNor.Sozialversicherung.SV2019.CalculatorBasisKV(this.getInput().getInputBasisKV(), this.getOutputBasisKV());
				calculatorAV.calculate();
				calculatorRV.calculate();
				calculatorBasisKV.calculate();
				ZaldeNor.Sozialversicherung.SV2019.CalculatorUmlage calculatorUmlage = new ZaldeNor.Sozialversicherung.SV2019.CalculatorUmlage(this.getInput().getInputUmlage(), this.getOutputUmlage());
				calculatorUmlage.calculate();
			} catch (Exception exception) {
				// Logs the message and returns, with any outputs not yet reached left
				// uncalculated.
				AppContextProvider.getApplicationContext().getLogger().info(exception.Message);
			}
		}

		/// <summary>
		/// Applies the 2020 rules, which the constructor uses for 2020 and every later year. The
		/// unqualified calculator types resolve through the SV2020 using directive, so they belong
		/// to the same namespace as the fully qualified BasisKV and Umlage calculators. The order
		/// of steps matches the earlier years.
		/// </summary>
		private void calculate2020() {
			try {
				CalculatorAV calculatorAV = new CalculatorAV(this.getInput().getInputAV(), this.getOutputAV());
				CalculatorRV calculatorRV = new CalculatorRV(this.getInput().getInputRV(), this.getOutputRV());
				if (this.kvnrDaten.getVersicherungsSituation() != VersicherungsSituation.PKV) {
					CalculatorGKV calculatorGKV = new CalculatorGKV(this.getInput().getInputGKV(), this.getOutputGKV());
					CalculatorPV calculatorPV = new CalculatorPV(this.getInput().getInputPV(), this.getOutputPV());
					calculatorGKV.calculate();
					calculatorPV.calculate();
					// Statutory employee shares move into the BasisKV input before BasisKV runs.
					this.getInput().getInputBasisKV().setBeitragKV(this.getOutputGKV().getBeitragAN());
					this.getInput().getInputBasisKV().setBeitragPV(this.getOutputPV().getBeitragAN());
				} else {
					CalculatorPKV calculatorPKV = new CalculatorPKV(this.getInput().getInputPKV_MitPartner(), this.getOutputPKV());
					calculatorPKV.calculate();
					this.getInput().getInputBasisKV().setBeitragKV(this.getInput().getInputPKV().getBeitragKV());
					this.getInput().getInputBasisKV().setBeitragPV(this.getInput().getInputPKV().getBeitragPV());
					// Employer subsidy for the PKV case, stored in the BasisKV input.
					this.getInput().getInputBasisKV().setZuschussPKV(this.getZuschussPrivateKrankenPflegeArbeitgeber());
				}
				ZaldeNor.Sozialversicherung.SV2020.CalculatorBasisKV calculatorBasisKV = new ZaldeNor.Sozialversicherung.SV2020.CalculatorBasisKV(this.getInput().getInputBasisKV(), this.getOutputBasisKV());
				// AV and RV are calculated only now, after all calculators have been set up. The
				// shown code gives neither of them a dependency on the health branch.
				calculatorAV.calculate();
				calculatorRV.calculate();
				calculatorBasisKV.calculate();
				ZaldeNor.Sozialversicherung.SV2020.CalculatorUmlage calculatorUmlage = new ZaldeNor.Sozialversicherung.SV2020.CalculatorUmlage(this.getInput().getInputUmlage(), this.getOutputUmlage());
				calculatorUmlage.calculate();
			} catch (Exception exception) {
				// The exception is logged and swallowed, and construction still succeeds with
				// partially filled outputs.
				AppContextProvider.getApplicationContext().getLogger().info(exception.Message);
			}
		}
	}
}
