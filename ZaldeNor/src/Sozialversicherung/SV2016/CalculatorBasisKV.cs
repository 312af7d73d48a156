/*
 * Computes the deductible basic health contribution (Basistarif) and the non-deductible rest from
 * the input and writes three amounts to the output. Private members either use a given Basistarif
 * or scale their KV and PV premiums by the deductible share. Statutory members count the full KV
 * contribution, or a share from the 2016 core parameters when they are entitled to Krankengeld,
 * plus the full PV contribution.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2016
{
   /// <summary>
   /// Berechnung des Basistarifs (ehemaliger PKV-Basistarif)
   /// minimaler Versicherungsschutz zur nicht absetzbaren Krankenversicherung
   /// </summary>
   public class CalculatorBasisKV
   {
      private readonly IInputBasisKV input;
      private readonly IOutputBasisKV output;
      private readonly IKernparameterSV kernparameter;

      /// <param name="input1">Eingabeparameter</param>
      /// <param name="output1">Ausgabeparameter</param>
      public CalculatorBasisKV(IInputBasisKV input1, IOutputBasisKV output1)
      {
         input = input1;
         output = output1;
         kernparameter = KernparameterSV.getKernparameter(2016);
      }

      /// <summary> berechnet den Basistarif (ehemals PKV-Basistarif bei PKV-Versicherten)
      /// bzw. Pflicht-gesetzliche Kassenbeiträge bei Privatversicherten </summary>
      public void calculate()
      {
         if (validateInput())
         {
            decimal derBasisbeitrag;
            if (input.isIstPrivat()) //Privat Versicherte
            {
               //wenn berufliche PKV-Beitragsanteile 
               //NUR entsprechend dem Steuersatz ohne Minderung anzusetzen sind
               // entspricht es dem PKV-Basistarifsbetrag
               if (input.isIstBasistarifBekannt())
               {
                  // A known Basistarif is taken unchanged and skips the share scaling below.
                  derBasisbeitrag = input.getBasisTarifVorgegeben();
               }
               else
               {
                  // bestimme Basisbeiträge-Komponenten
                  derBasisbeitrag = MathUtilsJN.roundDefault(input
                          .getBeitragKV()
                          * input.getSatzAbsetzbarerBeitrag());

                  // Example: BeitragKV 400 at a deductible share of 0.8 gives 320. With BeitragPV
                  // 60 and isPV100 false, another 48 is added, giving 368. With isPV100 the whole
                  // 60 counts, giving 380.
                  if (input.isPV100())
                  {
                     derBasisbeitrag += input.getBeitragPV();
                  }
                  else
                  {
                     derBasisbeitrag += MathUtilsJN.roundDefault(input
                             .getBeitragPV()
                             * input.getSatzAbsetzbarerBeitrag());
                  }
               }
            }
            else //gesetzlich Versicherte
            {
               // Without Krankengeld entitlement the factor stays 1, so the whole KV contribution
               // counts.
               decimal anteilGKV = new decimal(1);
               if (input.isIstAnspruchKrankengeld())
               {
                  anteilGKV = kernparameter.getAnteilGKVBasistarif();
               }
               derBasisbeitrag = MathUtilsJN.roundDefault(input.getBeitragKV()
                       * anteilGKV) + input.getBeitragPV();
            }

            // ZuschussPKV reduces only the "ohne Zuschuss" value. The "mit Zuschuss" value and the
            // non-deductible part use the unreduced basis.
            output.setBasistarifOhneZuschuss(derBasisbeitrag
                    - input.getZuschussPKV());
            output.setBasistarifMitZuschuss(derBasisbeitrag);
            // Example: BeitragKVGesamt 400, BeitragPV 60 and a basis of 368 leave 92
            // non-deductible.
            decimal theNichtabzugsfaehigerBeitrag = input.getBeitragKVGesamt()
                    + input.getBeitragPV() - derBasisbeitrag;
            output.setNichtabzugsfaehig(theNichtabzugsfaehigerBeitrag);
         }
      }

      /// <summary>
      /// Either throws on a negative BeitragKV or returns true, so calculate does its work whenever
      /// no exception is raised.
      /// </summary>
      private bool validateInput()
      {
         if (input.getBeitragKV() < decimal.Zero)
         {
            throw new System.Exception("BeitragKV < 0");
         }

         return true;
      }
   }
}
