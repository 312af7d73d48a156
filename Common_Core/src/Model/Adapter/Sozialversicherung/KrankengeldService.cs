/*
 * Runs the sick-pay calculation at construction time. It picks the year-specific calculator by the
 * input's year, and that calculator writes into the OutputKrankengeld created here.
 * getOutputKrankengeld then returns the filled result. Any calculator exception leaves the
 * constructor, so a failed calculation yields no service object.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using Common_Base.Application;
using Common_Core.Model.Adapter.Sozialversicherung.Output;

namespace Common_Core.Model.Adapter.Sozialversicherung {
	public class KrankengeldService {
		private readonly IInputKrankengeld input;
		private readonly OutputKrankengeld outputKrankengeld;
		
		public KrankengeldService(IInputKrankengeld input1) {
			input = input1;
			// The output must exist before dispatch, because each calculator receives it and
			// writes its results into it.
			outputKrankengeld = new OutputKrankengeld();
			// For example, year 2010 uses the 2014 rules and year 2030 the 2016 rules. There is no
			// upper bound, so every year after 2015 falls to calculate2016.
			if (input.getYear() <= 2014) {
				calculate2014();
			} else if (input.getYear() == 2015) {
				calculate2015();
			} else {
				calculate2016();
			}
		}
		
		public OutputKrankengeld getOutputKrankengeld() {
			return outputKrankengeld;
		}
		
		private void calculate2014() {
			// A failure is logged at info level and rethrown, so partial output is never returned
			// as if it were valid.
			try {
				var calculatorKrankengeld = new ZaldeNor.Sozialversicherung.SV2014.CalculatorKrankengeld(input, outputKrankengeld);
				calculatorKrankengeld.calculate();
			} catch (Exception ex) {
				AppContextProvider.getApplicationContext().getLogger().info(ex.Message);
				throw;
			}
		}
		
		/// <summary>
		/// This follows the log-and-rethrow pattern of calculate2014 with the 2015 calculator.
		/// </summary>
		private void calculate2015() {
			try {
				var calculatorKrankengeld = new ZaldeNor.Sozialversicherung.SV2015.CalculatorKrankengeld(input, outputKrankengeld);
				calculatorKrankengeld.calculate();
			} catch (Exception ex) {
				AppContextProvider.getApplicationContext().getLogger().info(ex.Message);
				throw;
			}
		}
		
		/// <summary>
		/// This also serves all later years, not only 2016.
		/// </summary>
		private void calculate2016() {
			try {
				var calculatorKrankengeld = new ZaldeNor.Sozialversicherung.SV2016.CalculatorKrankengeld(input, outputKrankengeld);
				calculatorKrankengeld.calculate();
			} catch (Exception ex) {
				AppContextProvider.getApplicationContext().getLogger().info(ex.Message);
				throw;
			}
		}
	}
}
