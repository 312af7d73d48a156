/*
 * Computes the monthly gross and net Krankengeld for statutory members entitled to it; for
 * everyone else both results are zero. The calculation works on daily amounts, the monthly value
 * divided by 30. The benefit is the lower of 70 % of the capped daily gross and 90 % of the daily
 * net. The employee PV, RV and AV shares are deducted from it, and both results are multiplied
 * back by 30.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2016
{
   /// <summary>
   /// Berechnung von Krankengeld und Netto-Krankengeld
   /// </summary>
   public class CalculatorKrankengeld
   {
      private readonly IInputKrankengeld input;
      private readonly IOutputKrankengeld output;
      private readonly IKernparameterSV kernparameter;

      /// <param name="input1">Eingabeparameter</param>
      /// <param name="output1">Ausgabeparameter</param>
      public CalculatorKrankengeld(IInputKrankengeld input1,
                 IOutputKrankengeld output1)
      {
         input = input1;
         output = output1;
         kernparameter = KernparameterSV.getKernparameter(2016);
      }

      /// <summary> berechnet das monatliche Brutto- und Netto-Krankengeld </summary>
      public void calculate()
      {
         if (validateInput())
         {
            decimal krankengeld = decimal.Zero;
            decimal nettoKrankengeld = decimal.Zero;

            if (!input.isIstPrivat() && input.isIstAnspruchKrankengeld())
            {
               decimal brutto;
               // Gross is capped at the BBG from the 2016 core parameters, not at an input value.
               // Example: SVBrutto 3000 below that BBG gives a daily gross of 100.
               if (kernparameter.getBBGGKV() > input.getSVBrutto())
               {
                  brutto = MathUtilsJN.roundDefault(input
                                      .getSVBrutto()
                                      / new decimal(30));
               }
               else
               {
                  brutto = MathUtilsJN.roundDefault(kernparameter
                                      .getBBGGKV()
                                      / new decimal(30));
               }

               decimal netto = MathUtilsJN.roundDefault(input
                       .getNettogehalt() / new decimal(30));
               decimal krankenGeldBrutto7 = MathUtilsJN.roundDefault(brutto
                       * 0.7m);

               decimal krankengeldNetto90 = MathUtilsJN.roundDefault(netto
                       * 0.9m);

               // Example: a daily gross of 100 and Nettogehalt 2100 (70 a day) give 70 and 63, so
               // the benefit is 63 a day.
               krankengeld = System.Math.Min(krankenGeldBrutto7,
                       krankengeldNetto90);
               // Each deduction is rounded on its own: the employee PV rate derived from the
               // Bundesland, the childless surcharge only when isPflegezuschlag is set, and half
               // of the RV and AV rates.
               decimal x = MathUtilsJN.roundDefault(krankengeld
                       * SV_Tools.getBeitragssatzPflegeAN(
                       kernparameter.getBeitragssatzPV(),
                       input.getBundesland()));

               if (input.isPflegezuschlag())
               {
                  x += MathUtilsJN.roundDefault(krankengeld *
                          kernparameter.getBeitragssatzPVZusatzkinderlos());
               }

               decimal y = MathUtilsJN.roundDefault
                       (krankengeld *
                               (kernparameter.getBeitragssatzRV() /
                                       new decimal(2)));

               decimal z = MathUtilsJN.roundDefault
                       (krankengeld *
                               (kernparameter.getBeitragssatzAV() /
                                       new decimal(2)));

               nettoKrankengeld = krankengeld - x - y - z;
            }

            // Both outputs are the daily values times 30; in the example a benefit of 63 becomes
            // 1890.
            output.setBruttoKrankengeld(krankengeld * new decimal(30));
            output.setNettoKrankengeld(nettoKrankengeld * new decimal(30));
         }
      }

      /// <summary>
      /// Every input is accepted, so calculate always runs.
      /// </summary>
      private bool validateInput()
      {
         return true;
      }
   }
}
