/*
 * Computes, for one person (vipa) and one situation index, the yearly health and care insurance
 * figures, their tax effect and the resulting own share, and writes them into an
 * IOutputKVNRService. The index is 0, 1 or 2, the same values getIndexVI produces for AKTUELL,
 * VORSCHLAG1 and VORSCHLAG2. CalculateKVNRSozialSteuer runs first: it gets a social insurance
 * calculation from berechneSV, fills the private (PKV) or statutory (GKV) block and, for situation
 * 0, the marginal tax rate. CalculateKVNRVorsorgeaufwendungen then works on the same output
 * object, computes the primary person and partner side by side, and derives provision expenses,
 * tax advantage and own share. For situations 1 and 2 it reads the situation-0 results stored in
 * the scenario, so those must already be filled.
 */
using Common_Core.Model.Kundendaten;

using Tool_Core.KVNR.Types.Enums;






using Common_Core.Model.Adapter.Sozialversicherung;

using Tool_Core.KVNR.Model.SzenarioDaten;

using Tool_Core.KVNR.Service.Input.Sozialversicherung;

using Common_Core.Model.Adapter.Sozialversicherung.Input;


using Common_Core.Model.Adapter.Vorsorgeaufwendungen;

using EvraRia.Util;

using Tool_Core.KVNR.Service.Output;

using Common_Core.Model.Adapter.Steuer;




using Common_Core.Model.Adapter.Sozialversicherung.Output;

using Common_Base_Calc.Types.Enums;



namespace Tool_Core.KVNR.Service

{
   public class KVNRService {



        /// <summary>
        /// Maps the primary person's selected situation to an index into its KVNRDaten list:
        /// AKTUELL gives 0, VORSCHLAG1 gives 1 and VORSCHLAG2 gives 2.
        /// </summary>
        public static int getIndexVI(AuswahlSituation auswahlSituation)

        {

            switch (auswahlSituation)

            {

                case AuswahlSituation.AKTUELL:

                    return 0;



                case AuswahlSituation.VORSCHLAG1:

                    return 1;



                case AuswahlSituation.VORSCHLAG2:

                    return 2;



                // Any other value falls back to the current situation 0.
                default:

                    {

                        return 0;

                    }

            }

        }



       /// <summary>
       /// Fills the contribution part of the output for one person and one situation;
       /// indexSituation must lie within the person's KVNRDaten list. Each amount taken from the
       /// social insurance service is multiplied by 12 before it is stored, so a value of 350
       /// becomes 4200.
       /// </summary>
       public void CalculateKVNRSozialSteuer(IOutputKVNRService output, int indexSituation, Kunde kunde, Common_Base_Calc.Types.Enums.VIPA vipa)

