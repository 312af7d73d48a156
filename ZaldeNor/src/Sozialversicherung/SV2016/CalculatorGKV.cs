/*
 * Computes 2016 statutory health (GKV) contributions and chooses the path by Versicherungsstatus:
 * the inherited berechnePflichtversichert for compulsory members, berechneFreiwillig and its
 * per-Berufsgruppe methods for voluntary members, and berechneKVDR for KVdR pensioners. The
 * voluntary and KVdR paths fill the room below the BBG one income type at a time in a fixed order.
 * Each income is charged at its own rate plus Zusatzbeitrag, each part is rounded separately, and
 * the first income that does not fit is charged only on the room left. The shared helpers
 * berechneBeitraegeRente and berechneBeitraegeVBEZ also write rates and ZuschussRV directly to the
 * output.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2016
{
   /// <summary>
   /// Berechnung GKV-Beiträge 2016
   /// </summary>
   public class CalculatorGKV : BaseCalculatorGKVPV2016<IInputGKVPV>
   {
      /// <summary>
      /// The input, output and kernparameter used by the methods below come from the base class.
      /// </summary>
      public CalculatorGKV(IInputGKVPV input, IOutputGKVPV output)
         : base(input, output)
      {
      }

      /// <summary> berechnet die GKV-Beiträge </summary>
      public void calculate()
      {
         // validateInput either throws or returns true, so the switch runs for every non-negative
         // SVBrutto.
         if (validateInput())
         {
            switch (input.getVersicherungsstatus())
            {
               case VersicherungsstatusGKVPV.FREIWILLIG:
                  // Voluntary members get only BruttoAN here; BruttoAG is not set on this path.
                  output.setBruttoAN(input.getSVBrutto());
                  berechneFreiwillig();
                  break;
               case VersicherungsstatusGKVPV.PFLICHTVERSICHERT:
               case VersicherungsstatusGKVPV.AushilfReduzBeitragssatz:
                  // Zero gross for compulsory members zeroes all contributions and rates
                  // but leaves the gross fields unset.
                  if (input.getSVBrutto() == decimal.Zero)
                  {
                     output.setBeitragAN(decimal.Zero);
                     output.setBeitragAG(decimal.Zero);
                     output.setBeitragGesamt(decimal.Zero);
                     output.setBeitragssatzAN(decimal.Zero);
                     output.setBeitragssatzAG(decimal.Zero);
                     break;
                  }

                  // Trainees keep their full gross as BruttoAN. Everyone else gets the
                  // Gleitzone-adjusted amount from SV_Tools, while BruttoAG is the unadjusted
                  // gross in both cases.
                  if (input.isIstAzubi())
                  {
                     output.setBruttoAN(input.getSVBrutto());
                  }
                  else
                  {
                     output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input,
                             kernparameter));
                  }

                  output.setBruttoAG(input.getSVBrutto());

                  // The rest of the compulsory calculation is done by the inherited
                  // berechnePflichtversichert.
                  berechnePflichtversichert(false);

                  break;
               // Both KVdR statuses share the same path.
               case VersicherungsstatusGKVPV.KVdR:
               case VersicherungsstatusGKVPV.RENTNER_AB_01_01_06:
                  output.setBruttoAN(input.getSVBrutto());
                  berechneKVDR();
                  break;
               // Any other status writes nothing to the output.
               default:
                  break;
            }
         }
      }

      private void berechneFreiwillig()
      {
         // A given contribution is used as both BeitragAN and BeitragGesamt. BeitragAG and the
         // rates are not set in this case.
         if (input.isIstBeitragsvorgabe())
         {
            output.setBeitragAN(input.getBeitragVorgegeben());
            output.setBeitragGesamt(input.getBeitragVorgegeben());
         }
         else
         {
            InternalOutput beitraege;
            switch (input.getBerufsgruppe())
            {
               // These two Berufsgruppen use berechneSelbstaendig, with its minimum and maximum
               // bases.
               case Berufsgruppe.KUENSTLER_PUBLIZIST_UNTERNEHMER_AN_HNP_DEG_AVG:
               case Berufsgruppe.UNTERNEHMER:
                  berechneSelbstaendig();
                  break;
               case Berufsgruppe.ARBEITNEHMERAHNLICHEPERSON:
               case Berufsgruppe.TATSAECHLICH_BERUFSMAESSIG_SELBSTAENDIG_TAETIGE_PERSONEN:
                  // These groups take all five values from the inherited berechneDefault.
                  beitraege = berechneDefault(false, false);
                  output.setBeitragAN(beitraege.getBeitragAN());
                  output.setBeitragAG(beitraege.getBeitragAG());
                  output.setBeitragGesamt(beitraege.getBeitragGesamt());
                  output.setBeitragssatzAN(beitraege.getBeitragssatzAN());
                  output.setBeitragssatzAG(beitraege.getBeitragssatzAG());
                  break;
               case Berufsgruppe.RENTNER:
                  berechneFreiwilligRentner();
                  break;
               default:
                  // Every other Berufsgruppe follows the general voluntary rules.
                  berechneFreiwilligAllgemein();
                  break;
            }
         }
      }

      /// <summary>
      /// Voluntary pensioners: the branch depends first on whether SVBrutto is positive and then on
      /// whether income exceeds the BBG. The parts from the branch taken, plus a minimum-base
      /// amount, are added into one employee total.
      /// </summary>
      private void berechneFreiwilligRentner()
      {
         InternalOutput iboutRente = new InternalOutput();
         InternalOutput iboutVBEZ = new InternalOutput();
         InternalOutput iboutFreiwillig = new InternalOutput();
         // These two parts stay zero unless the branch taken sets them.
         decimal beitragArbeitseinkommen = decimal.Zero;
         decimal beitragSonstige = decimal.Zero;

         if (input.getSVBrutto() > decimal.Zero)
         {
            // Summe aus Renten, VBEZ, LAK
            decimal s1 = input.getRente() + input.getRenteAusland()
                    + input.getVBEZ() + input.getLAK() +
                    input.getArbeitseinkommen() + input.getSVBrutto() +
                    input.getSonstige();

            // s1 adds up every income type. When it exceeds the BBG, the pension part below is
            // fixed on the whole BBG, and Arbeitseinkommen and Sonstige are not charged in this
            // branch.
            if (s1 > input.getBBGGKV()) // 1.Abrechnungsrunde
            {
               // Beitragsbemessungsgrenze 
               decimal bemessungsgrenzeKV = input.getBBGGKV();

               // Beg1: Pflichtbeitrag auf BBG
               decimal beg1 = MathUtilsJN.roundDefault(bemessungsgrenzeKV
                       * kernparameter.getBeitragssatzGKV());
               beg1 += MathUtilsJN.roundDefault(bemessungsgrenzeKV
                       * input.getZusatzBeitrag());
               // beg1 is the general rate plus Zusatzbeitrag on the whole BBG. It is stored both
               // as the pension contribution and as ZuschussRV.
               iboutRente.setBeitragRente(beg1);
               output.setZuschussRV(beg1);

               // The foreign-pension rate is half of the sum of the general rate and the
               // Zusatzbeitrag.
               decimal beitragssatzAuslandsrente = (kernparameter.getBeitragssatzGKV() +
                       input
                               .getZusatzBeitrag()) / new decimal(2);
               output.setBeitragssatzRenteAusland(beitragssatzAuslandsrente);

               // Beg2: Beitrag Ausland auf BBG
               if (input.getRenteAusland() > bemessungsgrenzeKV)
               {
                  // A foreign pension above the BBG is charged only on the BBG, and the SVBrutto
                  // and VBEZ/LAK parts are not computed.
                  iboutRente.setBeitragRenteAusland(MathUtilsJN.roundDefault
                          (bemessungsgrenzeKV * beitragssatzAuslandsrente));
               }
               else
               {
                  iboutRente.setBeitragRenteAusland(MathUtilsJN.roundDefault
                          (input.getRenteAusland() * beitragssatzAuslandsrente));

                  // [4.3] Arbeitseinkommen (Stufe 1)
                  decimal diff = bemessungsgrenzeKV - input.getRenteAusland();
                  // The room left after the foreign pension goes to SVBrutto first. Example: BBG
                  // 4000, foreign pension 1000 and SVBrutto 3500 leave a room of 3000, so 3000 is
                  // charged and VBEZ/LAK are not computed.
                  if (input.getSVBrutto() > diff)
                  {
                     iboutFreiwillig.setBeitragAN(MathUtilsJN.roundDefault
                             (diff * kernparameter.getBeitragssatzGKV()));
                     iboutFreiwillig.setBeitragAN(iboutFreiwillig.getBeitragAN()
                             + MathUtilsJN.roundDefault(diff *
                             input.getZusatzBeitrag()));
                  }
                  else
                  {
                     iboutFreiwillig.setBeitragAN(MathUtilsJN.roundDefault
                             (input.getSVBrutto() *
                                     kernparameter.getBeitragssatzGKV()));
                     iboutFreiwillig.setBeitragAN(iboutFreiwillig.getBeitragAN()
                             + MathUtilsJN.roundDefault
                             (input.getSVBrutto() *
                                     input.getZusatzBeitrag()));

                     // [4.4] Vergleich VBEZ/LAK-Renten (Stufe 1)
                     diff -= input.getSVBrutto();
                     // Only after SVBrutto has been charged in full do VBEZ and LAK share the room
                     // still left.
                     decimal s2 = input.getLAK() + input.getVBEZ();

                     // [4.5] VBEZ, LAK einbeziehen (Stufe 1)
                     iboutVBEZ = berechneBeitraegeVBEZ(s2,
                             diff);
                  }
               }
            } // end 1.Runde
            else
            {
               // Total income within the BBG: every income type fits and is charged in full.
               iboutRente = berechneBeitraegeRente();
               // Passing the whole BBG as the room lets berechneBeitraegeVBEZ charge VBEZ and LAK
               // in full as long as their sum stays within the BBG.
               iboutVBEZ = berechneBeitraegeVBEZ(input.getLAK() + input.getVBEZ(),
                       input.getBBGGKV());
               // SVBrutto and Arbeitseinkommen are charged together at the general rate, and
               // Sonstige at the reduced rate. Each gets its own separately rounded Zusatzbeitrag
               // part.
               beitragArbeitseinkommen = MathUtilsJN.roundDefault((input.getSVBrutto()
                       + input.getArbeitseinkommen()) * kernparameter.getBeitragssatzGKV());
               beitragArbeitseinkommen += MathUtilsJN.roundDefault((input.getSVBrutto()
                       + input.getArbeitseinkommen()) * input.getZusatzBeitrag());
               beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige()
                       * kernparameter.getBeitragssatzGKVErmaessigt());
               beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige()
                       * input.getZusatzBeitrag());
            } // end else abs(1.Runde)
         } // end sv>0
         else //sv=0
         {
            // Without SVBrutto the order is pensions, VBEZ/LAK, Arbeitseinkommen, then Sonstige.
            // If pensions exceed the BBG, only the pension part is computed, and the helper caps
            // it itself.
            decimal summeRenten = input.getRente() + input.getRenteAusland();

            // [1] Renten
            iboutRente = berechneBeitraegeRente();

            // [2] Vergleich Renten/BBG
            if (summeRenten <= input.getBBGGKV())
            {
               // [3] Differenz BBG - Summe Renten
               decimal diff = input.getBBGGKV() - summeRenten;

               // [4.1] VBEZ, LAK Einmalzahlungen
               decimal summeVBEZ = input.getLAK() + input.getVBEZ();

               // [4.2] Differenz VBEZ, LAK (Stufe 1)
               iboutVBEZ = berechneBeitraegeVBEZ(summeVBEZ, diff);

               // [4.3] Arbeitseinkommen (Stufe 1)
               if (summeVBEZ <= diff)
               {
                  // Arbeitseinkommen is reached only when VBEZ and LAK fit completely; otherwise
                  // the helper has already charged the whole room.
                  diff -= summeVBEZ;
                  // Example: BBG 4000, pensions 2500 and VBEZ plus LAK 500 leave a room of 1000.
                  // Arbeitseinkommen 1200 is then charged on 1000, and Sonstige stays zero.
                  if (input.getArbeitseinkommen() > diff)
                  {
                     beitragArbeitseinkommen = MathUtilsJN.roundDefault(diff *
                             kernparameter.getBeitragssatzGKV());
                     beitragArbeitseinkommen += MathUtilsJN.roundDefault(diff *
                             input.getZusatzBeitrag());
                  }
                  else
                  {
                     beitragArbeitseinkommen = MathUtilsJN.roundDefault
                             (input.getArbeitseinkommen()
                                     * kernparameter.getBeitragssatzGKV());
                     beitragArbeitseinkommen += MathUtilsJN.roundDefault
                             (input.getArbeitseinkommen()
                                     * input.getZusatzBeitrag());

                     // [4.4] Sonstige Einnahmen (Stufe 1)
                     diff -= input.getArbeitseinkommen();
                     // Sonstige takes whatever room the Arbeitseinkommen leaves, at the reduced
                     // rate.
                     if (input.getSonstige() > diff)
                     {
                        beitragSonstige = MathUtilsJN.roundDefault
                                (diff * kernparameter
                                        .getBeitragssatzGKVErmaessigt());
                        beitragSonstige += MathUtilsJN.roundDefault(diff *
                                input.getZusatzBeitrag());
                     }
                     else
                     {
                        beitragSonstige = MathUtilsJN.roundDefault(input
                                .getSonstige()
                                * kernparameter.getBeitragssatzGKVErmaessigt());
                        beitragSonstige += MathUtilsJN.roundDefault(input
                                .getSonstige() * input.getZusatzBeitrag());
                     }
                  }
               }
            }
         }

         //Mindestbeitragsbemessung
         decimal mbgSonstige = SV_Tools.getBeitragMBG(
                 kernparameter.getBeitragssatzGKVErmaessigt()
                         +
                         input.getZusatzBeitrag(),
                 kernparameter.getMBG_GKVAllgemein(), input);

         // The minimum-base amount from SV_Tools.getBeitragMBG, at the reduced rate plus
         // Zusatzbeitrag, is added whichever branch ran, including when income exceeds the BBG.
         decimal insgesamt = beitragArbeitseinkommen
                 + iboutFreiwillig.getBeitragAN()
                 + iboutRente.getBeitragRente()
                 + iboutRente.getBeitragRenteAusland()
                 + iboutVBEZ.getBeitragVBEZ()
                 + iboutVBEZ.getBeitragLAK()
                 + beitragSonstige + mbgSonstige;

         output.setBeitragAN(insgesamt);
         // BeitragAG is set to zero, so BeitragGesamt equals BeitragAN.
         output.setBeitragAG(decimal.Zero);
         output.setBeitragGesamt(insgesamt);
      }

      /// <summary>
      /// Self-employed contributions. The minimum base depends on isIstExistenzgruender. The rate
      /// is the general one with Krankengeld entitlement and the reduced one without it.
      /// </summary>
      private void berechneSelbstaendig()
      {
         decimal mbg;
         if (input.isIstExistenzgruender())
         {
            mbg = kernparameter.getMBG_GKVExistenzgruender();
         }
         else
         {
            mbg = kernparameter.getMBG_GKVSelbstaendig();
         }

         decimal beitragssatz;
         if (input.isIstAnspruchKrankengeld())
         {
            beitragssatz = kernparameter.getBeitragssatzGKV();
         }
         else
         {
            beitragssatz = kernparameter.getBeitragssatzGKVErmaessigt();
         }

         decimal beitragArbeitseinkommen;
         InternalOutput iboutVBEZ = new InternalOutput();
         InternalOutput iboutRente = new InternalOutput();
         decimal beitragArbeitsentgelt = decimal.Zero;
         decimal beitragSonstige = decimal.Zero;

         // With isIstBerechnungTatsaechlicherBeitrag the income-by-income calculation is used.
         // Otherwise the contribution is the rate plus Zusatzbeitrag on the full BBG, and no other
         // income is charged.
         if (input.isIstBerechnungTatsaechlicherBeitrag())
         {
            decimal arbeitseinkommen;
            // Arbeitseinkommen is clamped between mbg and the BBG. Example: with mbg 2000 and BBG
            // 4000, 1500 becomes 2000 and 5000 becomes 4000.
            if (input.getArbeitseinkommen() < mbg)
            {
               arbeitseinkommen = mbg;
            }
            else
            {
               if (input.getArbeitseinkommen() > input.getBBGGKV())
               {
                  arbeitseinkommen = input.getBBGGKV();
               }
               else
               {
                  arbeitseinkommen = input.getArbeitseinkommen();
               }
            }

            beitragArbeitseinkommen = MathUtilsJN.roundDefault(
                    arbeitseinkommen * beitragssatz);
            beitragArbeitseinkommen += MathUtilsJN.roundDefault(
                    arbeitseinkommen * input.getZusatzBeitrag());

            //Sozialversicherungspflichtiges AeW
            decimal diff = input.getBBGGKV() - arbeitseinkommen;

            //Rente
            decimal summeRente = input.getRente() + input.getRenteAusland();
            // berechneBeitraegeRente compares pensions with the whole BBG, not with the room left
            // after Arbeitseinkommen, so pensions are charged even when they exceed that room. The
            // room check only decides whether the later incomes are charged.
            iboutRente = berechneBeitraegeRente();

            if (summeRente <= diff)
            {
               diff -= summeRente;

               //VBEZ, LAK Einmalzahlungen
               decimal summeVBEZ = input.getLAK() + input.getVBEZ();
               iboutVBEZ = berechneBeitraegeVBEZ(summeVBEZ, diff);
               if (summeVBEZ <= diff)
               {
                  diff -= summeVBEZ;
                  // After pensions and VBEZ/LAK, the room goes to SVBrutto and then to Sonstige,
                  // both at the chosen beitragssatz.
                  if (input.getSVBrutto() > diff)
                  {
                     beitragArbeitsentgelt = MathUtilsJN.roundDefault
                             (diff * beitragssatz);
                     beitragArbeitsentgelt += MathUtilsJN.roundDefault
                             (diff * input.getZusatzBeitrag());
                  }
                  else
                  {
                     beitragArbeitsentgelt = MathUtilsJN.roundDefault
                             (input.getSVBrutto() * beitragssatz);
                     beitragArbeitsentgelt += MathUtilsJN.roundDefault(input
                             .getSVBrutto()
                             * input.getZusatzBeitrag());

                     diff -= input.getSVBrutto();
                     if (input.getSonstige() > diff)
                     {
                        beitragSonstige = MathUtilsJN.roundDefault(diff * beitragssatz);
                        beitragSonstige += MathUtilsJN.roundDefault(diff * input
                                .getZusatzBeitrag());
                     }
                     else
                     {
                        beitragSonstige = MathUtilsJN.roundDefault(
                                input.getSonstige() * beitragssatz);
                        beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige()
                                * input.getZusatzBeitrag());
                     }
                  }
               }
            }
         }
         else //nach Beitragsbemessungsgrenze
         {
            beitragArbeitseinkommen = MathUtilsJN.roundDefault(
                    input.getBBGGKV()
                            * beitragssatz);
            beitragArbeitseinkommen += MathUtilsJN.roundDefault(input
                    .getBBGGKV() * input.getZusatzBeitrag());
         }

         decimal insgesamt = beitragArbeitseinkommen
                 + iboutRente.getBeitragRente()
                 + iboutRente.getBeitragRenteAusland()
                 + iboutVBEZ.getBeitragVBEZ() + iboutVBEZ.getBeitragLAK()
                 + beitragArbeitsentgelt + beitragSonstige;

         output.setBeitragAN(insgesamt);
         output.setBeitragAG(decimal.Zero);
         output.setBeitragGesamt(insgesamt);
         // Only the employee rate is reported, as the chosen rate plus Zusatzbeitrag.
         output.setBeitragssatzAN(beitragssatz + input.getZusatzBeitrag());
      }

      /// <summary>
      /// General voluntary members: SVBrutto is clamped between MBG and BBG and charged at the
      /// reduced rate plus Zusatzbeitrag. Sonstige then fill the room left below the BBG at the
      /// same rates.
      /// </summary>
      private void berechneFreiwilligAllgemein()
      {
         decimal mbg = kernparameter.getMBG_GKVAllgemein();
         decimal beitragssatz = kernparameter.getBeitragssatzGKVErmaessigt();
         decimal beitragsbasisSonstige;
         // Example with MBG 1000 and BBG 4000: SVBrutto 800 is charged as 1000, leaving a room of
         // 3000. SVBrutto 3000 is charged as 3000, leaving a room of 1000. SVBrutto 5000 is
         // charged as 4000.
         if (input.getSVBrutto() < mbg)
         {
            beitragsbasisSonstige = mbg;
         }
         else
         {
            if (input.getSVBrutto() <= input.getBBGGKV())
            {
               beitragsbasisSonstige = input.getSVBrutto();
            }
            else
            {
               beitragsbasisSonstige = input.getBBGGKV();
            }
         }

         decimal beitragArbeitseinkommen = MathUtilsJN.roundDefault(
                 beitragsbasisSonstige * beitragssatz);
         beitragArbeitseinkommen += MathUtilsJN.roundDefault(beitragsbasisSonstige
                 * input.getZusatzBeitrag());

         // [5]
         // [5.1] BBG - Beitragsbemessungsgrenze minus Einnahmen nach [1] bis
         // [4]
         decimal diff = input.getBBGGKV() - beitragsbasisSonstige;

         // [6]
         // [6.1] Pflichtbeitrag auf BBG
         // [6.2] Mindestbeitragsbemessungsgrenze
         decimal beitragSonstige;
         // Other income up to the room is charged in full, above it only diff; with SVBrutto at
         // the BBG, diff is 0.
         if (input.getSonstige() <= diff)
         {
            beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() *
                    beitragssatz);
            beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige()
                    * input.getZusatzBeitrag());
         }
         else
         {
            beitragSonstige = MathUtilsJN.roundDefault(diff * beitragssatz);
            beitragSonstige += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
         }

         // The two parts are reported separately, and BeitragAG is not set on this path.
         output.setBeitragSonstige(beitragSonstige);
         output.setBeitragArbeitsentgelt(beitragArbeitseinkommen);

         decimal insgesamt = beitragArbeitseinkommen + beitragSonstige;

         output.setBeitragAN(insgesamt);
         output.setBeitragGesamt(insgesamt);
      }

      /// <summary>
      /// KVdR pensioners: pensions are charged first, and only when they fit under the BBG are
      /// SVBrutto, VBEZ/LAK and Arbeitseinkommen considered. The employee part of
      /// berechneArbeitnehmer joins the employee total. Its employer part is reported as BeitragAG
      /// and added only to BeitragGesamt.
      /// </summary>
      private void berechneKVDR()
      {
         InternalOutput iboutAG = new InternalOutput();
         decimal beitragArbeitseinkommen = decimal.Zero;

         // Rente
         decimal summeRente = input.getRente() + input.getRenteAusland();
         InternalOutput iboutRente = berechneBeitraegeRente();
         InternalOutput iboutVBEZ = new InternalOutput();

         // [1] Vergleich Rente/BBG
         if (summeRente <= input.getBBGGKV())
         {
            // [2] Berechnung AN
            if (input.getSVBrutto() > decimal.Zero)
            {
               // SVBrutto is used only when positive. Otherwise only BeitragAG is set to zero on
               // the new InternalOutput.
               iboutAG = berechneArbeitnehmer(false, true);
            }
            else
            {
               iboutAG.setBeitragAG(decimal.Zero);
            }

            // [3] Differenz BBG - Summe Renten
            decimal diff = input.getBBGGKV() - input.getSVBrutto() - summeRente;

            //VBEZ, LAK-Renten
            decimal summeVBEZ = input.getVBEZ() + input.getLAK();
            // The room computed above can be negative when SVBrutto fills the BBG, which is why
            // the VBEZ call floors it at zero. Arbeitseinkommen is charged only when VBEZ and LAK
            // fit within that room.
            decimal summeBeitragsrelevanterEinnahmen = summeVBEZ + input.getArbeitseinkommen();

            // VBEZ, LAK and Arbeitseinkommen are charged only when together they exceed one
            // twentieth of the West Bezugsgröße. At or below that amount, none of the three is
            // computed.
            if (summeBeitragsrelevanterEinnahmen > kernparameter.getBezugsgroesse_GKVPV_West()
                    / new decimal(20))
            {
               // [4.1] VBEZ, LAK einbeziehen (Stufe 1)
               iboutVBEZ = berechneBeitraegeVBEZ(summeVBEZ, System.Math.Max(0m, diff));

               // [4.4] Teil 3 Beitrag Arbeitseinkommen
               if (summeVBEZ <= diff)
               {
                  // berechneKVDRTeil3 recomputes the room itself; here it equals diff minus
                  // summeVBEZ.
                  beitragArbeitseinkommen = berechneKVDRTeil3(summeRente,
                          summeVBEZ);
               }
            } // relevant GBE
         } // Rente <= BBG

         output.setBeitragRente(iboutRente.getBeitragRente());
         output.setBeitragRenteAusland(iboutRente.getBeitragRenteAusland());
         output.setBeitragVBEZ(iboutVBEZ.getBeitragVBEZ());
         output.setBeitragLAK(iboutVBEZ.getBeitragLAK());
         output.setBeitragArbeitseinkommen(beitragArbeitseinkommen);

         // Example: employee part 100, pensions 300 and 50, VBEZ and LAK 40 and 10, and
         // Arbeitseinkommen 20 give a BeitragAN of 520. With an employer part of 100,
         // BeitragGesamt is 620.
         decimal insgesamt = iboutAG.getBeitragAN() + iboutRente.getBeitragRente()
                 + iboutRente.getBeitragRenteAusland()
                 + iboutVBEZ.getBeitragVBEZ() + iboutVBEZ.getBeitragLAK()
                 + beitragArbeitseinkommen;

         output.setBeitragAN(insgesamt);
         output.setBeitragAG(iboutAG.getBeitragAG());
         output.setBeitragGesamt(insgesamt + iboutAG.getBeitragAG());
      }

      //[5] Arbeitseinkommen (Stufe 3)
      private decimal berechneKVDRTeil3(decimal summeRente,
                                        decimal summeVBEZ)
      {
         // Charges Arbeitseinkommen at the general rate plus Zusatzbeitrag, on at most the room
         // left after pensions, VBEZ/LAK and SVBrutto. Example: BBG 4000, pensions 2000, VBEZ 500
         // and SVBrutto 1000 leave 500, so Arbeitseinkommen 800 is charged on 500.
         decimal beitragArbeitseinkommen = decimal.Zero;
         decimal diff = (input.getBBGGKV() - summeRente)
                 - summeVBEZ - input.getSVBrutto();
         if (input.getArbeitseinkommen() > diff)
         {
            beitragArbeitseinkommen = MathUtilsJN.roundDefault(diff
                    * kernparameter.getBeitragssatzGKV());
            beitragArbeitseinkommen += MathUtilsJN.roundDefault(diff
                    * input.getZusatzBeitrag());
         }
         else
         {
            beitragArbeitseinkommen = MathUtilsJN.roundDefault(input
                    .getArbeitseinkommen()
                    * kernparameter.getBeitragssatzGKV());
            beitragArbeitseinkommen += MathUtilsJN.roundDefault(input
                    .getArbeitseinkommen() * input.getZusatzBeitrag());
         }

         return beitragArbeitseinkommen;
      }

      /// <summary>
      /// Pension contributions, checked against the whole BBG. The domestic pension is charged at
      /// the employee GKV rate plus Zusatzbeitrag, and the foreign pension at half of the general
      /// rate plus Zusatzbeitrag. ZuschussRV is the employer rate on the domestic base, and
      /// BeitragssatzRenteAusland and ZuschussRV are written to the output directly.
      /// </summary>
      private InternalOutput berechneBeitraegeRente()
      {
         InternalOutput iboutRente = new InternalOutput();
         decimal beitragRente = decimal.Zero;
         decimal beitragRenteAusland = decimal.Zero;

         // Renten
         decimal summeRente = input.getRente() + input.getRenteAusland();

         // [2.2] Pflichtbeitrag auf BBG
         decimal beitragssatzAuslandsrente = (kernparameter.getBeitragssatzGKV() + input
                 .getZusatzBeitrag()) / new decimal(2);
         output.setBeitragssatzRenteAusland(beitragssatzAuslandsrente);

         // Above the BBG, the BBG is split between the two pensions in proportion to their size.
         // Example: Rente 3000, RenteAusland 1000 and BBG 2000 give factors 0.75 and 0.25, so the
         // bases are 1500 and 500.
         if (summeRente > input.getBBGGKV())
         {
            if (input.getRenteAusland() > decimal.Zero)
            {
               if (input.getRente() > decimal.Zero)
               {
                  decimal faktorRente = input.getRente() / summeRente;
                  decimal faktorRenteAusland = input.getRenteAusland() /
                          summeRente;
                  output.setZuschussRV(MathUtilsJN.roundDefault(faktorRente *
                          input.getBBGGKV() *
                          kernparameter.getBeitragssatzGKV_AG()));

                  beitragRente = MathUtilsJN.roundDefault(faktorRente *
                          input.getBBGGKV() * kernparameter
                          .getBeitragssatzGKV_AN());
                  beitragRente += MathUtilsJN.roundDefault(faktorRente *
                          input.getBBGGKV() *
                          input.getZusatzBeitrag());
                  beitragRenteAusland = MathUtilsJN.roundDefault(
                          faktorRenteAusland * input.getBBGGKV() * beitragssatzAuslandsrente);
               }
               else
               {
                  // With only a foreign pension, the whole BBG goes to it and ZuschussRV is not
                  // written.
                  beitragRenteAusland = MathUtilsJN.roundDefault(input.getBBGGKV()
                          * beitragssatzAuslandsrente);
               }
            }
            else
            {
               output.setZuschussRV(MathUtilsJN.roundDefault(
                       input.getBBGGKV()
                               * kernparameter.getBeitragssatzGKV_AG()));

               beitragRente = MathUtilsJN.roundDefault(
                       input.getBBGGKV()
                               * kernparameter.getBeitragssatzGKV_AN());
               beitragRente += MathUtilsJN.roundDefault(
                       input.getBBGGKV()
                               * input.getZusatzBeitrag());
            }
         }
         else // Renten <= BBG
         {
            // Within the BBG, each pension is charged on its full amount.
            output.setZuschussRV(MathUtilsJN.roundDefault(
                    input.getRente() * kernparameter.getBeitragssatzGKV_AG()));

            beitragRente = MathUtilsJN.roundDefault(input.getRente()
                    * kernparameter.getBeitragssatzGKV_AN());
            beitragRente += MathUtilsJN.roundDefault(input.getRente() *
                    input.getZusatzBeitrag());
            beitragRenteAusland = MathUtilsJN.roundDefault(
                    input.getRenteAusland() * beitragssatzAuslandsrente);
         }

         iboutRente.setBeitragRente(beitragRente);
         iboutRente.setBeitragRenteAusland(beitragRenteAusland);

         return iboutRente;
      }

      /// <summary>
      /// Charges VBEZ at the general rate and LAK at half that rate, each plus Zusatzbeitrag,
      /// within the room diff given by the caller. BeitragssatzLAK is written to the output
      /// directly. The individual amounts are read from input, while summeVBEZ comes from the
      /// caller.
      /// </summary>
      private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ,
                                                   decimal diff)
      {
         InternalOutput iboutVBEZ = new InternalOutput();
         decimal beitragVBEZ = decimal.Zero;
         decimal beitragLAK = decimal.Zero;

         decimal halberSatz = kernparameter.getBeitragssatzGKV()
                 / new decimal(2);
         output.setBeitragssatzLAK(halberSatz + input.getZusatzBeitrag());

         // When the sum does not fit, only diff is charged, split by each part's share. Example:
         // VBEZ 600, LAK 200 and diff 400 give bases of 300 and 100.
         if (summeVBEZ > diff)
         {
            if (input.getLAK() > decimal.Zero)
            {
               if (input.getVBEZ() > decimal.Zero)
               {
                  decimal faktorVBEZ = input.getVBEZ() / summeVBEZ;
                  decimal faktorLAK = input.getLAK() / summeVBEZ;
                  beitragVBEZ = MathUtilsJN.roundDefault(faktorVBEZ * diff *
                          kernparameter.getBeitragssatzGKV());
                  beitragVBEZ += MathUtilsJN.roundDefault(faktorVBEZ * diff *
                          input.getZusatzBeitrag());

                  beitragLAK = MathUtilsJN.roundDefault(faktorLAK * diff *
                          halberSatz);
                  beitragLAK += MathUtilsJN.roundDefault(faktorLAK * diff *
                          input.getZusatzBeitrag());
               }
               else //nur Abfindung
               {
                  beitragLAK = MathUtilsJN.roundDefault(diff * halberSatz);
                  beitragLAK += MathUtilsJN.roundDefault(diff *
                          input.getZusatzBeitrag());
               }
            }
            else
            {
               // With no LAK, the whole room goes to VBEZ at the general rate.
               beitragVBEZ = MathUtilsJN.roundDefault(diff * kernparameter
                       .getBeitragssatzGKV());
               beitragVBEZ += MathUtilsJN.roundDefault(diff *
                       input.getZusatzBeitrag());
            }
         }
         else
         {
            // When the sum fits, both are charged on their full amounts.
            beitragVBEZ = MathUtilsJN.roundDefault(input.getVBEZ() * kernparameter
                    .getBeitragssatzGKV());
            beitragVBEZ += MathUtilsJN.roundDefault(input.getVBEZ() *
                    input.getZusatzBeitrag());

            beitragLAK = MathUtilsJN.roundDefault(input.getLAK() * halberSatz);
            beitragLAK += MathUtilsJN.roundDefault(input.getLAK() *
                    input.getZusatzBeitrag());
         }

         iboutVBEZ.setBeitragVBEZ(beitragVBEZ);
         iboutVBEZ.setBeitragLAK(beitragLAK);

         return iboutVBEZ;
      }

      /// <summary>
      /// Only a negative SVBrutto is rejected, with an exception; no other input is checked.
      /// </summary>
      private bool validateInput()
      {
         if (input.getSVBrutto() < decimal.Zero)
         {
            throw new System.Exception("SVBrutto < 0");
         }

         return true;
      }
   }
}
