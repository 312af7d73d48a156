/*
 * Computes employer subsidies for a privately insured person using the 2015 parameters. KV and PV
 * subsidies based on SVBrutto are computed only when isIstZuschussFaehig holds and are set to 0
 * otherwise. KV subsidies for the pension and for LAK are always computed. Each subsidy is the
 * employer-rate amount on an income capped at getBBGGKV, limited to half of the matching premium.
 * The LAK subsidy uses only the ceiling room the pension leaves.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2015
{
	public class CalculatorPKV
	{
		private readonly IInputPKV input;
		private readonly IOutputPKV output;

		private readonly IKernparameterSV kernparameter;

		public CalculatorPKV(IInputPKV input1, IOutputPKV output1)
		{
			input = input1;
			output = output1;
			kernparameter = KernparameterSV.getKernparameter(2015);
		}

		public void calculate()
		{
			if(validateInput())
			{
				if(input.isIstZuschussFaehig())
				{
					berechneZuschussKV();
					berechneZuschussPV();
				}
				else
				{
					output.setZuschussKV(0);
					output.setZuschussPV(0);
				}

				berechneZuschussKVRente();
				berechneZuschussKVLAK();
			}
		}

		private void berechneZuschussKV()
		{
			decimal zuschussBeitragKV;

			if(input.getSVBrutto() > input.getBBGGKV())
			{
				zuschussBeitragKV = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG());
			}
			else
			{
				zuschussBeitragKV = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzGKV_AG());
			}

			// For example, a premium of 500 gives 250, so an employer-rate amount of 300 is cut to
			// 250.
			decimal halberBeitragKV = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);

			if(halberBeitragKV < zuschussBeitragKV)
			{
				output.setZuschussKV(halberBeitragKV);
			}
			else
			{
				output.setZuschussKV(zuschussBeitragKV);
			}
		}

		private void berechneZuschussKVRente()
		{
			decimal zuschussBeitragKV;

			if(input.getRente() > input.getBBGGKV())
			{
				zuschussBeitragKV = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG());
			}
			else
			{
				zuschussBeitragKV = MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AG());
			}

			// The pension and LAK subsidies are limited by half of the same getBeitragKV premium
			// as the wage subsidy.
			decimal halberBeitragKV = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);

			if(halberBeitragKV < zuschussBeitragKV)
			{
				output.setZuschussKVRente(halberBeitragKV);
			}
			else
			{
				output.setZuschussKVRente(zuschussBeitragKV);
			}
		}

		private void berechneZuschussKVLAK()
		{
			decimal zuschussBeitragKV;

			// This is the room after the pension, floored at 0. For example, a ceiling of 4000, a
			// pension of 3500 and LAK of 800 give a base of 500.
			decimal diff = Math.Max(input.getBBGGKV() - input.getRente(), 0);

			if(input.getLAK() > diff)
			{
				zuschussBeitragKV = MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKV_AG());
			}
			else
			{
				zuschussBeitragKV = MathUtilsJN.roundDefault(input.getLAK() * kernparameter.getBeitragssatzGKV_AG());
			}

			decimal halberBeitragKV = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);

			if(halberBeitragKV < zuschussBeitragKV)
			{
				output.setZuschussKVLAK(halberBeitragKV);
			}
			else
			{
				output.setZuschussKVLAK(zuschussBeitragKV);
			}
		}

		private void berechneZuschussPV()
		{
			decimal zuschussBeitragPV;

			if(input.getSVBrutto() > input.getBBGGKV())
			{
				// The employer PV rate comes from SV_Tools.getBeitragssatzPflegeAG, which takes
				// the Bundesland into account.
				zuschussBeitragPV = MathUtilsJN.roundDefault(input.getBBGGKV() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
			}
			else
			{
				zuschussBeitragPV = MathUtilsJN.roundDefault(input.getSVBrutto() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
			}

			decimal halberBeitragPV = MathUtilsJN.roundDefault(input.getBeitragPV() / 2);

			if(halberBeitragPV < zuschussBeitragPV)
			{
				output.setZuschussPV(halberBeitragPV);
			}
			else
			{
				output.setZuschussPV(zuschussBeitragPV);
			}
		}

		/// <summary>
		/// Negative KV or PV premiums throw; no other input is checked.
		/// </summary>
		private bool validateInput()
		{
			if (input.getBeitragKV() < 0)
			{
				throw new Exception("BeitragKV < 0");
			}
			if (input.getBeitragPV() < 0)
			{
				throw new Exception("BeitragPV < 0");
			}
			return true;
		}
	}
}