       {

           // These are the indices handed to berechneSteuer. They change only in cases 1 and 2,
           // and the tax call happens only for indexSituation 0, so it always receives 0 and 0.
           int indexSituationVI = 0;

           int indexSituationPA = 0;

           KVNRSzenario szenario = (KVNRSzenario)kunde.getSzenario();

           PersonenDatenKVNR personenKVNR = szenario.getPersonendatenKVNR(vipa);

           KVNRDaten kvnrDaten = personenKVNR.getKVNRDaten().get(indexSituation);



           // Situation-0 entry of the same person. It is passed to berechneSV in the slot for the
           // person's own situation-0 data.
           KVNRDaten kvnrDatenPA = personenKVNR.getKVNRDaten().get(0);



           // Data of the other spouse. For the partner this is the primary person's entry. For a
           // married primary person it is the partner's situation-0 entry. For an unmarried
           // primary person it stays null.
           KVNRDaten kvnrDatenVI = null;

           KVNRDaten kvnrDatenVIindex0 = null;



           // Only 0, 1 and 2 are handled; any other index leaves both other-spouse entries null
           // and both tax indices at 0.
           switch (indexSituation)

           {

               case 0:

                   {

                       if (vipa == Common_Base_Calc.Types.Enums.VIPA.PARTNER)

                       {

                           kvnrDatenVI = szenario.getPersonenDatenKVNR_VI().getKVNRDaten().get(indexSituationVI);

                           kvnrDatenVIindex0 = szenario.getPersonenDatenKVNR_VI().getKVNRDaten().get(0);                          

                       }

                       else if (kunde.isVerheiratet())

                       {

                           kvnrDatenVI = szenario.getPersonenDatenKVNR_PA().getKVNRDaten().get(0);

                           kvnrDatenVIindex0 = szenario.getPersonenDatenKVNR_PA().getKVNRDaten().get(0);                          

                       }

                       break;

                   }

               case 1:

                   {

                       if (vipa == Common_Base_Calc.Types.Enums.VIPA.PARTNER)

                       {

                           // For the partner, the primary person's data follows the situation the
                           // primary person has selected, not the partner's own index. For
                           // example, VORSCHLAG2 gives index 2.
                           indexSituationVI = getIndexVI(szenario.getPersonenDatenKVNR_VI().getAuswahlSituation());

                           indexSituationPA = 1;

                           kvnrDatenVI = szenario.getPersonenDatenKVNR_VI().getKVNRDaten().get(indexSituationVI);                          

                           kvnrDatenVIindex0 = szenario.getPersonenDatenKVNR_VI().getKVNRDaten().get(0);       

                       }

                       else

                       {

                           indexSituationVI = 1;

                           if (kunde.isVerheiratet())

                           {

                               // A married primary person is always paired with the partner's
                               // current situation 0, whichever proposal is being calculated.
                               kvnrDatenVI = szenario.getPersonenDatenKVNR_PA().getKVNRDaten().get(0);

                               kvnrDatenVIindex0 = szenario.getPersonenDatenKVNR_PA().getKVNRDaten().get(0);                              

                           }

                       }

                       break;

                   }

               case 2:

                   {

                       if (vipa == Common_Base_Calc.Types.Enums.VIPA.PARTNER)

                       {

                           indexSituationVI = getIndexVI(szenario.getPersonenDatenKVNR_VI().getAuswahlSituation());

                           indexSituationPA = 2;

                           kvnrDatenVI = szenario.getPersonenDatenKVNR_VI().getKVNRDaten().get(indexSituationVI);                          

                           kvnrDatenVIindex0 = szenario.getPersonenDatenKVNR_VI().getKVNRDaten().get(0);

                       }

                       else

                       {

                           indexSituationVI = 2;

                           if (kunde.isVerheiratet())

                           {

                               kvnrDatenVI = szenario.getPersonenDatenKVNR_PA().getKVNRDaten().get(0);

                               kvnrDatenVIindex0 = szenario.getPersonenDatenKVNR_PA().getKVNRDaten().get(0);                             

                           }

                       }

                       break;

                   }

           }



           // berechneSV takes, in this order, the person's own entry, the children-option flag
           // (false here), the other spouse's entry, the person's own situation-0 entry and the
           // other spouse's situation-0 entry. kvnrDatenPA therefore fills the own-baseline slot,
           // and kvnrDatenVIindex0 fills the last slot.
           SozialversicherungServiceKVNR sozialservice = berechneSV(kunde, vipa, kvnrDaten, false,

                                         personenKVNR.getKinderauswahl(), indexSituation, kvnrDatenVI, kvnrDatenPA, kvnrDatenVIindex0);

           // For private insurance, only the total with children comes from the service result.
           // The adult, children, KV and PV totals are plain sums of the tariff amounts stored in
           // kvnrDaten and are not multiplied by 12.
           if (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV)

           {

               // Privat versicherter mit Kinderoption

                output.getPKV().setGesamtbeitrag_MitKinder(sozialservice.getBeitragKrankenPflegeVersicherungVorAGZuschuss() * 12);



                SozialversicherungServiceKVNR sozialservice_OhneKinder = null;



                output.getPKV().setGesamtbeitrag(kvnrDaten.getBeitragPrivateKV() + kvnrDaten.getBeitragPrivatePV() + kvnrDaten.getBeitragTagegelder() + kvnrDaten.getBeitragsentlastungstarif() + kvnrDaten.getBeitragPflegezusatzversicherung());



               output.getPKV().setGesamtbeitrag_Kinder(kvnrDaten.getBeitragPrivateKVKinder() + kvnrDaten.getBeitragPrivatePVKinder());



               output.getPKV().setGesamtBeitrag_KV(kvnrDaten.getBeitragPrivateKV() + kvnrDaten.getBeitragPrivateKVKinder());



               output.getPKV().setGesamtBeitrag_PV(kvnrDaten.getBeitragPrivatePV() + kvnrDaten.getBeitragPrivatePVKinder());               



                // For the current situation, the deductible figures and the employer share come
                // from the run without the children option. The statutory insurance status is
                // recorded in this PKV branch only here.
                if (indexSituation == 0)

                {

                   output.setNichtAbzugsfaehigeKV(sozialservice.getOutputBasisKV().getNichtabzugsfaehig() * 12);

                   output.setAbzugsfaehigerKVPVBeitrag(sozialservice.getOutputBasisKV().getBasistarifOhneZuschuss() * 12);

                   output.setSteuerlichAbzugsfaehigerBeitrag(sozialservice.getOutputBasisKV().getBasistarifMitZuschuss() * 12);

                   output.getPKV().setArbeitgeberanteil(sozialservice.getZuschussPrivateKrankenPflegeArbeitgeber() * 12);

                   output.setStatusGesetzlicheKrankenversicherung(sozialservice.getInput().getInputGKV().getVersicherungsstatus());

                }

                else

                {

                    // For the proposals, a second calculation runs with the children-option flag
                    // set to true. Its deductible figures are used instead of the first run's, and
                    // its employer share and contribution go into the separate Kinderoption and
                    // OhneKinder fields.
                    sozialservice_OhneKinder = berechneSV(kunde, vipa, kvnrDaten, true, personenKVNR.getKinderauswahl(), indexSituation, kvnrDatenVI, kvnrDatenPA,kvnrDatenVIindex0);

                    output.setNichtAbzugsfaehigeKV(sozialservice_OhneKinder.getOutputBasisKV().getNichtabzugsfaehig() * 12);

                    output.setAbzugsfaehigerKVPVBeitrag(sozialservice_OhneKinder.getOutputBasisKV().getBasistarifOhneZuschuss() * 12);

                    output.setSteuerlichAbzugsfaehigerBeitrag(sozialservice_OhneKinder.getOutputBasisKV().getBasistarifMitZuschuss() * 12);

                    output.getPKV().setArbeitgeberanteil_Kinderoption(sozialservice_OhneKinder.getZuschussPrivateKrankenPflegeArbeitgeber() * 12);

                    output.getPKV().setGesamtbeitrag_OhneKinder(sozialservice_OhneKinder.getBeitragKrankenPflegeVersicherungVorAGZuschuss() * 12);


                    // The children-option contribution depends on the person's choice: with
                    // MITKINDEROPTION it takes the first run's total set above, otherwise the
                    // second run's total.
                    if (personenKVNR.getKinderauswahl() == Kinderauswahl.MITKINDEROPTION)
                    {
                        output.getPKV().setGesamtBeitrag_Kinderoption(output.getPKV().getGesamtbeitrag_MitKinder());
                    }
                    else
                    {
                        output.getPKV().setGesamtBeitrag_Kinderoption(output.getPKV().getGesamtbeitrag_OhneKinder());
                    }

                }


            }
            else
            {
                // For statutory insurance, the deductible figures come straight from the single
                // calculation, and the private supplementary insurance is the sum of the adult and
                // children amounts.
                output.setNichtAbzugsfaehigeKV(sozialservice.getOutputBasisKV().getNichtabzugsfaehig() * 12);

                output.setAbzugsfaehigerKVPVBeitrag(sozialservice.getOutputBasisKV().getBasistarifOhneZuschuss() * 12);

                output.setSteuerlichAbzugsfaehigerBeitrag(sozialservice.getOutputBasisKV().getBasistarifMitZuschuss() * 12);

                output.setGesamtbeitragPrivateZusatzversicherung(kvnrDaten.getBeitragPrivateZusatzversicherung() + kvnrDaten.getBeitragPrivateZusatzversicherungKinder());

                // Health and care contributions are added before the factor 12: 400 health plus 80
                // care a month gives 5760. The employer and employee parts are formed the same
                // way.
                output.getGKV().setBeitrag((sozialservice.getOutputGKV().getBeitragGesamt() + sozialservice.getOutputPV().getBeitragGesamt()) * 12);

                output.getGKV().setArbeitgeberanteil((sozialservice.getOutputGKV().getBeitragAG() + sozialservice.getOutputPV().getBeitragAG()) * 12);

                output.getGKV().setGesamtbeitrag_OhneArbeitgeber((sozialservice.getOutputGKV().getBeitragAN() + sozialservice.getOutputPV().getBeitragAN()) * 12);

                output.setStatusGesetzlicheKrankenversicherung(sozialservice.getInput().getInputGKV().getVersicherungsstatus());

                output.getGKV().setGesamtbeitrag_MitPrivaterZusatz(output.getGKV().getBeitrag() + output.getGesamtbeitragPrivateZusatzversicherung());

               // With MITKINDEROPTION the children-option total includes the children's
               // supplementary insurance, otherwise only the adult's. For example, 5760 + 300 +
               // 120 = 6180 versus 5760 + 300 = 6060.
               if (personenKVNR.getKinderauswahl() == Kinderauswahl.MITKINDEROPTION)
               {
                   output.getGKV().setGesamtBeitrag_Kinderoption(output.getGKV().getBeitrag() + output.getGesamtbeitragPrivateZusatzversicherung());
               }
               else
               {
                   output.getGKV().setGesamtBeitrag_Kinderoption(output.getGKV().getBeitrag() + kvnrDaten.getBeitragPrivateZusatzversicherung());
               }

            }


            // nur bei der 1. Berechnung den GST ermitteln (GKV und PKV und PKV mit Kinderoption)
            if(indexSituation == 0)
            {
               // ermittle Steuer
               SteuerService s = berechneSteuer(kunde, indexSituationVI, indexSituationPA);

               // CalculateKVNRVorsorgeaufwendungen reads this rate from the same output for
               // situation 0, and from the stored situation-0 output for situations 1 and 2.
               output.setGrenzsteuersatz(s.getOutput().getGrenzsteuersatz());
            }

            
        }
       
