/*
 * Works out how much of the health and care premium falls under the basis tariff, using the 2015
 * parameter set, and puts the rest into nichtabzugsfaehig. calculate validates the input first. It
 * then takes the basis amount from one of three places: a given amount, a scaled share of the
 * private premiums, or a statutory share. Finally it writes three output values.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2015
{
	public class CalculatorBasisKV
	{
		private readonly IInputBasisKV input;
		private readonly IOutputBasisKV output;

		private readonly IKernparameterSV kernparameter;

		public CalculatorBasisKV(IInputBasisKV input1, IOutputBasisKV output1)
		{
			input = input1;
			output = output1;
			// The parameters are fixed to 2015 when the object is built and are only used in the
			// statutory branch.
			kernparameter = KernparameterSV.getKernparameter(2015);
		}

		public void calculate()
		{
			if(validateInput())
			{
				decimal basistarifBeitrag;

				if(input.isIstPrivat())
				{
					if(input.isIstBasistarifBekannt())
					{
						basistarifBeitrag = input.getBasisTarifVorgegeben();
					}
					else
					{
						// With a private contract and no given amount, the KV premium is scaled by
						// getSatzAbsetzbarerBeitrag; for example, 400 at 0.8 gives 320. PV is then
						// added in full when isPV100 holds, otherwise it is scaled the same way.
						basistarifBeitrag = MathUtilsJN.roundDefault(input.getBeitragKV() * input.getSatzAbsetzbarerBeitrag());

						if(input.isPV100())
						{
							basistarifBeitrag += input.getBeitragPV();
						}
						else
						{
							basistarifBeitrag += MathUtilsJN.roundDefault(input.getBeitragPV() * input.getSatzAbsetzbarerBeitrag());
						}
					}
				}
				else
				{
					var anteil = 1m;
					if(input.isIstAnspruchKrankengeld())
					{
						anteil = kernparameter.getAnteilGKVBasistarif();
					}
					basistarifBeitrag = MathUtilsJN.roundDefault(input.getBeitragKV() * anteil) + input.getBeitragPV();
				}
				// The Ohne value subtracts getZuschussPKV and the Mit value keeps the unreduced
				// amount.
				output.setBasistarifOhneZuschuss(basistarifBeitrag - input.getZuschussPKV());
				output.setBasistarifMitZuschuss(basistarifBeitrag);

				// nichtabzugsfaehig is the total KV premium plus PV minus the basis amount, with
				// the subsidy left out.
				decimal nichtabzugsfaehigerBeitrag = input.getBeitragKVGesamt() + input.getBeitragPV() - basistarifBeitrag;

				output.setNichtabzugsfaehig(nichtabzugsfaehigerBeitrag);
			}
		}

		private bool validateInput()
		{
			if(input.getBeitragKV() < 0)
			{
				throw new Exception("BeitragKV < 0");
			}
			return true;
		}
	}
}
