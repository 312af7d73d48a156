/*
 * Pairs a stored input with a new output, hands both to a calculator, and exposes that output
 * afterwards.
 */
using ZaldeNor.ZukuenftigeErsparnisAltEinkG;

namespace Common_Core.Model.Adapter.ZukuenftigeErsparnisAltEinkG
{
	/// <summary>
	/// Calculates once in the constructor. getOutput returns the same filled object every time.
	/// </summary>
	public class ZukuenftigeErsparnisAltEinkGService
	{
		private readonly InputZukuenftigeErsparnisAltEinkG input;
		private readonly OutputZukuenftigeErsparnisAltEinkG output;

		public ZukuenftigeErsparnisAltEinkGService(InputZukuenftigeErsparnisAltEinkG input)
		{
			this.input = input;
			this.output = new OutputZukuenftigeErsparnisAltEinkG();
			// Runs last, because the calculator needs both fields already assigned.
			calculate();
		}

		public OutputZukuenftigeErsparnisAltEinkG getOutput()
		{
			return this.output;
		}

		private void calculate()
		{
			// Results reach callers only through the passed output object, since calculate returns
			// nothing.
			var calculator =
					new CalculatorZukuenftigeErsparnisAltEinkG(this.input,
							this.output);
			calculator.calculate();
		}
	}
}
