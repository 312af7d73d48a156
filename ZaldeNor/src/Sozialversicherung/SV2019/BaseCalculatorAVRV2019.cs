/*
 * Abstract base for the 2019 unemployment and pension calculators, giving subclasses three ways to
 * fill the shared output from one total rate: normal employment, the transition band and
 * apprentices. Each method halves the rate between employee and employer and, for pensioners,
 * zeroes only the employee side. Subclasses choose the method; it writes amounts, rates and the
 * total directly to output.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using ZaldeNor.Sozialversicherung.SV2018;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2019
{
    public abstract class BaseCalculatorAVRV2019<T> where T : IInputAVRV
    {
        protected readonly T input;
        protected readonly IOutputSV output;
        protected readonly IKernparameterSV kernparameter;

        protected BaseCalculatorAVRV2019(T input, IOutputSV output)
        {
            this.input = input;
            this.output = output;
            // The parameter set is looked up for key 2019 and supplies the limits and the
            // reduced-earnings factor.
            this.kernparameter = KernparameterSV.getKernparameter(2019);
        }

        protected void berechneDefault(decimal beitragsatz)
        {
			decimal ansatzAN, ansatzAG;
			// Above the cap both bases are BBGGRV. Otherwise the employee base goes through the
			// reduced-earnings formula, which returns the gross unchanged outside the transition
			// band.
			if (input.getSVBrutto() > input.getBBGGRV())
			{
				ansatzAN = input.getBBGGRV();
				ansatzAG = input.getBBGGRV();
			}
			else
			{
				ansatzAN = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
				ansatzAG = input.getSVBrutto();
			}		
			output.setBruttoAN(ansatzAN);
			output.setBruttoAG(ansatzAG);

			// The rate is taken before the pensioner rule so that rule can zero it, while the
			// employer rate written at the end stays half the total. Example: base 3000 at rate
			// 0.186 gives 279.00 per side and a total of 558.00.
			decimal beitragssatzAN = getHalberBeitragsatz(beitragsatz);
			decimal beitraegeAN = MathUtilsJN.roundDefault(MathUtilsJN.multiply(ansatzAN, getHalberBeitragsatz(beitragsatz)));
			decimal beitraegeAG = MathUtilsJN.roundDefault(MathUtilsJN.multiply(ansatzAG, getHalberBeitragsatz(beitragsatz)));
			if (input.isIstRentner())
			{
				beitraegeAN = 0;
				beitragssatzAN = 0;
			}
			
			output.setBeitragAN(beitraegeAN);
			output.setBeitragAG(beitraegeAG);
			output.setBeitragGesamt(beitraegeAG + beitraegeAN);
			output.setBeitragssatzAN(beitragssatzAN);
			output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
		}

		protected void berechneGleitzone(decimal beitragsatz)
		{
			// The total is twice the half contribution on the reduced base, the employer pays half
			// the rate on the actual gross, and the employee pays the rest. Reduced base 700,
			// gross 800 and rate 0.186 give a total of 130.20, employer 74.40 and employee 55.80.
			decimal ansatz = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
			decimal beitraege = MathUtilsJN.roundDefault(ansatz * getHalberBeitragsatz(beitragsatz));
			decimal beitragsgesamt = beitraege * 2;
			output.setBeitragGesamt(beitragsgesamt);

            decimal beitraegeAG = MathUtilsJN.roundDefault(input.getSVBrutto() * getHalberBeitragsatz(beitragsatz));
			output.setBeitragAG(beitraegeAG);

			decimal beitraegeAN = beitragsgesamt - beitraegeAG;
			if (input.isIstRentner())
			{
				beitraegeAN = 0;
				output.setBeitragGesamt(beitraegeAG);
				output.setBeitragssatzAN(0);
			} else
			{
				output.setBeitragssatzAN(beitraegeAN / input.getSVBrutto());
			}
			output.setBeitragAN(beitraegeAN);
			// The employee rate is the effective rate relative to the actual gross, 55.80 / 800 =
			// 0.06975 above. For pensioners beitraegeAN is already 0 here, so this rate is 0.
			output.setBeitragssatzAN(beitraegeAN / input.getSVBrutto());
			output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
		}

		protected void berechneAzubi(decimal beitragsatz)
		{
			decimal ansatzAN, ansatzAG;
			// At or below the low-earner limit, the employer carries the full rate on the uncapped
			// gross and the employee pays nothing. This path does not write the gross bases to
			// output.
			if (input.getSVBrutto() <= kernparameter.getGeringverdienergrenze())
			{
				output.setBeitragAN(0);
				decimal beitraege = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragsatz);
				output.setBeitragAG(beitraege);
				output.setBeitragGesamt(beitraege);
				output.setBeitragssatzAN(0);
				output.setBeitragssatzAG(beitragsatz);
				return;
			}

			// Above that limit apprentices get no reduced-earnings adjustment: both bases are the
			// gross, capped at BBGGRV.
			if (input.getSVBrutto() > input.getBBGGRV())
			{
				ansatzAN = input.getBBGGRV();
				ansatzAG = input.getBBGGRV();
			} else
			{
				ansatzAN = input.getSVBrutto();
				ansatzAG = input.getSVBrutto();
            }
            output.setBruttoAN(ansatzAN);
            output.setBruttoAG(ansatzAG);

            decimal beitragssatzAN = getHalberBeitragsatz(beitragsatz);
            // Employer amount is computed on its own, so the pensioner rule below does not
            // affect it.
            decimal beitraegAN = MathUtilsJN.roundDefault(ansatzAN * getHalberBeitragsatz(beitragsatz));
            decimal beitraegAG = MathUtilsJN.roundDefault(ansatzAG * getHalberBeitragsatz(beitragsatz));
            if (input.isIstRentner())
            {
                beitraegAN = 0;
                beitragssatzAN = 0;
            }

            output.setBeitragAN(beitraegAN);
            output.setBeitragAG(beitraegAG);
            output.setBeitragGesamt(beitraegAG + beitraegAN);
            output.setBeitragssatzAN(beitragssatzAN);
            output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
        }
		
		private decimal getHalberBeitragsatz(decimal beitragsatz)
		{
			return beitragsatz / new decimal(2);
		}
    }
}
