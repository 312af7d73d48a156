/*
 * Computes monthly gross and net Krankengeld from the 2015 parameters. The daily base is SVBrutto
 * capped at getBBGGKV, divided by 30, and Nettogehalt, divided by 30. The gross amount is the
 * smaller of 0.7 times the first and 0.9 times the second. The PV employee amount and half of the
 * RV and AV rates are deducted, and both values are multiplied back by 30. A private or ineligible
 * input gives 0 for both.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2015
{
	public class CalculatorKrankengeld
	{
		private readonly IInputKrankengeld input;
		private readonly IOutputKrankengeld output;

		private readonly IKernparameterSV kernparameter;

		public CalculatorKrankengeld(IInputKrankengeld input1, IOutputKrankengeld output1)
		{
			input = input1;
			output = output1;
			kernparameter = KernparameterSV.getKernparameter(2015);
		}

		public void calculate()
		{
			if(validateInput())
			{
				decimal nettoKrankengeld = 0;
				decimal bruttoKrankengeld = 0;

				if(!input.isIstPrivat() && input.isIstAnspruchKrankengeld())
				{
					decimal tagesbetragBruttoArbeitsentgelt;
					// Only SVBrutto strictly below the cap is used as it stands; an equal or
					// higher value uses the cap.
					if(kernparameter.getBBGGKV() > input.getSVBrutto())
					{
						tagesbetragBruttoArbeitsentgelt = MathUtilsJN.roundDefault(input.getSVBrutto() / 30);
					}
					else
					{
						tagesbetragBruttoArbeitsentgelt = MathUtilsJN.roundDefault(kernparameter.getBBGGKV() / 30);
					}

					decimal tagesbetragNettoArbeitsEntgelt = MathUtilsJN.roundDefault(input.getNettogehalt() / 30);

					decimal tagesbetragProzent = MathUtilsJN.roundDefault(tagesbetragBruttoArbeitsentgelt * 0.7m);
					decimal tagesbetragProzent2 = MathUtilsJN.roundDefault(tagesbetragNettoArbeitsEntgelt * 0.9m);

					// For example, SVBrutto of 3000 and Nettogehalt of 2000 give daily values of
					// 100 and about 66.67, so 70 is compared with about 60 and the lower one is
					// used.
					bruttoKrankengeld = Math.Min(tagesbetragProzent, tagesbetragProzent2);

					decimal pflege = MathUtilsJN.roundDefault(bruttoKrankengeld * SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()));
					if(input.isPflegezuschlag())
					{
						pflege += MathUtilsJN.roundDefault(bruttoKrankengeld * kernparameter.getBeitragssatzPVZusatzkinderlos());
					}

					decimal rv = MathUtilsJN.roundDefault(bruttoKrankengeld * (kernparameter.getBeitragssatzRV() / 2));

					decimal av = MathUtilsJN.roundDefault(bruttoKrankengeld * (kernparameter.getBeitragssatzAV() / 2));

					nettoKrankengeld = bruttoKrankengeld - (pflege + rv + av);
				}

				// The daily results are multiplied by 30 with no further rounding.
				output.setBruttoKrankengeld(bruttoKrankengeld * 30);
				output.setNettoKrankengeld(nettoKrankengeld * 30);
			}
		}

		private bool validateInput()
		{
			return true;
		}
	}
}
