/*
 * Computes employer subsidies for one year's private health (KV) and care (PV) insurance and
 * writes them to the output object. calculate checks the premiums first. It then either computes
 * the KV and PV subsidies or sets both to zero, depending on input.isIstZuschussFaehig. In either
 * case it then computes the pension (Rente) and LAK variants. Each subsidy is the smaller of two
 * values: half the premium, or the employer rate applied to income capped at getBBGGKV. Both
 * values are rounded with MathUtilsJN.roundDefault.
 */
using System;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;

namespace ZaldeNor.Sozialversicherung.SV2017 {
    public class CalculatorPKV {

        private readonly IInputPKV input;

        private readonly IOutputPKV output;

        private readonly IKernparameterSV kernparameter;

        public CalculatorPKV(IInputPKV input1, IOutputPKV output1)
        {
            input = input1;
            output = output1;
            // The parameter year is fixed to 2017, and the parameters are loaded once and reused
            // for every calculate call.
            kernparameter = KernparameterSV.getKernparameter(2017);
        }

        public void calculate()
        {
            // validateInput either returns true or throws, so a negative premium aborts before any
            // output is set.
            if (validateInput()) {
				if (input.isIstZuschussFaehig())
                {
				    berechneZuschussKV();
				    berechneZuschussPV();
				} else {
				    output.setZuschussKV(0);
				    output.setZuschussPV(0);
				}
				berechneZuschussKVRente();
				berechneZuschussKVLAK();
			}
        }

        private void berechneZuschussKV()
        {
            decimal beitragRVAnteil;
			// Income above getBBGGKV is capped. For example, with a gross of 6000, a ceiling of
			// 4350 and a rate of 0.073, the base is 4350 and the employer share is 317.55. A
			// premium of 500 halves to 250, so the subsidy is 250.
			if (input.getSVBrutto() > input.getBBGGKV()) {
				beitragRVAnteil = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG());
			} else {
				beitragRVAnteil = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzGKV_AG());
			}
			decimal beitragKVHalb = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);
			// When both values are equal, the else branch stores the same amount.
			if (beitragKVHalb < beitragRVAnteil) {
				output.setZuschussKV(beitragKVHalb);
			} else {
				output.setZuschussKV(beitragRVAnteil);
			}
        }

        private void berechneZuschussKVRente()
        {
            decimal beitragRVAnteil;
			if (input.getRente() > input.getBBGGKV()) {
				beitragRVAnteil = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG());
			} else {
				beitragRVAnteil = MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AG());
			}
			decimal beitragKVHalb = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);
			if (beitragKVHalb < beitragRVAnteil) {
				output.setZuschussKVRente(beitragKVHalb);
			} else {
				output.setZuschussKVRente(beitragRVAnteil);
			}
        }

        private void berechneZuschussKVLAK()
        {
            decimal beitragRVAnteil;
			// LAK only counts up to the ceiling space left after pension, and the Max keeps that
			// space from going negative. For example, a ceiling of 4350 and a pension of 4000
			// leave 350, so a LAK of 500 is reduced to 350.
			decimal diff = Math.Max(input.getBBGGKV() - input.getRente(), 0);
			if (input.getLAK() > diff) {
				beitragRVAnteil = MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKV_AG());
			} else {
				beitragRVAnteil = MathUtilsJN.roundDefault(input.getLAK() * kernparameter.getBeitragssatzGKV_AG());
			}
			// The premium is halved again here independently, so the KV, Rente and LAK subsidies
			// can each reach the full half premium.
			decimal beitragKVHalb = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);
			if (beitragKVHalb < beitragRVAnteil) {
				output.setZuschussKVLAK(beitragKVHalb);
			} else {
				output.setZuschussKVLAK(beitragRVAnteil);
			}
        }
        private void berechneZuschussPV()
        {
            decimal beitragRVAnteil;
			if (input.getSVBrutto() > input.getBBGGKV()) {
				// The PV employer rate depends on the Bundesland as well as the base PV rate.
				beitragRVAnteil = MathUtilsJN.roundDefault(input.getBBGGKV() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
			} else {
				beitragRVAnteil = MathUtilsJN.roundDefault(input.getSVBrutto() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
			}
			decimal beitragPVHalb = MathUtilsJN.roundDefault(input.getBeitragPV() / 2);
			if (beitragPVHalb < beitragRVAnteil) {
				output.setZuschussPV(beitragPVHalb);
			} else {
				output.setZuschussPV(beitragRVAnteil);
			}
        }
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