       /// <summary>
       /// Virtual, so a subclass can supply another tax calculation; indexVI and indexPA select the
       /// situations of the primary person and the partner.
       /// </summary>
       public virtual SteuerService berechneSteuer(Kunde kunde, int indexVI, int indexPA)
       {
           return ErmittleSteuer.calc(kunde,indexVI,indexPA);
       }

       /// <summary>
       /// Builds the input from the calculated person's entry, the other spouse's entry and both
       /// situation-0 entries. It then runs the social insurance calculation with the calculated
       /// person's entry. In CalculateKVNRVorsorgeaufwendungen the returned service is then passed
       /// to hookZuschuss.
       /// </summary>
       public virtual SozialversicherungServiceKVNR berechneSV(Kunde kunde, VIPA vipa, KVNRDaten kvnrDatenVI, bool kinderoption,
                                                                Kinderauswahl kinderauswahl, int indexSituation, KVNRDaten kvnrDatenPA,
                                                                KVNRDaten kvnrDatenVIindex0, KVNRDaten kvnrDatenPAindex0)
       {
           InputSozialversicherungKVNR input = new InputSozialversicherungKVNR(kunde, vipa, kvnrDatenVI, kinderoption,
                                                                                kinderauswahl, kvnrDatenPA,kvnrDatenVIindex0,kvnrDatenPAindex0);
           return new SozialversicherungServiceKVNR(input, kvnrDatenVI);
       }



