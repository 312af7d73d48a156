/*
 * Computes the retirement-savings figures for one customer, also for the partner in the married
 * case, and adds both into a combined block. The constructor stores the two inputs, creates a new
 * output object and runs the calculation at once, so getOutputVorsorgeersparnis returns finished
 * figures with no separate call needed. One calculator instance per person writes into that
 * person's part of the output, and the totals are then built from these parts. Whether the second
 * person counts is decided only by the married flag of the VI input.
 */
using ZaldeNor.Vorsorgeersparnis.Input;
using ZaldeNor.Vorsorgeersparnis.Output;

namespace Common_Core.Model.Adapter.Vorsorgeersparnis
{
	public class VorsorgeersparnisService
	{
		/// <summary>
		/// Input of the second person: it is only calculated, and its legal pension only added,
		/// when the VI input reports married, yet its output block is read for every total below.
		/// </summary>
		private readonly IInputVorsorgeersparnis inputVorsorgeersparnisPA;
		private readonly IInputVorsorgeersparnis inputVorsorgeersparnisVI;
		private readonly IOutputVorsorgeersparnis outputVorsorgeersparnis;

		/// <summary>
		/// VI comes before PA here, while the fields are declared the other way round; both have
		/// the same interface type, so swapped arguments still compile.
		/// </summary>
		public VorsorgeersparnisService(IInputVorsorgeersparnis inputVorsorgeersparnisVI,
			IInputVorsorgeersparnis inputVorsorgeersparnisPA)
		{
			outputVorsorgeersparnis = new OutputVorsorgeersparnis();
			this.inputVorsorgeersparnisVI = inputVorsorgeersparnisVI;
			this.inputVorsorgeersparnisPA = inputVorsorgeersparnisPA;
			// Must run last, because the calculator reads the input fields and the output object
			// assigned above.
			calculate();
		}

		public IOutputVorsorgeersparnis getOutputVorsorgeersparnis()
		{
			return outputVorsorgeersparnis;
		}

		private void calculate()
		{
			// The calculator reads the VI input and writes its results into the VI part of the
			// output.
			var calcVorsorgeersparnis = new ZaldeNor.Vorsorgeersparnis.Rechner.CalculatorVorsorgeersparnis(
				inputVorsorgeersparnisVI,
				outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisVI());
			// Berechnung der gesetzlicher Rente für den 1. Kunden
			calcVorsorgeersparnis.calculate();

			// Example: VI 1200 and PA 900 give 2100 when married; otherwise the total stays at
			// 1200.
			var gesetzlicheAltersrente = inputVorsorgeersparnisVI.getGesetzlicheAltersrente();
			if (inputVorsorgeersparnisVI.isVerheiratet())
			{
				// Ergibt Summe der beiden gesetzlichen Rente 
				gesetzlicheAltersrente += inputVorsorgeersparnisPA.getGesetzlicheAltersrente();

				//	Berechnung der gesetzlicher Rente für den 2. Kunden
				calcVorsorgeersparnis = new ZaldeNor.Vorsorgeersparnis.Rechner.CalculatorVorsorgeersparnis(
					inputVorsorgeersparnisPA,
					outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisPA());
				calcVorsorgeersparnis.calculate();
			}
			// The combined legal pension comes from the inputs, unlike the sums below, which are
			// taken from the calculated output blocks.
			outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisGesamt().setGesetzlicheAltersrente(
				gesetzlicheAltersrente);

			// Aufsummieren der Rentendaten beider Kunden
			outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisGesamt().setSozialversicherungGesetzlicheAltersrente(
				outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisVI().getSozialversicherungGesetzlicheAltersrente() +
				outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisPA().getSozialversicherungGesetzlicheAltersrente());

			// Each total is VI plus PA for one figure, in the _VorAltEinkG and _NachAltEinkG
			// variants; when not married, the PA summand is whatever the PA output block holds,
			// since no calculator wrote to it.
			outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisGesamt().setSteuerpflichtigeGesetzlicheAltersrente_VorAltEinkG
				(
					outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisVI()
						.getSteuerpflichtigeGesetzlicheAltersrente_VorAltEinkG() +
					outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisPA()
						.getSteuerpflichtigeGesetzlicheAltersrente_VorAltEinkG());
			outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisGesamt().setSteuerpflichtigeGesetzlicheAltersrente_NachAltEinkG
				(
					outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisVI()
						.getSteuerpflichtigeGesetzlicheAltersrente_NachAltEinkG() +
					outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisPA()
						.getSteuerpflichtigeGesetzlicheAltersrente_NachAltEinkG());

			// Tax burden, and net pension below, follow the same VI plus PA pattern.
			outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisGesamt().setSteuerBelastungGesetzlicheAltersrente_VorAltEinkG
				(
					outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisVI()
						.getSteuerBelastungGesetzlicheAltersrente_VorAltEinkG() +
					outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisPA()
						.getSteuerBelastungGesetzlicheAltersrente_VorAltEinkG());
			outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisGesamt().setSteuerBelastungGesetzlicheAltersrente_NachAltEinkG
				(
					outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisVI()
						.getSteuerBelastungGesetzlicheAltersrente_NachAltEinkG() +
					outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisPA()
						.getSteuerBelastungGesetzlicheAltersrente_NachAltEinkG());

			outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisGesamt().setNettorenteGesetzlicheAltersrente_VorAltEinkG
				(
					outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisVI()
						.getNettorenteGesetzlicheAltersrente_VorAltEinkG() +
					outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisPA()
						.getNettorenteGesetzlicheAltersrente_VorAltEinkG());
			outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisGesamt().setNettorenteGesetzlicheAltersrente_NachAltEinkG
				(
					outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisVI()
						.getNettorenteGesetzlicheAltersrente_NachAltEinkG() +
					outputVorsorgeersparnis.getOutputDatenVorsorgeersparnisPA()
						.getNettorenteGesetzlicheAltersrente_NachAltEinkG());
		}
	}
}
