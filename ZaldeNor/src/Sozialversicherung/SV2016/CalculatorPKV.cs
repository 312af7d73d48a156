/*
 * Computes employer subsidies for private health (KV) and long-term care (PV) insurance, and the
 * KV subsidies on pension and LAK income. Each subsidy is the employer-side rate applied to income
 * capped at the BBG, limited to half of the matching premium, whichever is lower. The earnings
 * subsidies are computed only when the input is zuschussfähig and are zero otherwise. The pension
 * and LAK subsidies are computed on every call that passes validation.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2016
{
   /// <summary>
   /// Berechnung des PKV-Arbeitgeberzuschusses 2016
   /// </summary>
   public class CalculatorPKV
   {
      private readonly IInputPKV input;
      private readonly IOutputPKV output;
      private readonly IKernparameterSV kernparameter;

      /// <param name="input1">Eingabeparameter</param>
      /// <param name="output1">Ausgabeparameter</param>
      public CalculatorPKV(IInputPKV input1,
                 IOutputPKV output1)
      {
         input = input1;
         output = output1;
         kernparameter = KernparameterSV.getKernparameter(2016);
      }

      /// <summary> berechnet die Zuschüsse zur privaten Kranken- und Pflegeversicherung </summary>
      public void calculate()
      {
         if (validateInput())
         {
            if (input.isIstZuschussFaehig()) // zuschußfähig
            {
               berechneZuschussKV();
               berechneZuschussPV();
            }
            else // nicht zuschußfähig
            {
               output.setZuschussKV(decimal.Zero);
               output.setZuschussPV(decimal.Zero);
            }

            berechneZuschussKVRente();
            berechneZuschussKVLAK();
         }
      }

      private void berechneZuschussKV()
      {
         // Example: SVBrutto 5000 over a BBG of 4000 gives 4000 times the employer rate. Half of
         // BeitragKVZuschussfaehig is used instead when it is lower.
         decimal zuschussKV;

         // Differenzierung der Sozialversicherungsbeiträge
         if (input.getSVBrutto() > input.getBBGGKV())
         {
            zuschussKV = MathUtilsJN.roundDefault(input.getBBGGKV() *
                    kernparameter.getBeitragssatzGKV_AG());
         }
         else
         {
            zuschussKV = MathUtilsJN.roundDefault(input.getSVBrutto() *
                    kernparameter.getBeitragssatzGKV_AG());
         }

         decimal leistungKV = MathUtilsJN.roundDefault(input
                 .getBeitragKVZuschussfaehig()
                 / new decimal(2));

         if (leistungKV < zuschussKV) // Beitrag
         {
            output.setZuschussKV(leistungKV);
         }
         else // AG-Zuschuß
         {
            output.setZuschussKV(zuschussKV);
         }
      }

      private void berechneZuschussKVRente()
      {
         decimal zuschussKV;

         // A pension above the BBG is capped at the BBG before the employer rate is applied.
         if (input.getRente() > input.getBBGGKV())
         {
            zuschussKV = MathUtilsJN.roundDefault(input.getBBGGKV() *
                    kernparameter.getBeitragssatzGKV_AG());
         }
         else
         {
            zuschussKV = MathUtilsJN.roundDefault(input.getRente() *
                    kernparameter.getBeitragssatzGKV_AG());
         }

         // The pension subsidy is capped by half of BeitragKV.
         decimal leistungKV = MathUtilsJN.roundDefault(input.getBeitragKV()
                 / new decimal(2));

         if (leistungKV < zuschussKV) // Beitrag
         {
            output.setZuschussKVRente(leistungKV);
         }
         else // AG-Zuschuß
         {
            output.setZuschussKVRente(zuschussKV);
         }
      }

      private void berechneZuschussKVLAK()
      {
         decimal zuschussKV;
         // The LAK base is limited to the room the pension leaves below the BBG, floored at zero.
         // Example: BBG 4000 and Rente 3500 leave 500, so LAK 800 counts as 500; a Rente of 4500
         // leaves 0.
         decimal diff = System.Math.Max(input.getBBGGKV() - input.getRente(),
                 decimal.Zero);

         // Differenzierung der Sozialversicherungsbeiträge
         if (input.getLAK() > diff)
         {
            zuschussKV = MathUtilsJN.roundDefault(diff
                    * kernparameter.getBeitragssatzGKV_AG());
         }
         else
         {
            zuschussKV = MathUtilsJN.roundDefault(input.getLAK()
                    * kernparameter.getBeitragssatzGKV_AG());
         }

         // Like the pension subsidy, this subsidy is limited by half of BeitragKV, not of
         // BeitragKVZuschussfaehig.
         decimal leistungKV = MathUtilsJN.roundDefault(input.getBeitragKV()
                 / new decimal(2));

         if (leistungKV < zuschussKV) // Beitrag
         {
            output.setZuschussKVLAK(leistungKV);
         }
         else // AG-Zuschuß
         {
            output.setZuschussKVLAK(zuschussKV);
         }
      }

      private void berechneZuschussPV()
      {
         decimal zuschussPV;

         // Differenzierung der Sozialversicherungsbeiträge
         if (input.getSVBrutto() > input.getBBGGKV())
         {
            // The employer PV rate comes from SV_Tools, using the PV rate and the Bundesland.
            zuschussPV = MathUtilsJN
                    .roundDefault(input.getBBGGKV()
                                    * SV_Tools.getBeitragssatzPflegeAG(
                                    kernparameter.getBeitragssatzPV(),
                                    input.getBundesland()));
         }
         else
         {
            zuschussPV = MathUtilsJN.roundDefault(input.getSVBrutto()
                    * SV_Tools.getBeitragssatzPflegeAG(
                    kernparameter.getBeitragssatzPV(),
                    input.getBundesland()));
         }

         // The PV subsidy is limited by half of BeitragPVZuschussfaehig.
         decimal leistungPV = MathUtilsJN.roundDefault(input
                 .getBeitragPVZuschussfaehig()
                 / new decimal(2));

         if (leistungPV < zuschussPV) // Beitrag
         {
            output.setZuschussPV(leistungPV);
         }
         else // AG-Zuschuß
         {
            output.setZuschussPV(zuschussPV);
         }
      }

      /// <summary>
      /// Negative KV or PV premiums are rejected with an exception. BeitragKV feeds the limits for
      /// the pension and LAK subsidies.
      /// </summary>
      private bool validateInput()
      {
         if (input.getBeitragKV() < decimal.Zero)
         {
            throw new System.Exception("BeitragKV < 0");
         }

         if (input.getBeitragPV() < decimal.Zero)
         {
            throw new System.Exception("BeitragPV < 0");
         }

         return true;
      }
   }
}
