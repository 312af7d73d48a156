using System.Collections.Generic;




using Common_Core.Model.Kundendaten;

using Tool_Core.KVNR.Service;

using Tool_Core.WELDEBEX.Model.SzenarioDaten;

using Tool_Core.KVNR.Model.SzenarioDaten;

using Tool_Core.KVNR.Types.Enums;

using Tool_Core.KVNR.Service.Input.Sozialversicherung;
using Common_Base_Calc.Types.Enums;

namespace Tool_Core.WELDEBEX.Service

{
   /// <summary>
   /// Adds WELDEBEX-specific subsidy adjustments to the KVNR calculation.
   /// </summary>
   public class WELDEBEXService : KVNRService

   {

       /// <summary>
       /// Only workers with a set occupational group and private cover in the situation at hand are
       /// adjusted. In situation 1 the subsidies are always taken over from a fresh calculation of
       /// the current situation. In situation 2 this happens only when those subsidies sum to zero
       /// or more.
       /// </summary>
       protected override void hookZuschuss(SozialversicherungServiceKVNR service, int indexSituation, VIPA vipa, Kunde kunde)

       {

           if (kunde.getPerson(vipa).getBerufsgruppe().GetValueOrDefault() == Berufsgruppe.ARBEITER && kunde.getPerson(vipa).getBerufsgruppe() != null)

           {



               // In beiden Fällen muss in der Folgesituation (PKV Mitarbeiter) ergämzt werden, wenn die berechneten Zuschüsse negativ sind d.h. KV und/oder PV vom AG übernommen werden

               WELDEBEXSzenario s = (WELDEBEXSzenario)kunde.getSzenario();

               PersonenDatenKVNR personenKVNR = s.getPersonendatenKVNR(vipa);

               KVNRDaten kvnrDaten = personenKVNR.getKVNRDaten().get(indexSituation);

               KVNRDaten kvnrDatenVIindex0 = personenKVNR.getKVNRDaten().get(0);

               KVNRDaten kvnrDatenPA= null;



               if (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV)

               {

                   bool kinderoption = false;

                   bool ergaenzenZuschuss = false;



                   // bestimme kvndatenen vom PA

                   if (kunde.isVerheiratet())

                   {

                       kvnrDatenPA = s.getPersonenDatenKVNR_PA().getKVNRDaten().get(0);

                   }



                   // berechne indifferent wie kvndaten vi is

                   SozialversicherungServiceKVNR sozialserviceVIindex0 = berechneSV(kunde, vipa, kvnrDatenVIindex0, kinderoption,

                               s.getPersonenDatenKVNR_VI().getKinderauswahl(), 0, kvnrDatenPA, kvnrDatenVIindex0, kvnrDatenPA);



                   // A sum of zero or more means the employer does not take over KV or PV.
                   if (sozialserviceVIindex0.getOutputPKV().getZuschussKV() + sozialserviceVIindex0.getOutputPKV().getZuschussPV() >= 0)

                   {

                       ergaenzenZuschuss = true;

                   }





                   if (indexSituation == 1)

                   {

                       service.getOutputPKV().setZuschussKV(sozialserviceVIindex0.getOutputPKV().getZuschussKV());

                       service.getOutputPKV().setZuschussPV(sozialserviceVIindex0.getOutputPKV().getZuschussPV());

                   }

                   if (
                       ergaenzenZuschuss &&

                       indexSituation == 2)

                   {

                       // bestimme die Anzahl der Vorauszahlung

                       if (s.getAnzahlJahreVorauszahlung(vipa) >= 1)

                       {

                           // die fehlenden Zuschüsse(via Mindestbeitrag) in SO S werden in SO F als Arbeitdeberanteil addiert

                           // mit 0,0000000000000001 statt 0 damit in SO F der Arbeitgeberbeitrag im output vorhanden ist (im view freiwird)

                           service.getOutputPKV().setZuschussKV(0.0000000000000001M);

                           // With at least one prepayment year, a tiny non-zero value is set
                           // instead of 0. This keeps the AG contribution present in the output,
                           // while its effect on the amount stays negligible.
                           service.getOutputPKV().setZuschussPV(0.0000000000000001M);

                       }

                       else

                       {

                           service.getOutputPKV().setZuschussKV(sozialserviceVIindex0.getOutputPKV().getZuschussKV());

                           service.getOutputPKV().setZuschussPV(sozialserviceVIindex0.getOutputPKV().getZuschussPV());

                       }

                   }





               }





           }

       }



   }

}
