/*
 * Runs the time-data calculation once, in the constructor, and keeps the result. Each instance
 * writes into its own new OutputZeitdaten, so getOutputZeitdaten returns finished values right
 * away.
 */
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;
using ZaldeNor.Zeitdaten.Rechner;

namespace Common_Core.Model.Adapter.Zeitdaten
{
	public class ZeitdatenService
	{
		private readonly IInputZeitdaten inputZeitdaten;
		private readonly IOutputZeitdaten outputZeitdaten;

		public ZeitdatenService(IInputZeitdaten inputZeitdaten)
		{
			this.inputZeitdaten = inputZeitdaten;
			outputZeitdaten = new OutputZeitdaten();
			// Runs after both fields are set, since the calculator needs the input and the output
			// object.
			calculate();
		}

		public IOutputZeitdaten getOutputZeitdaten()
		{
			return outputZeitdaten;
		}

		private void calculate()
		{
			var calc = new CalculatorZeitdaten(inputZeitdaten, outputZeitdaten);
			calc.calculate();
		}
	}
}