       /// <summary>
       /// Second step for one person and situation. It relies on the output already filled by
       /// CalculateKVNRSozialSteuer: the deductible contribution, the marginal tax rate and the PKV
       /// or GKV totals. From these it computes provision expenses, tax advantage and own share,
       /// and it passes services for both spouses to the provision expense input.
       /// </summary>
       public void CalculateKVNRVorsorgeaufwendungen(IOutputKVNRService output, int indexSituation, Kunde kunde, Common_Base_Calc.Types.Enums.VIPA vipa)

       {

           int indexSituationVI = 0;

           int indexSituationPA = 0;

           KVNRSzenario szenario = (KVNRSzenario)kunde.getSzenario();

           PersonenDatenKVNR personenKVNR = szenario.getPersonendatenKVNR(vipa);

           KVNRDaten kvnrDaten = personenKVNR.getKVNRDaten().get(indexSituation);

           // Situation-0 entry of the person given by vipa. It fills the own-baseline slot in the
           // primary person's calculation and the other-baseline slot in the partner's.
           KVNRDaten kvnrDatenVIindex0 = personenKVNR.getKVNRDaten().get(0);

           KVNRDaten kvnrDatenVI = null;

           KVNRDaten kvnrDatenPA = null;

           KVNRDaten kvnrDatenPAindex0 = null;



           // Situation 0 is calculated without the children option; situations 1 and 2 set it to
           // true for both spouses.
           bool kinderoption = false;


           // By default the partner is taken at situation 0; for the partner's own proposals the
           // switch below moves kvnrDatenPA to index 1 or 2.
           if(kunde.isVerheiratet())
           {
               kvnrDatenPA = szenario.getPersonenDatenKVNR_PA().getKVNRDaten().get(0);                              
               kvnrDatenPAindex0 = szenario.getPersonenDatenKVNR_PA().getKVNRDaten().get(0);                              
           }



            // Case 0 is not listed, so both indices stay 0. For the partner, the primary person's
            // index follows the primary's selection via getIndexVI. For the primary person, the
            // index is the situation itself and the partner stays at 0; for example, situation 2
            // pairs primary index 2 with partner index 0.
            switch (indexSituation)
            {
                case 1:
                    {
                        kinderoption = true;
                       if (vipa == Common_Base_Calc.Types.Enums.VIPA.PARTNER)
                       {
                           indexSituationVI = getIndexVI(szenario.getPersonenDatenKVNR_VI().getAuswahlSituation());
                           indexSituationPA = 1;

                           kvnrDatenPA = szenario.getPersonenDatenKVNR_PA().getKVNRDaten().get(indexSituationPA);
                           kvnrDatenPAindex0 = szenario.getPersonenDatenKVNR_PA().getKVNRDaten().get(0);
                       }
                       else
                       {

                           indexSituationVI = 1;
                       }


                        break;
                    }
                case 2:
                    {
                        kinderoption = true;
                        if (vipa == Common_Base_Calc.Types.Enums.VIPA.PARTNER)
                        {
                            indexSituationVI = getIndexVI(szenario.getPersonenDatenKVNR_VI().getAuswahlSituation());
                            indexSituationPA = 2;

                            kvnrDatenPA = szenario.getPersonenDatenKVNR_PA().getKVNRDaten().get(indexSituationPA);
                           kvnrDatenPAindex0 = szenario.getPersonenDatenKVNR_PA().getKVNRDaten().get(0);
                        }
                        else
                        {
                            indexSituationVI = 2;
                        }
                           break;
                    }
            }
               // Read after the switch so it uses the final indexSituationVI; the primary person's
               // list must contain that index.
               kvnrDatenVI = szenario.getPersonenDatenKVNR_VI().getKVNRDaten().get(indexSituationVI);                          
            SozialversicherungServiceKVNR sozialServiceVI = berechneSV(kunde, VIPA.PRIMARY, kvnrDatenVI, kinderoption,
                                                                    szenario.getPersonenDatenKVNR_VI().getKinderauswahl(), indexSituationVI,
                                                                    kvnrDatenPA, kvnrDatenVIindex0, kvnrDatenPAindex0);

            // Lets a subclass change the subsidies in the calculated service before they feed the
            // provision expenses. WELDEBEXService overrides it; the base version does nothing.
            hookZuschuss(sozialServiceVI, indexSituationVI, VIPA.PRIMARY, kunde);



            SozialversicherungServiceKVNR sozialServicePA = null;

            // Without a marriage, sozialServicePA stays null and is passed as null to the
            // provision expense input.
            if (kunde.isVerheiratet())
            {
                 sozialServicePA = berechneSV(kunde, VIPA.PARTNER, kvnrDatenPA, kinderoption,
                                                                        szenario.getPersonenDatenKVNR_PA().getKinderauswahl(), indexSituationPA,
                                                                        kvnrDatenVI, kvnrDatenPAindex0, kvnrDatenVIindex0);
                hookZuschuss(sozialServicePA, indexSituationPA, VIPA.PARTNER, kunde);
            }

            // The year comes from the application's calculation date; only health insurance
            // contributions are included, with all variants.
            InputVorsorgeaufwendungen inputVA = new InputVorsorgeaufwendungen(kunde, Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VorsorgeaufwendungenBeitraege.KRANKENKASSENBEITRAEGE, VorsorgeaufwendungenVarianten.ALLE, sozialServiceVI, sozialServicePA);

            output.setInputVorsorgeaufwendungen(inputVA);

            // Berechne 
            OutputVorsorgeaufwendungen outputVA = new OutputVorsorgeaufwendungen(inputVA);

            // speichern und anzeigen
            output.setVorsorgeaufwendungen(outputVA.getVorsorgeaufwendungen());



            // jetzt kannst du SStV berechnen...also VA * GrenzSteuersatz

            // nur bei der 1. Berechnung den GST ermitteln (GKV und PKV und PKV mit Kinderoption)
            if(indexSituation == 0)
            {

                // In the current situation, the tax advantage is the deductible KV/PV contribution
                // from the first step times the marginal tax rate, e.g. 4800 × 0.42 = 2016.
                output.setSteuervorteil(MathUtilsJN.roundDefault(output.getAbzugsfaehigerKVPVBeitrag() * output.getGrenzsteuersatz()));

            }
            else
            {
               // jetzt kannst du commonSStV berechnen...also mit Differenz VA zur Situation aktuell * GrenzSteuersatz

               // Hole aktuelle Daten

               // Ermittle Grenzsteuersatz
               decimal vorsorgeaufwendungenAktuell = szenario.getPersonendatenKVNR(vipa).getOutputKVNRServices()[0].getVorsorgeaufwendungen();
               // Baseline advantage and marginal rate come from the stored situation-0 output of
               // the same person, which must already be calculated.
               decimal steuervorteilAktuell = szenario.getPersonendatenKVNR(vipa).getOutputKVNRServices()[0].getSteuervorteil();
               decimal grenzsteuersatz = szenario.getPersonendatenKVNR(vipa).getOutputKVNRServices()[0].getGrenzsteuersatz();

               // Falls aktuelle Situation und Partner --> gehe auf Situation VI
               if(vipa == Common_Base_Calc.Types.Enums.VIPA.PARTNER)
               {
                   // For the partner, only the expenses baseline switches to the primary person's
                   // output at the primary's index, e.g. index 1 when VORSCHLAG1 is selected. The
                   // advantage and rate stay the partner's own situation-0 values.
                   vorsorgeaufwendungenAktuell = szenario.getPersonendatenKVNR(VIPA.PRIMARY).getOutputKVNRServices()[indexSituationVI].getVorsorgeaufwendungen();
               }

               // berechne Steuerersparnis
               decimal diffVA = output.getVorsorgeaufwendungen() - vorsorgeaufwendungenAktuell;
               output.setDifferenzVorsorgeaufwendungen(diffVA);

               // Only the change against the baseline is taxed: 6000 − 4800 = 1200 at 0.42 gives
               // 504, and the total advantage becomes 2016 + 504 = 2520. Expenses below the
               // baseline give a negative advantage.
               decimal steuervorteilJahr = MathUtilsJN.roundDefault (diffVA * grenzsteuersatz);

               output.setSteuervorteil(steuervorteilJahr);



               // ermittle gesamt SSTV
               output.setGesamtSteuervorteil(steuervorteilAktuell + steuervorteilJahr);
                    


           }

            // Own share is contribution minus employer share minus tax advantage. Situation 0 uses
            // the plain totals; the proposals use the children-option totals and the total
            // advantage.
            if (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV)
            {

                if (indexSituation == 0)
                {
                    // For example, a 6000 contribution, a 1800 employer share and a 2016 advantage
                    // leave 2184.
                    output.setEigenanteil(output.getPKV().getGesamtbeitrag_MitKinder() - output.getPKV().getArbeitgeberanteil() - output.getSteuervorteil());
                }
                else
                {
                    output.setEigenanteil(output.getPKV().getGesamtBeitrag_Kinderoption() - output.getPKV().getArbeitgeberanteil_Kinderoption() - output.getGesamtSteuervorteil());
                }
            }
            else
            {

                if (indexSituation == 0)
                {
                    output.setEigenanteil(output.getGKV().getGesamtbeitrag_MitPrivaterZusatz() - output.getGKV().getArbeitgeberanteil() - output.getSteuervorteil());
                }
                else
                {
                    // Statutory insurance has no children-option employer share, so the same
                    // employer value is used in both cases.
                    output.setEigenanteil(output.getGKV().getGesamtBeitrag_Kinderoption() - output.getGKV().getArbeitgeberanteil() - output.getGesamtSteuervorteil());
                }
            }



           // Removes the private supplementary insurance total from the own share, using whatever
           // value the output currently holds for it.
           output.setEigenanteilOhneZusatz(output.getEigenanteil() - output.getGesamtbeitragPrivateZusatzversicherung());


       }

       //hook to overwrite
       protected virtual void hookZuschuss(SozialversicherungServiceKVNR service, int indexSituation, VIPA vipa, Kunde kunde)
       {
       }



    }
}
